Imports System.Drawing
Imports System.Drawing.Color
Imports System.Windows.Forms
Imports System.Xml.Serialization

''' <summary>
''' Fields without NonSerialized carry the box's settings (signal choice, position, size, colours
''' and segment times), and the label and timers are rebuilt at run time.
''' </summary>
<Serializable()> _
Public Class ClassGrafikFärgRuta
    Public Const GrafikTyp As String = "färgruta"
    ''' <summary>
    ''' Selects the value source in UpdateFärgRutaLabel: 1 to 5 pick a controller or signal value, 7
    ''' skips the update, and any other value leaves the input at 0.
    ''' </summary>
    Public SigTyp As Integer = 0
    Public SigNummer As Integer = 0

    Public Used As Boolean = True                           ' Denna färgruta används
    Public ToolTipText As String = ""                       ' Tool Tip text     *6067*

    <NonSerialized()> Public GrafikTimer As Timer           ' den timer som styr grafikobjektets uppdatering. Om egen timer används, null om gemensam timer ska användas
    Public OwnTimerUsed As Boolean = False                  ' anger, om grafikobjektet ska uppdateras av en egen timer (True), eller den gemensamma timern (False)
    ' när egen timer används räknas värdet variabeln UpdateRate, annars 0,1s
    Public UpdateRate As Single                             ' Update rate i sekunder

    ' Färgruta
    Public XposP As Integer                      ' default värden
    Public YposP As Integer                      ' default värden
    Public BreddP As Integer
    Public LängdP As Integer
    Public Border As Boolean


    Public WaveLength As Single                         ' hur många periodtider 
    Public NumberOfColors As Integer
    ''' <summary>
    ''' Only slots 1 to NumberOfColors are read, and slot 0 is used only when NumberOfColors is 1;
    ''' the constructor fills slots 1 to 10, so slots 0 and 11 keep the default empty colour.
    ''' </summary>
    Public ColorArray(11) As Color
    ''' <summary>
    ''' Seconds each colour takes to fade into the next in cycling mode; slot numbers match
    ''' ColorArray.
    ''' </summary>
    Public TimeArray(11) As Single
    Private InitColor(10) As Color

    Public EndTime As Single = 0
    ''' <summary>
    ''' Advanced by 0.1 per colour tick and compared with EndTime to decide when NextColor moves on.
    ''' </summary>
    Public ActualTime As Single = 0

    Public StartColor As Color
    Public EndColor As Color
    Public NewColor As Color = Color.White

    ''' <summary>
    ''' Starts at 0, so the first NextColor call selects colour slot 1.
    ''' </summary>
    Public ActualIndex As Integer = 0
    Public Ratio As Single = 0

    ''' <summary>
    ''' The colour timer's interval in milliseconds (ClassGrafik sets ColorTimer.Interval from it).
    ''' </summary>
    Public Const TimerInterval As Single = 100

    <NonSerialized()> Public FärgRutaLabel As Label
    <NonSerialized()> Public ColorTimer As Timer

    <NonSerialized()> Public MyStopWatch As Stopwatch
    Public ColorSelectOpen As Boolean

    Public Tag As Integer = 0             ' extra 
    Public Comment As String = ""


    Public Sub New()
        ' default värden

        If IsNothing(Tider) = False Then
            ' Takes the update rate for the current picture when the shared timing settings exist;
            ' otherwise it falls back to one second.
            UpdateRate = Tider.GrafikObjektUpdateRate(BasicInfo.VBild)
        Else
            UpdateRate = 1.0
        End If

        XposP = BasicInfo.WorkArea.X + 35
        YposP = BasicInfo.WorkArea.Y + 35
        BreddP = 60
        LängdP = 60

        ' The label exists from here on but has no parent or bounds until InitiateFärgRutaLabel
        ' runs.
        FärgRutaLabel = New Label
        ColorTimer = New Timer
        FärgRutaLabel.TextAlign = ContentAlignment.MiddleCenter

        Border = False
        WaveLength = 5
        NumberOfColors = 5
        NewColor = Color.White
        Ratio = 0
        EndTime = 0
        ActualTime = 0
        ActualIndex = 0

        InitColor(1) = Color.Red
        InitColor(2) = Color.Green
        InitColor(3) = Color.Blue

        InitColor(4) = Color.AliceBlue
        InitColor(5) = Color.BlueViolet
        InitColor(6) = Color.DarkMagenta
        InitColor(7) = Color.DarkKhaki
        InitColor(8) = Color.Coral
        InitColor(9) = Color.Wheat
        InitColor(10) = Color.Chartreuse
        For I As Integer = 1 To 10
            ColorArray(I) = InitColor(I)
            TimeArray(I) = 10
        Next I
        ColorSelectOpen = False


    End Sub


    '#### Färgruta

    Public Sub InitiateFärgRutaLabel()


        ' gäller för Färgruta
        FärgRutaLabel.Parent = HuvudFormulär
        ' Bounds come from the stored P fields, so the label reappears where it was last saved.
        FärgRutaLabel.Top = YposP
        FärgRutaLabel.Left = XposP
        FärgRutaLabel.Width = BreddP
        FärgRutaLabel.Height = LängdP
        FärgRutaLabel.BorderStyle = BorderStyle.FixedSingle
        ' Mouse handlers let the operator drag or resize the label; the text handler refits the
        ' font to the box.
        AddHandler FärgRutaLabel.MouseDown, AddressOf HandleDynamicLabelMouseDown
        AddHandler FärgRutaLabel.MouseMove, AddressOf HandleDynamicLabelMouseMove
        AddHandler FärgRutaLabel.MouseUp, AddressOf HandleDynamicLabelMouseUp
        AddHandler FärgRutaLabel.TextChanged, AddressOf HandleDynamicLabelTexChanged

    End Sub


    Public Sub UpdateFärgRutaLabel(ByVal BildNr As Integer, ByVal ForceUpdate As Boolean)
        Dim Temp As Single
        Dim Temp2 As Single
        Dim IntTemp As Integer
        Dim SingleTemp As Single
        Dim RatTemp As Single
        Dim NewColor As Drawing.Color

        ' Code 7 leaves the current back colour unchanged.
        If SigTyp = 7 Then     ' ingen signaltyp vald
            Exit Sub
        End If

        Select Case SigTyp
            Case 1 ' Åvärde
                Temp = Reg.Regulator(SigNummer).Abörvärde
            Case 2 ' Ärvärde
                Temp = Reg.Regulator(SigNummer).Ärvärde
            Case 3 ' Utsignal
                Temp = Reg.Regulator(SigNummer).Utsignal
            Case 4 ' Analoga signaler
                Temp = LastInfo.Last(SigNummer).Värde
            Case 5
                Temp = A(SigNummer)
        End Select


        ' Clamping to 0 to 100 keeps the colour position between the first and last configured
        ' colour.
        If Temp > 100 Then Temp = 100
        If Temp < 0 Then Temp = 0

        ' The fractional result splits into a colour index and a blend fraction: with 5 colours
        ' and a value of 50, 50/101*4 gives 1.98, so IntTemp is 1 and SingleTemp is 0.98.
        Temp2 = GetColorNumber(Temp)

        IntTemp = CInt(Fix(Temp2))
        SingleTemp = Temp2 - IntTemp
        ' BlendColor weights its first colour by ratio/255, so here the lower colour fades out as
        ' the fraction rises: 0.98 gives about 5, which is mostly the upper colour.
        RatTemp = 255 - (SingleTemp * 255)

        ' Because of the clamp, Temp2 stays below NumberOfColors-1 whenever there is more than one
        ' colour, so this branch blends neighbouring slots IntTemp+1 and IntTemp+2.
        If IntTemp < NumberOfColors - 1 Then
            NewColor = BlendColor(ColorArray(IntTemp + 1), ColorArray(IntTemp + 2), RatTemp)
        Else
            NewColor = BlendColor(ColorArray(IntTemp), ColorArray(1), RatTemp)
        End If
        ' The local NewColor shadows the field, so signal mode changes only the label and not the
        ' stored NewColor.
        FärgRutaLabel.BackColor = NewColor

    End Sub

#Region "Färgruta Hanterare"

    Public Sub ShowNewLabelPositionAndSize()
        Dim GrafikFärgRutaFormulär1 As GrafikFärgRutaFormulär

        ' Copies the label's current bounds into the fields so a later save or re-init keeps the
        ' dragged position and size.
        BreddP = FärgRutaLabel.Width
        LängdP = FärgRutaLabel.Height
        XposP = FärgRutaLabel.Left
        YposP = FärgRutaLabel.Top

        Dim TypeNameString As String

        TypeNameString = GetType(GrafikFärgRutaFormulär).Name

        ' Looks the settings form up by type name among open forms; if none is open, only the
        ' fields are updated.
        GrafikFärgRutaFormulär1 = Application.OpenForms.Cast(Of Object).Where(Function(Form1) Form1.GetType().Name = TypeNameString).Select(Function(Form1) Form1).FirstOrDefault()
        If GrafikFärgRutaFormulär1 IsNot Nothing Then
            GrafikFärgRutaFormulär1.PopulatePosTextBoxes()
        End If
    End Sub

    ''' <summary>
    ''' The parameters shadow the fields of the same name, so only the label moves and the stored
    ''' position stays as it was.
    ''' </summary>
    Public Sub PlaceFärgRutalabel(ByVal XposP As Integer, ByVal YposP As Integer)
        If IsNothing(FärgRutaLabel) Then
            Exit Sub
        End If
        FärgRutaLabel.Top = YposP
        FärgRutaLabel.Left = XposP
    End Sub
    ''' <summary>
    ''' Size is read from the object passed in, which may differ from this instance.
    ''' </summary>
    Public Sub SizeFärgRutalabel(ByVal MyGrafikFärgRutaObjekt As ClassGrafikFärgRuta)
        If IsNothing(FärgRutaLabel) Then
            Exit Sub
        End If
        FärgRutaLabel.Width = MyGrafikFärgRutaObjekt.BreddP
        FärgRutaLabel.Height = MyGrafikFärgRutaObjekt.LängdP
    End Sub

    Public Sub WriteTextToFärgRutaLabel()
    End Sub
    Public Sub NextColor()
        ' Wraps from NumberOfColors back to 1, so slot 0 is never a cycle colour.
        ActualIndex = ActualIndex + 1
        If ActualIndex > NumberOfColors Then
            ActualIndex = 1
        End If

        EndTime = TimeArray(ActualIndex)
        ActualTime = 0

        StartColor = ColorArray(ActualIndex)
        ' With 5 colours, slot 5 fades into slot 1 to close the loop.
        If ActualIndex < NumberOfColors Then
            EndColor = ColorArray(ActualIndex + 1)
        Else
            EndColor = ColorArray(1)
        End If
    End Sub

    Public Function BlendColor(ByVal color1 As Color, ByVal color2 As Color, ByVal ratio As Single) As Color
        ' A ratio of 255 returns color1 and 0 returns color2; 127.5 gives the midpoint, and alpha
        ' is blended the same way.
        Dim inverseRatio As Single = 255 - ratio
        Dim A As Single = ((color1.A * ratio) + (color2.A * inverseRatio)) / (255)
        Dim R As Single = ((color1.R * ratio) + (color2.R * inverseRatio)) / (255)
        Dim G As Single = ((color1.G * ratio) + (color2.G * inverseRatio)) / (255)
        Dim B As Single = ((color1.B * ratio) + (color2.B * inverseRatio)) / (255)
        ' CInt rounds each channel, so inputs within 0 to 255 keep channels within the range
        ' FromArgb accepts.
        Return Color.FromArgb(CInt(A), CInt(R), CInt(G), CInt(B))
    End Function

    Public Function GetColorNumber(ByVal InValue As Single) As Single

        ' Dividing by 101 rather than 100 keeps an input of 100 just below the last index:
        ' 100/101*4 is about 3.96 with 5 colours.
        Return InValue / 101 * (NumberOfColors - 1)
    End Function

#End Region

    Private Sub HandleDynamicLabelMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Stores the cursor's offset from the label's top-left corner so dragging keeps the grab
        ' point under the cursor.
        HuvudFormulär.Off.X = Control.MousePosition.X - sender.Left
        HuvudFormulär.Off.Y = Control.MousePosition.Y - sender.Top
    End Sub

    Private Sub HandleDynamicLabelMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim right As Point
        Dim bottom As Point
        Dim ValkommenGräns As Boolean
        Dim xMouseDist As Integer
        Dim yMouseDist As Integer

        right.X = sender.right
        bottom.Y = sender.bottom

        xMouseDist = Math.Abs(right.X - HuvudFormulär.PointToClient(Control.MousePosition).X)
        ' The screen-space mouse Y is shifted by the main form's top and menu strip height before
        ' it is compared with the label's bottom edge in parent coordinates.
        yMouseDist = Math.Abs(bottom.Y - Control.MousePosition.Y + HuvudFormulär.MenuStrip1.Height + HuvudFormulär.Top)
        ' Within 15 pixels of the bottom-right corner a left drag resizes; anywhere else it moves
        ' the label.
        If xMouseDist < 15 And yMouseDist < 15 Then
            sender.Cursor = System.Windows.Forms.Cursors.Cross  ' ändra muspekare
            ValkommenGräns = True
        Else
            sender.Cursor = System.Windows.Forms.Cursors.Arrow
            ValkommenGräns = False
        End If

        If e.Button = MouseButtons.Left Then
            If ValkommenGräns = False Then
                sender.Left = Control.MousePosition.X - HuvudFormulär.Off.X
                sender.Top = Control.MousePosition.Y - HuvudFormulär.Off.Y
            Else
                ' e.X and e.Y are relative to the label, so the new size follows the cursor from
                ' the label's own top-left corner.
                sender.width = e.X
                sender.height = e.Y
            End If
            ' Runs on every drag step so the stored fields and any open settings form follow the
            ' label live.
            Me.ShowNewLabelPositionAndSize()
        End If
    End Sub
    Private Sub HandleDynamicLabelMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim GrafikFärgRutaFormulär1 As GrafikFärgRutaFormulär

        Dim TypeNameString As String

        TypeNameString = GetType(GrafikFärgRutaFormulär).Name

        GrafikFärgRutaFormulär1 = Application.OpenForms.Cast(Of Object).Where(Function(Form1) Form1.GetType().Name = TypeNameString).Select(Function(Form1) Form1).FirstOrDefault()
        If GrafikFärgRutaFormulär1 IsNot Nothing Then
            GrafikFärgRutaFormulär1.PopulatePosTextBoxes()
            ' Brings the settings form back to the front once the drag ends.
            GrafikFärgRutaFormulär1.activate()
        End If

    End Sub
    Private Sub HandleDynamicLabelTexChanged(ByVal sender As Object, ByVal e As EventArgs)

        Const Skala As Integer = 100
        Dim Bredd, H As Integer


        Dim oText As String = FärgRutaLabel.Text
        If oText.Length > 0 Then
            Dim largestFont As Integer = Skala
            Bredd = FärgRutaLabel.DisplayRectangle.Width - 3
            H = FärgRutaLabel.DisplayRectangle.Height - 3
            Using g As Graphics = FärgRutaLabel.CreateGraphics
                ' Tries sizes 10 to 100 and keeps the one below the first size whose wrapped text
                ' is taller than the box; if 10 is already too tall the result is 9, and if none
                ' overflows it stays 100.
                For fontsize As Integer = 10 To 100
                    Using newFont As New Font(FärgRutaLabel.Font.FontFamily, fontsize)
                        Dim size As SizeF = g.MeasureString(FärgRutaLabel.Text, newFont, Bredd)
                        If size.Height > H Then
                            largestFont = fontsize - 1
                            Exit For
                        End If
                    End Using
                Next
            End Using
            FärgRutaLabel.Font = New Font(FärgRutaLabel.Font.FontFamily, largestFont)
        End If
        FärgRutaLabel.Text = oText
    End Sub

    Public Sub HandleDynamicTimer_Tick(ByVal sender As Object, ByVal e As EventArgs)
        ' While colour selection is open, cycling pauses and the time does not advance.
        If ColorSelectOpen = True Then Exit Sub
        ' Ratio climbs from 0 to 255 across the segment, and since EndColor is passed first the
        ' box starts at StartColor and ends at EndColor.
        Ratio = ActualTime / EndTime * 255
        NewColor = BlendColor(EndColor, StartColor, Ratio)

        ' The fixed 0.1 step assumes a tick every 0.1 s, so a default segment time of 10 takes 100
        ' ticks.
        ActualTime += 0.1F
        If ActualTime > EndTime Then
            NextColor()
        End If

        If IsNothing(FärgRutaLabel) = False Then
            FärgRutaLabel.BackColor = NewColor
        End If
    End Sub

    Public Sub GrafikTimerTickHandler(sender As Object, e As EventArgs)
        ' Signal mode refreshes from the currently shown picture on each tick of the graphics
        ' timer.
        UpdateFärgRutaLabel(BasicInfo.VBild, False)

    End Sub


End Class
