Imports System

<Serializable> _
Public Class ClassBinärRutor
    Public BinRutaNr As Integer
    Public Överskrift As String
    Public Typ As Integer
    Public Stil As Integer
    Public TextOn As String
    Public TextOff As String
    Public Knapp_B_signal As Integer
    Public Indikator_B_signal As Integer
    Public KnappBackColorOff As System.Drawing.Color
    Public KnappBackColorOn As System.Drawing.Color
    Public KnappTextColorOff As System.Drawing.Color
    Public KnappTextColorOn As System.Drawing.Color
    Public IndikatorcolorOff As System.Drawing.Color
    Public IndikatorcolorOn As System.Drawing.Color
    Public BinrutaArea As ClassPosAndSize
    Public KnappBredd As Single
    Public KnappHöjd As Single
    Public Mellanrum As Single
    ''' <summary>
    ''' Holds one visibility flag per picture, indexed 0 to 20 by the Bild value passed to
    ''' SetBinRutaSizeAndPos. The constructor starts the box hidden in every picture.
    ''' </summary>
    Public Synlig(ClassBasicInfo.AntalBilder) As Boolean
    Public Knapp_used As Boolean
    Public Indikator_used As Boolean
    Public KnappStatus As Boolean
    Public IndikatorStatus As Boolean
    Public Bildkoppling(20) As Integer
    Public Comment As String

    ''' <summary>
    ''' Sets the defaults. The labels read "PÅ" and "AV", the buttons are grey with black text, and
    ''' the lamp is green when off and red when on. Every picture places the box at 10 % left and 10
    ''' % top of the work area, 15 % wide and 12 % high.
    ''' </summary>
    Public Sub New(ByVal thisBinRuta As Integer)

        Me.BinRutaNr = thisBinRuta
        Me.Överskrift = "BinärRuta"
        Me.Typ = 1
        Me.Stil = 2
        Me.TextOn = "PÅ"
        Me.TextOff = "AV"
        Me.Knapp_B_signal = 0
        Me.Indikator_B_signal = 0
        Me.KnappBackColorOff = System.Drawing.Color.Gray
        Me.KnappBackColorOn = System.Drawing.Color.Gray
        Me.KnappTextColorOff = System.Drawing.Color.Black
        Me.KnappTextColorOn = System.Drawing.Color.Black
        Me.IndikatorcolorOff = System.Drawing.Color.Green
        Me.IndikatorcolorOn = System.Drawing.Color.Red
        Me.Knapp_used = True
        Me.Indikator_used = True
        Me.KnappStatus = False
        Me.IndikatorStatus = False
        ' The loop below fills the layout entries 0 to 20 of this area, one per picture.
        Me.BinrutaArea = New ClassPosAndSize(BinRutaNr, ClassBasicInfo.AntalBilder)

        For n = 0 To ClassBasicInfo.AntalBilder
            Me.BinrutaArea.LeftProc(n) = 10
            Me.BinrutaArea.TopProc(n) = 10
            Me.BinrutaArea.WidthProc(n) = 15
            Me.BinrutaArea.HeightProc(n) = 12
            Me.Synlig(n) = False
            Me.Bildkoppling(1) = 1
        Next n
        Me.KnappBredd = 40
        Me.KnappHöjd = 80
        Me.Mellanrum = 10
        Me.Comment = ""
    End Sub

    Public Sub CreateBinRuta()
        ' Must run before the two Set methods, because they reach the form through
        ' BinrutaForm(BinRutaNr). The form starts hidden as an MDI child of the main form, and
        ' SetBinRutaSizeAndPos decides later whether it shows.
        BinrutaForm(BinRutaNr) = New BinärRutaFormulär(BinRutaNr)
        BinrutaForm(BinRutaNr).Visible = False
        BinrutaForm(BinRutaNr).MdiParent = My.Forms.HuvudFormulär
    End Sub

    Public Sub SetBinRutaSizeAndPos(ByVal Bild As Integer)
        Dim Xpos As Integer
        Dim Ypos As Integer
        Dim Bredd As Integer
        Dim Höjd As Integer
        Dim MenuStripHojd As Integer

        ' Number 0 never gets its form placed or shown here.
        If BinRutaNr = 0 Then Exit Sub

        ' Visibility is read from the BinärRutaInfo entry at this number, not from this instance's
        ' own Synlig array.
        If Not BinärRutaInfo(BinRutaNr).Synlig(Bild) Then
            BinrutaForm(BinRutaNr).Visible = False
            Exit Sub
        Else
            BinrutaForm(BinRutaNr).Visible = True
        End If

        ' Converts percent to pixels. With LeftProc 10 and a work area 1920 wide, Xpos = 10 * 1920
        ' / 100 = 192, and the Double result is rounded when stored in the Integer.
        Xpos = BinärRutaInfo(BinRutaNr).BinrutaArea.LeftProc(Bild) * BasicInfo.WorkArea.Width / 100
        Ypos = BinärRutaInfo(BinRutaNr).BinrutaArea.TopProc(Bild) * BasicInfo.WorkArea.Height / 100
        Bredd = BinärRutaInfo(BinRutaNr).BinrutaArea.WidthProc(Bild) * BasicInfo.WorkArea.Width / 100
        Höjd = BinärRutaInfo(BinRutaNr).BinrutaArea.HeightProc(Bild) * BasicInfo.WorkArea.Height / 100
        MenuStripHojd = My.Forms.HuvudFormulär.MenuStrip1.Height

        ' Keeps the top edge below the main form's menu strip. With a 24-pixel strip and client Y
        ' of 0, any Ypos under 25 becomes 25.
        If Ypos < My.Forms.HuvudFormulär.ClientRectangle.Y + 1 + MenuStripHojd Then
            Ypos = My.Forms.HuvudFormulär.ClientRectangle.Y + 1 + MenuStripHojd
        End If
        BinrutaForm(BinRutaNr).Left = Xpos
        BinrutaForm(BinRutaNr).Top = Ypos
        BinrutaForm(BinRutaNr).Width = Bredd
        BinrutaForm(BinRutaNr).Height = Höjd
    End Sub

    Public Sub SetBinRutaProperties(ByVal Bild As Integer)

        ' The button face follows this instance's KnappStatus and the lamp follows its
        ' IndikatorStatus. The colours and texts come from the BinärRutaInfo entry at BinRutaNr.
        If KnappStatus Then
            BinrutaForm(BinRutaNr).OnOffButton.BackColor = BinärRutaInfo(BinRutaNr).KnappBackColorOn
            BinrutaForm(BinRutaNr).OnOffButton.ForeColor = BinärRutaInfo(BinRutaNr).KnappTextColorOn
            BinrutaForm(BinRutaNr).OnOffButton.Text = BinärRutaInfo(BinRutaNr).TextOn
        Else
            BinrutaForm(BinRutaNr).OnOffButton.BackColor = BinärRutaInfo(BinRutaNr).KnappBackColorOff
            BinrutaForm(BinRutaNr).OnOffButton.ForeColor = BinärRutaInfo(BinRutaNr).KnappTextColorOff
            BinrutaForm(BinRutaNr).OnOffButton.Text = BinärRutaInfo(BinRutaNr).TextOff
        End If

        ' The lamp shows its state by colour only.
        BinrutaForm(BinRutaNr).IndikatorLabel.Text = ""

        If IndikatorStatus Then
            BinrutaForm(BinRutaNr).IndikatorLabel.BackColor = BinärRutaInfo(BinRutaNr).IndikatorcolorOn
        Else
            BinrutaForm(BinRutaNr).IndikatorLabel.BackColor = BinärRutaInfo(BinRutaNr).IndikatorcolorOff
        End If

        ' A non-empty heading becomes the window caption. Otherwise the caption is "Binärruta"
        ' plus the number, and Str puts a space before a positive number, giving "Binärruta 3".
        If BinärRutaInfo(BinRutaNr).Överskrift > "" Then
            BinrutaForm(BinRutaNr).Text = BinärRutaInfo(BinRutaNr).Överskrift
        Else
            BinrutaForm(BinRutaNr).Text = "Binärruta" & Str(BinRutaNr)
        End If
    End Sub
End Class
