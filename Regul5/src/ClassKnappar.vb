Option Strict Off
Option Explicit On

''' <summary>
''' Holds the serializable settings of one on/off button for 21 screen pages (index 0 to 20) and
''' drives the matching control through the shared BinKnapp and BinButton arrays, both indexed by
''' KnappNr. SetKnappSizeAndPos adds the control to HuvudFormulär the first time it runs, then lays
''' the control out from percentages of BasicInfo.WorkArea. SetKnappProperties applies the colours,
''' font and text for the current Status. SetKnappStatus flips Status, re-renders for page
''' BasicInfo.VBild, copies Status into the linked signals and refreshes the tooltip.
''' </summary>
<Serializable()>
Public Class ClassKnappar

    ''' <summary>
    ''' Left, top, width and height for each page, in percent of the work area.
    ''' </summary>
    Public BinknappArea As ClassPosAndSize
    Public Använd(20) As Boolean
    Public TextOn As String
    Public TextOff As String
    Public B_signal As Integer
    Public B_signal_2 As Integer
    Public Typ As Integer
    Public Stil As Integer
    Public Status As Boolean
    Public Osynlig As Boolean
    Public Created As Boolean
    Public BackColorOff As Drawing.Color
    Public BackColorOn As Drawing.Color
    Public TextColorOff As Drawing.Color
    Public TextColorOn As Drawing.Color
    Public ToolTipOn As String
    Public ToolTipOff As String
    ''' <summary>
    ''' One font per page, indexed by the same Bild number as BinknappArea.
    ''' </summary>
    Public KnappFont(20) As Drawing.Font
    Public KnappNr As Integer
    Public Comment As String

    ''' <summary>
    ''' Every page gets the same defaults: 20 percent from the left and top, 10 percent wide, 5
    ''' percent high, unused, and Arial 10.
    ''' </summary>
    Public Sub New(ByVal ThisButton As Integer)

        Dim Bild As Integer
        KnappNr = ThisButton
        BinknappArea = New ClassPosAndSize(ThisButton, 20)
        For Bild = 0 To 20
            BinknappArea.LeftProc(Bild) = 20
            BinknappArea.TopProc(Bild) = 20
            BinknappArea.WidthProc(Bild) = 10
            BinknappArea.HeightProc(Bild) = 5
            Använd(Bild) = False
            KnappFont(Bild) = BasicMethod.CreateFont("Arial", 10, False, False)
        Next Bild
        TextOn = "PÅ"
        TextOff = "AV"
        B_signal = 0
        B_signal_2 = 0
        Typ = 1
        Stil = 2
        Status = False
        Osynlig = False
        ' Left False so that the first layout call adds the control to the form.
        Created = False
        BackColorOff = Color.LightGray
        BackColorOn = Color.LightGray
        TextColorOff = Color.Black
        TextColorOn = Color.Black
        ToolTipOn = ""
        ToolTipOff = ""
        Comment = ""
    End Sub
    Public Sub SetKnappSizeAndPos(ByVal Bild As Integer)
        Dim Höjd, Pos_y, Bred, Pos_x, MenuHöjd As Integer
        ' Button number 0 is never placed or added to the form.
        If KnappNr = 0 Then Exit Sub
        If (BinKnapp(KnappNr).Created = False) Then
            HuvudFormulär.Controls.Add(BinButton(KnappNr))
            BinKnapp(KnappNr).Created = True
        End If

        ' With LeftProc 20 on a work area 1000 wide, Pos_x is 200, and a WidthProc of 10 gives
        ' Bred 100.
        Pos_x = BinKnapp(KnappNr).BinknappArea.LeftProc(Bild) * BasicInfo.WorkArea.Width / 100
        Pos_y = BinKnapp(KnappNr).BinknappArea.TopProc(Bild) * BasicInfo.WorkArea.Height / 100
        Bred = BinKnapp(KnappNr).BinknappArea.WidthProc(Bild) * BasicInfo.WorkArea.Width / 100
        Höjd = BinKnapp(KnappNr).BinknappArea.HeightProc(Bild) * BasicInfo.WorkArea.Height / 100
        ' Small percentages or small screens still give a button of at least 30 by 20 pixels.
        If Bred < 30 Then Bred = 30
        If Höjd < 20 Then Höjd = 20
        MenuHöjd = HuvudFormulär.MenuStrip1.Height

        ' Only the top-left corner is checked, so a button near an edge can still reach past the
        ' right or bottom side.
        If Pos_y < BasicInfo.WorkArea.Top Then Pos_y = BasicInfo.WorkArea.Top + 1
        If Pos_y > BasicInfo.WorkArea.Bottom Then Pos_y = BasicInfo.WorkArea.Bottom - Höjd
        If Pos_x < BasicInfo.WorkArea.Left Then Pos_x = BasicInfo.WorkArea.Left + 1
        If Pos_x > BasicInfo.WorkArea.Right Then Pos_x = BasicInfo.WorkArea.Right - Bred

        BinButton(KnappNr).Left = Pos_x
        BinButton(KnappNr).Top = Pos_y
        BinButton(KnappNr).Width = Bred
        BinButton(KnappNr).Height = Höjd
        BinButton(KnappNr).BringToFront()

    End Sub
    Public Sub SetKnappProperties(ByVal Bild As Integer)
        ' Knapparnas färger, typsnitt och text
        Dim Statuz As Boolean
        ' Page 0 leaves the control's colours, font and text unchanged.
        If Bild = 0 Then Exit Sub
        Statuz = BinKnapp(KnappNr).Status

        If Statuz = True Then
            BinButton(KnappNr).BackColor = BinKnapp(KnappNr).BackColorOn
            BinButton(KnappNr).ForeColor = BinKnapp(KnappNr).TextColorOn
        Else
            BinButton(KnappNr).BackColor = BinKnapp(KnappNr).BackColorOff
            BinButton(KnappNr).ForeColor = BinKnapp(KnappNr).TextColorOff
        End If
        ' When PMode is 1, an Osynlig button's background is made transparent, overriding the
        ' state colour.
        If BasicInfo.PMode = BasicInfo.ProgramMode.Execute And BinKnapp(KnappNr).Osynlig Then
            BinButton(KnappNr).BackColor = Color.Transparent
            BinButton(KnappNr).BringToFront()
        End If

        BinButton(KnappNr).Font = CType(BinKnapp(KnappNr).KnappFont(Bild), Drawing.Font)
        ' Str puts a leading space before a positive number, so button 3 reads "Knapp 3".
        If BasicInfo.PMode = BasicInfo.ProgramMode.Design Then BinButton(KnappNr).Text = "Knapp" & Str(KnappNr)
        If BasicInfo.PMode = BasicInfo.ProgramMode.Execute Then
            If BinKnapp(KnappNr).Status Then BinButton(KnappNr).Text = BinKnapp(KnappNr).TextOn Else BinButton(KnappNr).Text = BinKnapp(KnappNr).TextOff
        End If

    End Sub
    Public Sub SetKnappStatus()
        ' Knapparnas status ändras från programskärmen
        If BinKnapp(KnappNr).Typ = 1 Then
            BinKnapp(KnappNr).Status = Not BinKnapp(KnappNr).Status

            SetKnappProperties(BasicInfo.VBild)
            ' A signal number of 0 or below means no link, so nothing is written.
            If BinKnapp(KnappNr).B_signal > 0 Then B(B_signal) = Status
            If BinKnapp(KnappNr).B_signal_2 > 0 Then B(B_signal_2) = Status
        End If
        SetButtonToolTip()
    End Sub

    Public Sub SetButtonToolTip()
        Dim TextStr As String

        ' The tooltip follows Status the same way the text and colours do.
        If BinKnapp(KnappNr).Status = False Then TextStr = BinKnapp(KnappNr).ToolTipOff Else TextStr = BinKnapp(KnappNr).ToolTipOn
        HuvudFormulär.ToolTip1.SetToolTip(BinButton(KnappNr), TextStr)
    End Sub
End Class
