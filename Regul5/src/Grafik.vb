Imports System
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Imaging
''' <summary>
''' Shows a GIF in a panel on the main form and runs it as a small state machine driven by bits in
''' B. A start bit shows the panel and starts a countdown, and a stop bit halts it. After a timed
''' run it waits for the start bit to drop before it can start again.
''' </summary>
<Serializable()> Public Class ClassGrafikAnimering
    '   Klass för animering med gif-fil
    Public Const GrafikTyp = "animering"
    Public SigTyp As Integer = 5
    Public SigNummer As Integer = 0
    Public Used As Boolean = True
    Public ToolTipText As String = ""
    ''' <summary>
    ''' Controls and timers are marked NonSerialized, so after deserialization these fields are
    ''' Nothing until recreated. PlaceAnimatePanel and SizeAnimatePanel exit in that case.
    ''' </summary>
    <NonSerialized()> Public GrafikTimer As System.Windows.Forms.Timer
    Public OwnTimerUsed As Boolean = False
    Public UpdateRate As Single = 1
    ''' <summary>
    ''' This is the name InitiateAnimatePanel hands to PopulatePictureBox.
    ''' </summary>
    Public PictureFileName As String = ""
    Public NewPictureFileName As String
    Public PictureDifferentPath As Boolean = False
    ''' <summary>
    ''' Panel position and size in pixels on the main form. ShowNewPanelPositionAndSize copies them
    ''' back from the panel after a drag.
    ''' </summary>
    Public XposP As Integer
    Public YposP As Integer
    Public BreddP As Integer
    Public LängdP As Integer
    Public Border As Boolean
    Public Stretch As Boolean
    Public Repeat As Boolean
    Public Always As Boolean
    ''' <summary>
    ''' When set, the panel is hidden once a timed run ends or a stop bit arrives.
    ''' </summary>
    Public Invisible As Boolean
    Public StartTime As Long
    Public FirstTime As Boolean = True
    Public ResetStart As Boolean
    Public ResetStop As Boolean
    <NonSerialized()> Public AnimatePanel As System.Windows.Forms.Panel
    <NonSerialized()> Public AnimatePictureBox As System.Windows.Forms.PictureBox
    <NonSerialized()> Public AnimateTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Indexes into B for the start and stop bits that are read on each timer tick.
    ''' </summary>
    Public BStartIndex As Integer
    Public BStopIndex As Integer
    Public ChoosenAnimateTime As Single
    Public TimerInterval As Single
    Public TimerOn As Boolean

    'A 32 bit counter, that wraps every 49.7 days
    Public TickStart As Long
    Public TickEnd As Long
    Public Finished As Boolean
    Public FirstAnimate As Boolean
    Public Tag As Integer
    Public Comment As String
    Public MyFrames() As ClassAnimationFrame
    Public ClipAnimateTime As Long
    Public FrameCount As Long
    Public UseChoosenTime As Boolean
    Private Declare Function GetTickCount Lib "kernel32" () As UInteger

    ''' <summary>
    ''' Takes the update rate of the current picture from Tider when it exists. Places a 60 by 60
    ''' panel 35 pixels in from the work-area corner.
    ''' </summary>
    Public Sub New()
        OwnTimerUsed = False
        If Not IsNothing(Tider) Then
            UpdateRate = Tider.GrafikObjektUpdateRate(BasicInfo.VBild)
        Else
            UpdateRate = 1
        End If
        TimerInterval = 0.5
        TimerOn = False
        TickStart = 0
        TickEnd = 0
        Finished = False
        FirstAnimate = True
        ResetStart = False
        ResetStop = False
        XposP = BasicInfo.WorkArea.X + 35
        YposP = BasicInfo.WorkArea.Y + 35
        BreddP = 60
        LängdP = 60
        AnimatePanel = New System.Windows.Forms.Panel
        AnimatePictureBox = New System.Windows.Forms.PictureBox
        Border = False
        Stretch = True
        Repeat = True
        Always = False
        Invisible = False
        BStartIndex = 0
        BStopIndex = 0
        ChoosenAnimateTime = 5
        Tag = 0
        Comment = ""
        MyFrames = Nothing
        ClipAnimateTime = 0
        FrameCount = 0
        UseChoosenTime = False
    End Sub
    ''' <summary>
    ''' Builds the panel and a picture box that fills it from the stored fields, then loads the
    ''' image. PMode 2 adds a border and the drag and resize handlers.
    ''' </summary>
    Public Sub InitiateAnimatePanel()
        ' Create and add the panel to the window.
        AnimatePanel.Parent = My.Forms.HuvudFormulär
        AnimatePanel.Top = YposP
        AnimatePanel.Left = XposP
        AnimatePanel.Width = BreddP
        AnimatePanel.Height = LängdP

        ' Create and add the PictureBox to the panel
        AnimatePictureBox.Parent = AnimatePanel
        AnimatePictureBox.Left = 0
        AnimatePictureBox.Top = 0
        AnimatePictureBox.Width = AnimatePanel.Width
        AnimatePictureBox.Height = AnimatePanel.Height

        ' Stretch fills the panel with the image; otherwise the image is centred at its own size.
        If Stretch Then
            AnimatePictureBox.SizeMode = PictureBoxSizeMode.StretchImage
        Else
            AnimatePictureBox.SizeMode = PictureBoxSizeMode.CenterImage
        End If


        ' Make sure the PictureBox is visible.
        AnimatePictureBox.Refresh()

        If (BasicInfo.PMode = BasicInfo.ProgramMode.Design) Then
            ' put on some kind of border
            AnimatePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End If

        ' laddar bilden till pictureboxen och skalar om
        PopulatePictureBox(PictureFileName)
        ' hook up mouse handlers
        If (BasicInfo.PMode = BasicInfo.ProgramMode.Design) Then
            AddHandler AnimatePictureBox.MouseDown, New System.Windows.Forms.MouseEventHandler(AddressOf HandleDynamicAnimatePanelMouseDown)
            AddHandler AnimatePictureBox.MouseMove, New System.Windows.Forms.MouseEventHandler(AddressOf HandleDynamicAnimatePanelMouseMove)
            AddHandler AnimatePictureBox.MouseUp, New System.Windows.Forms.MouseEventHandler(AddressOf HandleDynamicAnimatePanelMouseUp)
        End If

        Dim GrafikTag As Integer = CInt(AnimatePanel.Tag)
        Dim GrafikObjektTag As Integer = CInt(AnimatePictureBox.Tag)

    End Sub
    ''' <summary>
    ''' First tries the name under the image folder. Only a "not found" result (2) falls back to the
    ''' name as given, so a full path still loads. The messages come from whichever attempt decides
    ''' the outcome.
    ''' </summary>
    Public Sub PopulatePictureBox(ByVal ImageFileName As String)
        Dim PBload As Integer
        PBload = LoadImageToPictureBox(ImageFileName, True)
        Select Case PBload
            Case 0
                '  no problem
            Case 1
                MsgBox("Namn på bildfil saknas !", , "Grafikobjekt Animering, Tag " & Str(Tag) & " Grafiklista Bild " & Str(BasicInfo.VBild))
            Case 2

            Case 3
                MsgBox("Bildfilen " & ImageFileName & " gick inte att ladda !")
        End Select
        If PBload = 2 Then
            PBload = LoadImageToPictureBox(ImageFileName, False)
            Select Case PBload
                Case 0

                Case 1
                    MsgBox("Namn på bildfil saknas !", , "Grafikobjekt Animering, Tag " & Str(Tag) & " Grafiklista Bild " & Str(BasicInfo.VBild))
                Case 2
                    MsgBox("Bildfilen " & ImageFileName & " gick inte att hitta !", , "Problem med grafikobjekt för animering")
                Case 3
                    MsgBox("Bildfilen " & ImageFileName & " gick inte att ladda !", , "Problem med grafikobjekt för animering")
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Returns 0 when loaded, 1 for an empty name, 2 when the file is missing and 3 when no image
    ''' got set. With AddPath the name is appended to ProgramDatafolder and Grafik.ImageFolder, so
    ''' "pump.gif" is looked up in that folder.
    ''' </summary>
    Public Function LoadImageToPictureBox(ByVal ImageName As String, ByVal AddPath As Boolean) As Integer
        Dim PictureFileName As String
        Dim PictureFileNameEff As String
        Dim ImageAspect As Single = 0
        Dim ImageWidth As Integer
        Dim ImageHeight As Integer
        Dim Skalvarde As Integer = 0

        If AddPath Then
            PictureFileName = BasicInfo.ProgramDatafolder & Grafik.ImageFolder & ImageName
        Else
            PictureFileName = ImageName
        End If

        If ImageName = "" Then
            Return 1
        End If
        AnimatePictureBox.BackgroundImageLayout = ImageLayout.Stretch
        ' Задананый путь к фаилу
        If System.IO.File.Exists(PictureFileName) Then
            Try
                AnimatePictureBox.Image = Image.FromFile(PictureFileName)
            Catch ex As Exception
                Return 3
            End Try
            ImageWidth = AnimatePictureBox.Image.Width
            ImageHeight = AnimatePictureBox.Image.Height
        Else
            Return 2
        End If


        ' Determine ImageAspect
        If ImageWidth > 0 Then
            ImageAspect = ImageHeight / ImageWidth
        Else
            ImageAspect = 1
        End If

        Return 0
    End Function
    ''' <summary>
    ''' Copies the panel's live bounds into the stored fields so a saved layout keeps a drag or
    ''' resize. Then refreshes the position boxes of an open GrafikAnimeringFormular, found by type
    ''' name among the open forms.
    ''' </summary>
    Public Sub ShowNewPanelPositionAndSize()
        Dim f As Form
        BreddP = AnimatePanel.Width
        LängdP = AnimatePanel.Height
        XposP = AnimatePanel.Left
        YposP = AnimatePanel.Top
        Dim formType = GetType(GrafikAnimeringFormular).Name
        f = (From w As Form In Application.OpenForms _
                   Where w.GetType.Name = formType).FirstOrDefault
        If Not IsNothing(f) Then
            DirectCast(f, GrafikAnimeringFormular).PopulatePosTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Moves only the panel. The parameters hide the fields of the same name, so XposP and YposP
    ''' keep their old values.
    ''' </summary>
    Public Sub PlaceAnimatePanel(ByVal XposP As Integer, ByVal YposP As Integer)
        If IsNothing(AnimatePanel) Then Exit Sub
        AnimatePanel.Top = YposP
        AnimatePanel.Left = XposP
    End Sub
    ''' <summary>
    ''' Takes the size from the object passed in, which need not be this instance.
    ''' </summary>
    Public Sub SizeAnimatePanel(ByVal MyGrafikAnimateObjekt As ClassGrafikAnimering)
        If IsNothing(AnimatePanel) Then Exit Sub
        AnimatePanel.Width = MyGrafikAnimateObjekt.BreddP
        AnimatePanel.Height = MyGrafikAnimateObjekt.LängdP
    End Sub

    ''' <summary>
    ''' The sender is the picture box, whose parent is the panel. The offset is stored in the main
    ''' form's shared off field, and the move handler uses it for the rest of the drag.
    ''' </summary>
    Private Sub HandleDynamicAnimatePanelMouseDown(ByVal sender As System.Object, _
                                            ByVal e As System.Windows.Forms.MouseEventArgs)
        ' we need to identify exactly where in the object he clicked so that as the drag
        ' moves we move it appropriately based on that original offset
        My.Forms.HuvudFormulär.off.X = Control.MousePosition.X - sender.parent.Left
        My.Forms.HuvudFormulär.off.Y = Control.MousePosition.Y - sender.parent.Top
    End Sub
    Private Sub HandleDynamicAnimatePanelMouseMove(ByVal sender As System.Object, _
                                            ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim ptSizingRect As System.Drawing.Point
        Dim YresizeCheck As Integer
        Dim XresizeCheck As Integer
        Dim Sizingcursor As Boolean


        ptSizingRect.X = sender.parent.right
        ptSizingRect.Y = sender.parent.bottom
        ' Measures the distance from the panel's bottom-right corner. Within 15 pixels both ways
        ' the cursor becomes a cross and a drag resizes instead of moving. For example, a right
        ' edge at 300 and a cursor X of 290 give 10, inside the zone.
        XresizeCheck = System.Math.Abs(ptSizingRect.X - My.Forms.HuvudFormulär.PointToClient(Control.MousePosition).X)
        YresizeCheck = System.Math.Abs(ptSizingRect.Y - Control.MousePosition.Y + My.Forms.HuvudFormulär.MenuStrip1.Height + My.Forms.HuvudFormulär.Top)
        '  Check if the MousePosition is at same place as objectes Handle position
        If XresizeCheck < 15 And YresizeCheck < 15 Then
            sender.Cursor = Cursors.Cross
            Sizingcursor = True
        Else
            sender.Cursor = Cursors.Arrow
            Sizingcursor = False
        End If

        '  Move and resize text box to the new sizes 
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' moving
            If Sizingcursor = False Then
                ' Change Position
                sender.parent.Left = Control.MousePosition.X - My.Forms.HuvudFormulär.off.X
                sender.parent.Top = Control.MousePosition.Y - My.Forms.HuvudFormulär.off.Y
            Else
                '   Change size
                sender.parent.width = e.X
                ' e.X and e.Y are relative to the picture box, which sits at the panel's origin,
                ' so the width and height set here put the panel's corner under the cursor.
                sender.parent.height = e.Y
            End If

            ' After either change the new bounds go straight back into the fields and the editor.
            ShowNewPanelPositionAndSize()

        End If


    End Sub

    ''' <summary>
    ''' On each tick an idle object waits for the start bit and a finished run waits for the start
    ''' bit to fall. A running clip is timed out only when Repeat is off. CheckStop runs last, so a
    ''' set stop bit wins over a start in the same tick.
    ''' </summary>
    Public Sub HandleAnimateTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        If TimerOn Then
            If Repeat = False Then
                CheckTimer()
            End If
        Else
            If Finished Then
                WaitForBReset()
            Else
                Checkstart()
            End If
        End If
        CheckStop()
    End Sub


    Public Sub Checkstart()
        If TimerOn Then        '  Already started
            Exit Sub
        End If

        ' With UseChoosenTime and ChoosenAnimateTime 5, the run ends 5000 ms after the start.
        ' Otherwise it lasts one pass of the clip as summed by SeparateGif.
        If B(BStartIndex) Then
            TickStart = GetTickCount()
            If UseChoosenTime Then
                TickEnd = CLng(TickStart + ChoosenAnimateTime * 1000)
            Else
                TickEnd = TickStart + ClipAnimateTime
            End If

            AnimatePanel.Enabled = True         '   Visible
            AnimatePanel.Visible = True
            TimerOn = True
        End If
    End Sub
    Public Sub CheckTimer()
        ' Always keeps the clip running with no time limit.
        If Not TimerOn Or Always Then Exit Sub
        If ((GetTickCount() - TickStart + &H100000000L) And &HFFFFFFFFL) > TickEnd - TickStart Then    '   Check if time is over
            If Invisible Then
                AnimatePanel.Visible = False   '    invisible
            End If
            If Not Repeat Then
                AnimatePanel.Enabled = False   '   No longer enabled
            End If
            TimerOn = False
            Finished = True
            ' ResetStart clears the start bit itself, so the next tick's WaitForBReset re-arms at
            ' once.
            If ResetStart Then
                B(BStartIndex) = False   'Clear the trigger Bit
            End If
        End If
    End Sub
    ''' <summary>
    ''' After a finished run the start bit must go low before the clip can start again, so a bit
    ''' held high does not restart it.
    ''' </summary>
    Public Sub WaitForBReset()
        If B(BStartIndex) = False Then
            Finished = False
        End If
    End Sub
    ''' <summary>
    ''' Runs on every tick whatever the state and leaves Finished untouched. The panel stays shown
    ''' unless Invisible is set.
    ''' </summary>
    Public Sub CheckStop()
        If B(BStopIndex) Then       ' Stop requested
            AnimatePanel.Enabled = False
            If Invisible Then
                AnimatePanel.Visible = False   '    invisible
            Else
                AnimatePanel.Visible = True   '    Visible
            End If
            TimerOn = False
        End If
    End Sub
    ''' <summary>
    ''' Ending a drag refreshes and activates the editor form so it shows the final values.
    ''' </summary>
    Private Sub HandleDynamicAnimatePanelMouseUp(ByVal sender As System.Object, _
                                        ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim f As Form
        Dim formType = GetType(GrafikAnimeringFormular).Name

        f = (From w As Form In Application.OpenForms _
               Where w.GetType.Name = formType).FirstOrDefault

        If Not IsNothing(f) Then
            DirectCast(f, GrafikAnimeringFormular).PopulatePosTextBoxes()
            f.activate()
        End If

    End Sub
    ''' <summary>
    ''' Splits an animated image into frames with their delays and sums the delays into
    ''' ClipAnimateTime. Returns Nothing when the file is missing, and stops early with a one-slot
    ''' array when loading fails.
    ''' </summary>
    Public Function SeparateGif(ByVal FileName As String) As ClassAnimationFrame()
        Dim CrashFlag As Boolean = False

        Dim dimension As FrameDimension
        ' A placeholder image, so that animation and dimension hold values before the file is
        ' opened.
        Dim animation As Image = New Bitmap(1, 1, PixelFormat.Format32bppPArgb)
        dimension = New FrameDimension(animation.FrameDimensionsList(0))
        animation.Dispose()

        ' Av någon anledning strul när BasicInfo-klassen avserialiserats
        If Not File.Exists(FileName) Then
            FileName = BasicInfo.ProgramDatafolder & BasicInfo.ImageSubDirectory & FileName
        End If

        ' kolla om filen finns
        If Not File.Exists(FileName) Then
            MsgBox("Hittar inte bilden " & FileName, MsgBoxStyle.OkOnly, "Problem med bildfil för animering")
            Return Nothing
        End If
        ReDim SeparateGif(0)

        Try
            animation = Image.FromFile(FileName)
        Catch e As Exception
            MsgBox("Problem med bilden " & FileName, ,
                   "Problem med bildfil för animering")
            CrashFlag = True
        End Try
        If CrashFlag Then
            Exit Function
        End If
        Try
            dimension = New FrameDimension(animation.FrameDimensionsList(0))
        Catch e As Exception
            MsgBox("Problem med bilden " & FileName,
                   ,
                   "Problem med bildfil")
            CrashFlag = True
        End Try
        If CrashFlag Then
            animation.Dispose()
            Exit Function
        End If

        FrameCount = animation.GetFrameCount(dimension)
        ClipAnimateTime = 0
        ReDim SeparateGif(CInt(FrameCount) - 1)

        ' A single-frame image adds no frames, so ClipAnimateTime stays 0.
        If FrameCount > 1 Then
            ' The property's bytes hold one 4-byte delay per frame in hundredths of a second,
            ' hence the factor 10. Delays of 10, 10 and 20 give 100, 100 and 200 ms, and
            ' ClipAnimateTime becomes 400.
            Dim times() As Byte = animation.GetPropertyItem(&H5100).Value
            Dim frameNumber, timeInMilliseconds As Integer
            For frameNumber = 0 To CInt(FrameCount - 1)
                animation.SelectActiveFrame(dimension, frameNumber)

                timeInMilliseconds = BitConverter.ToInt32(times, 4 * frameNumber) * 10
                ' New Bitmap copies the frame selected just above, so each entry keeps its own
                ' picture.
                SeparateGif.SetValue( _
                New ClassAnimationFrame(timeInMilliseconds, New Bitmap(animation)), frameNumber)

                ClipAnimateTime = ClipAnimateTime + timeInMilliseconds
            Next
        End If
        animation.Dispose()

    End Function

End Class
''' <summary>
''' Pairs one frame's picture with how long it is shown, in milliseconds, as computed in
''' SeparateGif.
''' </summary>
Public Class ClassAnimationFrame

    Private _MilliSecondDuration As Integer
    Private _Bitmap As Image

    Public Property MilliSecondDuration() As Integer
        Get
            Return _MilliSecondDuration
        End Get
        Set(ByVal value As Integer)
            _MilliSecondDuration = value
        End Set
    End Property

    Public Property Bitmap() As Image
        Get
            Return _Bitmap
        End Get
        Set(ByVal value As Image)
            _Bitmap = value
        End Set
    End Property

    Public Sub New(ByVal duration As Integer, ByVal img As Bitmap)
        MilliSecondDuration = duration
        Bitmap = img
    End Sub

End Class
