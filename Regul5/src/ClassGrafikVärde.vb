Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Drawing.Design
Imports System.Drawing

<Serializable()> _
Public Class ClassGrafikVärde

    Public Const GrafikTyp As String = "värdesvisning"

    Public SigTyp As Integer = 0
    Public SigNummer As Integer = 0
    'These variables are copied from source during initiation

    Public Used As Boolean = True
    Public ToolTipText As String = ""

    'The following variables are not used in every object
    <NonSerialized()> Public GrafikTimer As Timer
    Public OwnTimerUsed As Boolean = False 'this should be changed to false if updaterates differ
    Public UpdateRate As Single
    ''' <summary>
    ''' Sets the number of decimals; InitiateVärdeLabel uses it to build the placeholder text.
    ''' </summary>
    Public DecAntal As Integer = 0
    Public PreText As String = ""
    Public EndText As String = ""
    Public TextFont As System.Drawing.Font = New Font("Arial", 16, FontStyle.Bold, GraphicsUnit.World)
    Public TextColor As System.Drawing.Color = Color.Black
    ''' <summary>
    ''' XPosP and YPosP hold the label's pixel Left and Top; ShowNewLabelPosition writes them back
    ''' after a drag.
    ''' </summary>
    Public XPosP As Integer = 25
    Public YPosP As Integer = 25
    Public XPosRel As Single = 0
    Public YPosRel As Single = 0

    ''' <summary>
    ''' NonSerialized and not rebuilt by deserialization, so this label can be Nothing;
    ''' PlaceVärdeLabel checks for that.
    ''' </summary>
    <NonSerialized()> Public VärdeLabel As New Label
    Public TextOff As String = "AV"
    Public TextOn As String = "PÅ"
    Public LabelText As String = ""
    ''' <summary>
    ''' UpdateVärdeLabel compares the new text with this value to decide whether to write to the
    ''' label.
    ''' </summary>
    Public PrevLabelText As String = ""
    Public Tag As Integer = 0
    Public Comment As String = ""
    ''' <summary>
    ''' Takes the update rate for the current bild from Tider, or 1.0 when Tider is Nothing;
    ''' deserialization does not run this constructor.
    ''' </summary>
    Sub New()
        'updaterate should be equal to general cURsituation.updaterate
        If Not IsNothing(Tider) Then
            UpdateRate = Tider.GrafikObjektUpdateRate(BasicInfo.VBild)
        Else
            UpdateRate = 1.0
        End If

    End Sub

    ''' <summary>
    ''' Puts the label on HuvudFormulär at the stored pixel position and hooks up dragging; the text
    ''' is only a placeholder until the first update.
    ''' </summary>
    Public Sub InitiateVärdeLabel()
        VärdeLabel.Parent = HuvudFormulär
        VärdeLabel.Name = GrafikTyp
        VärdeLabel.BackColor = Color.Transparent
        VärdeLabel.ForeColor = TextColor
        VärdeLabel.AutoSize = True
        VärdeLabel.Font = TextFont
        VärdeLabel.Top = YPosP
        VärdeLabel.Left = XPosP
        VärdeLabel.BorderStyle = BorderStyle.FixedSingle
        If DecAntal = 0 Then
            VärdeLabel.Text = PreText & "XX" & EndText
        Else
            ' For example, PreText "T=", DecAntal 2 and EndText " C" give "T=XX.xx C".
            VärdeLabel.Text = PreText & "XX." & New String("x"c, DecAntal) & EndText
        End If


        AddHandler VärdeLabel.MouseDown, AddressOf HandleDynamicLabelMouseDown
        AddHandler VärdeLabel.MouseMove, AddressOf HandleDynamicLabelMouseMove
        AddHandler VärdeLabel.MouseUp, AddressOf HandleDynamicLabelMouseUp

    End Sub

    ''' <summary>
    ''' Reads the item from Grafik.Grafiklista and not from Me, and only assigns the text when it
    ''' changed, so an unchanged value causes no redraw.
    ''' </summary>
    Public Sub UpdateVärdeLabel(ByVal BildNr As Integer, ByVal ItemNr As Integer)
        'uses: signal, SigTyp, SigNr, DecAntal, PreText, EndText
        Dim PrevText, UpdatedText As String
        PrevText = Grafik.Grafiklista(BildNr).Item(ItemNr).PrevLabelText
        UpdatedText = Grafik.CreateVärdelabelText(Grafik.Grafiklista(BildNr).Item(ItemNr))

        If UpdatedText <> PrevText Then
            Grafik.Grafiklista(BildNr).Item(ItemNr).värdelabel.text = UpdatedText
        End If
    End Sub

    Public Sub ConvertPositionToPixels()
        'called after loading new bild
    End Sub

    Public Sub ConvertPositionToRel()
        'called after a change in operating forms height or a change in bild
    End Sub


    Public Sub ShowNewLabelPosition()

        'First save value in array
        XPosP = VärdeLabel.Left
        YPosP = VärdeLabel.Top

        'then update position value in dialog
        Dim TypeName As String = GetType(GrafikVärdeFormulär).Name
        ' Finds an open GrafikVärdeFormulär by type name; FirstOrDefault gives Nothing when none
        ' is open, and then the dialog step is skipped.
        Dim FF As Object = (From [OF] In Application.OpenForms.Cast(Of Object)() _
        Where DirectCast([OF], Form).GetType().Name = TypeName _
        Select [OF]).FirstOrDefault()
        If FF IsNot Nothing Then
            DirectCast(FF, GrafikVärdeFormulär).PopulatePosTextBoxes()
        End If

    End Sub

    Public Sub PlaceVärdeLabel(ByVal XposP As Integer, ByVal YposP As Integer)
        'flyttas med precision en piksel

        If IsNothing(VärdeLabel) Then Exit Sub

        VärdeLabel.Top = YposP
        VärdeLabel.Left = XposP

    End Sub

    ''' <summary>
    ''' Stores the cursor's offset from the label corner, so the grip point stays put: with cursor X
    ''' 300 and Left 250, off.X is 50, and moving the cursor to 320 then gives Left 270.
    ''' </summary>
    Private Sub HandleDynamicLabelMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        HuvudFormulär.off.X = Control.MousePosition.X - sender.Left
        HuvudFormulär.off.Y = Control.MousePosition.Y - sender.Top
    End Sub

    Private Sub HandleDynamicLabelMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'Move the label
        If e.Button = Windows.Forms.MouseButtons.Left Then
            sender.Left = Control.MousePosition.X - HuvudFormulär.off.X
            sender.Top = Control.MousePosition.Y - HuvudFormulär.off.Y
            ShowNewLabelPosition()
        End If
    End Sub

    ''' <summary>
    ''' After the drop, the dialog's position boxes are refreshed and the dialog is activated again.
    ''' </summary>
    Private Sub HandleDynamicLabelMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim TypeName As String = GetType(GrafikVärdeFormulär).Name
        Dim FF As Object = (From [OF] In Application.OpenForms.Cast(Of Object)() _
        Where DirectCast([OF], Form).GetType().Name = TypeName _
        Select [OF]).FirstOrDefault()
        If FF IsNot Nothing Then
            DirectCast(FF, GrafikVärdeFormulär).PopulatePosTextBoxes()
            FF.activate()
        End If

    End Sub

    ''' <summary>
    ''' Each timer tick refreshes this object's entry of the current bild, BasicInfo.VBild.
    ''' </summary>
    Sub GrafikTimerTickHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateVärdeLabel(BasicInfo.VBild, Grafik.GetGrafikObjectItemIndex(BasicInfo.VBild, Tag))
    End Sub

End Class
