Public Partial Class FärgEgenskaperFormulär

    ''' <summary>
    ''' InfoLabel(0 to 8) holds the text column, with index 0 a hidden header; FärgLabel uses only 1
    ''' to 8 and its index 0 is never created, so loops over it must start at 1.
    ''' </summary>
    Dim InfoLabel() As Label
    Dim FärgLabel() As Label
    Private Col0 As Int32
    Private Col1 As Int32
    Private Col0W As Int32
    Private Col1W As Int32
    ''' <summary>
    ''' Row0 to Row8 are vertical positions computed from the form height by CalcPositions and read
    ''' by SetPositions.
    ''' </summary>
    Private Row0 As Int32
    Private Row1 As Int32
    Private Row2 As Int32
    Private Row3 As Int32
    Private Row4 As Int32
    Private Row5 As Int32
    Private Row6 As Int32
    Private Row7 As Int32
    Private Row8 As Int32

    Public Sub FärgEgenskaperForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        
        Label1.Text = CStr(35)
        Me.Text = "Färger för rutor"
        Col1W = 200

        Dim LabelFont As New Font("Sans Serif", 13, FontStyle.Regular)

        Dim AlarmStylePos As Int32
        Dim j As Int32
        Dim jj As Int32

        'Alarm 
        AlarmStylePos = 8
        ' ReDim to 8 gives nine slots, indices 0 to 8.
        ReDim InfoLabel(AlarmStylePos)
        For j = 0 To AlarmStylePos Step 1
            InfoLabel(j) = New Label
            If j = 0 Then
                InfoLabel(j).Text = "Ruta"
                InfoLabel(j).Visible = False
            End If
            ' This Top is only provisional; SetPositions moves every label to its computed row.
            InfoLabel(j).Top = 20 * j
            InfoLabel(j).Width = 200
            InfoLabel(j).Font = LabelFont
            InfoLabel(j).BorderStyle = BorderStyle.FixedSingle
            InfoLabel(j).AutoSize = False
            ' Mono draws no line a label can't hold whole: room for the font's line (22 px at 13 pt here) and the border.
            InfoLabel(j).Height = LabelFont.Height + 3
            Me.Controls.Add(InfoLabel(j))
        Next
        ReDim FärgLabel(AlarmStylePos)
        For jj = 1 To AlarmStylePos Step 1
            FärgLabel(jj) = New Label
            FärgLabel(jj).Top = 20 * jj
            FärgLabel(jj).Width = 70
            FärgLabel(jj).BorderStyle = BorderStyle.FixedSingle
            FärgLabel(jj).AutoSize = False
            ' This starting colour is replaced by SetPositions with the matching RegRutEgenskaper
            ' colour before the form is shown.
            FärgLabel(jj).BackColor = BildEgenskaper(jj).BGColor
            ' The index kept in Tag is how FärgLabel_Click finds which label was clicked, since
            ' all eight labels share one handler.
            FärgLabel(jj).Tag = jj
            Me.Controls.Add(FärgLabel(jj))

            'Lägg till eventhandlers
            AddHandler FärgLabel(jj).Click, AddressOf FärgLabel_Click
        Next

        ' CalcPositions must run first because SetPositions reads the Col and Row fields, and it
        ' works from the form size before SetPositions shrinks it.
        CalcPositions()
        SetPositions()

    End Sub

    Private Sub FärgLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim DialogResult As System.Windows.Forms.DialogResult
        Dim FärgLabelIndex As Int32
        Dim AlarmStylePos As Int32
        Dim tempLabel As Label
        Dim pcTemp1 As System.Drawing.Color

        tempLabel = CType(sender, Label)
        FärgLabelIndex = CInt(tempLabel.Tag)

        ' The chosen colour only recolours the label; nothing is stored until OK is pressed, and
        ' Cancel leaves the label as it was.
        DialogResult = ColorDialog1.ShowDialog()
        If DialogResult = DialogResult.OK Then
            pcTemp1 = ColorDialog1.Color
            FärgLabel(FärgLabelIndex).BackColor = pcTemp1
        End If
    End Sub

    Private Sub CalcPositions()
        Dim pcTopOfs As Single
        Dim pcvaenster As Single
        Dim pchojd As Single
        Dim pcbredd As Single

        ' Worked example: a form 480 high gives pchojd 15, Row1 = CInt(24 + 15) = 39 and Row8 =
        ' CInt(225.6 + 15) = 241, so after Row1 the rows sit 6 percent of the height apart.
        pchojd = Me.Height / 32
        pcbredd = Me.Width / 17

        ' Col1 sits a fixed 240 pixels right of Col0, leaving room for the 200-wide text labels.
        Col0 = CInt(pcbredd)
        Col1 = CInt(240 + pcbredd)
        Row0 = CInt(pchojd)
        Row1 = CInt(Me.Height * 0.05 + pchojd)
        Row2 = CInt(Me.Height * 0.11 + pchojd)
        Row3 = CInt(Me.Height * 0.17 + pchojd)
        Row4 = CInt(Me.Height * 0.23 + pchojd)
        Row5 = CInt(Me.Height * 0.29 + pchojd)
        Row6 = CInt(Me.Height * 0.35 + pchojd)
        Row7 = CInt(Me.Height * 0.41 + pchojd)
        Row8 = CInt(Me.Height * 0.47 + pchojd)
    End Sub

    Private Sub SetPositions()
        InfoLabel(0).Left = Col0
        InfoLabel(0).Top = Row0
        InfoLabel(1).Left = Col0
        InfoLabel(1).Top = Row1
        InfoLabel(1).Text = "Bakgrund"
        InfoLabel(2).Left = Col0
        InfoLabel(2).Top = Row2
        InfoLabel(2).Text = "Börvärde"
        InfoLabel(3).Left = Col0
        InfoLabel(3).Top = Row3
        InfoLabel(3).Text = "Ärvärde"
        InfoLabel(4).Left = Col0
        InfoLabel(4).Top = Row4
        InfoLabel(4).Text = "Externvärde"
        InfoLabel(5).Left = Col0
        InfoLabel(5).Top = Row5
        InfoLabel(5).Text = "Utsignal"
        InfoLabel(6).Left = Col0
        InfoLabel(6).Top = Row6
        InfoLabel(6).Text = "Skalor"
        InfoLabel(7).Left = Col0
        InfoLabel(7).Top = Row7
        InfoLabel(7).Text = "Mätenhet och område"
        InfoLabel(8).Left = Col0
        InfoLabel(8).Top = Row8
        InfoLabel(8).Text = "Larmfnuttar"

        ' Label indices 1 to 8 map to Bg, Bor, Arv, Ext, Uts, Skal, Meto and Larm in this order;
        ' OKButton_Click writes them back in the same order, so both must change together.
        FärgLabel(1).Left = Col1
        FärgLabel(1).Top = Row1
        FärgLabel(1).BackColor = Reg.RegRutEgenskaper.Bg_farg
        FärgLabel(2).Left = Col1
        FärgLabel(2).Top = Row2
        FärgLabel(2).BackColor = Reg.RegRutEgenskaper.Bor_farg
        FärgLabel(3).Left = Col1
        FärgLabel(3).Top = Row3
        FärgLabel(3).BackColor = Reg.RegRutEgenskaper.Arv_farg
        FärgLabel(4).Left = Col1
        FärgLabel(4).Top = Row4
        FärgLabel(4).BackColor = Reg.RegRutEgenskaper.Ext_farg
        FärgLabel(5).Left = Col1
        FärgLabel(5).Top = Row5
        FärgLabel(5).BackColor = Reg.RegRutEgenskaper.Uts_farg
        FärgLabel(6).Left = Col1
        FärgLabel(6).Top = Row6
        FärgLabel(6).BackColor = Reg.RegRutEgenskaper.Skal_farg
        FärgLabel(7).Left = Col1
        FärgLabel(7).Top = Row7
        FärgLabel(7).BackColor = Reg.RegRutEgenskaper.Meto_farg
        FärgLabel(8).Left = Col1
        FärgLabel(8).Top = Row8
        FärgLabel(8).BackColor = Reg.RegRutEgenskaper.Larm_farg

        OKButton.Left = Col0
        OKButton.Top = InfoLabel(8).Bottom + 10
        CloseButton.Left = OKButton.Right + 10
        CloseButton.Top = OKButton.Top
        ' The form is resized to fit the colour column and the buttons, overriding the designer
        ' size.
        Me.Width = FärgLabel(1).Right + 30
        Me.Height = OKButton.Bottom + 60

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Reg.RegRutEgenskaper.Bg_farg = FärgLabel(1).BackColor
        Reg.RegRutEgenskaper.Bor_farg = FärgLabel(2).BackColor
        Reg.RegRutEgenskaper.Arv_farg = FärgLabel(3).BackColor
        Reg.RegRutEgenskaper.Ext_farg = FärgLabel(4).BackColor
        Reg.RegRutEgenskaper.Uts_farg = FärgLabel(5).BackColor
        Reg.RegRutEgenskaper.Skal_farg = FärgLabel(6).BackColor
        Reg.RegRutEgenskaper.Meto_farg = FärgLabel(7).BackColor
        Reg.RegRutEgenskaper.Larm_farg = FärgLabel(8).BackColor
        ' Disposing closes the form once all eight colours have been copied back.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        ' Closing without copying discards any colours picked while the form was open.
        Me.Close()
        Me.Dispose()
    End Sub

End Class
