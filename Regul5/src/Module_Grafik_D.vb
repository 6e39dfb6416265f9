'#############################################################################################################################################################################
#Region "binruta"
'#############################################################################################################################################################################

<System.Serializable()> Public Class ClassGrafikBinRuta

    Sub InitiateBinRutaLabel()

        ' The parent must be set before the geometry so the label shows up on the main window,
        ' and the constructor must have run first because it creates BinRutaLabel; this method
        ' only sets it up and wires its events.
        BinRutaLabel.Parent = HuvudFormulär
        BinRutaLabel.BackColor = BinRutaOffColor
        BinRutaLabel.Top = Me.YposP
        BinRutaLabel.Left = Me.XposP
        BinRutaLabel.Width = Me.BreddP
        BinRutaLabel.Height = Me.LängdP
        BinRutaLabel.BorderStyle = BorderStyle.FixedSingle
        ' These three handlers share the grab offset in HuvudFormulär.off, so MouseDown has to
        ' fire before MouseMove can drag the label.
        AddHandler BinRutaLabel.MouseDown, AddressOf Me.HandleDynamicLabelMouseDown
        AddHandler BinRutaLabel.MouseMove, AddressOf Me.HandleDynamicLabelMouseMove
        AddHandler BinRutaLabel.MouseUp, AddressOf Me.HandleDynamicLabelMouseUp

        'Different trigg events causes different other actions to accure
        AddHandler BinRutaLabel.TextChanged, AddressOf Me.HandleDynamicLabelTexChanged

    End Sub

    ''' <summary>
    ''' The item is looked up through Grafik.Grafiklista(BildNr)(ItemNr) rather than through Me,
    ''' so the label that gets recoloured is whichever object is stored at that slot.
    ''' </summary>
    Sub UpdateBinRutaLabel(BildNr As Integer, ItemNr As Integer, ForceUpdate As Boolean)


        ' Bstatus holds the last state that was drawn, so the colour is only set again when
        ' the value from B differs from it, unless ForceUpdate asks for a redraw anyway.
        If B(Grafik.Grafiklista(BildNr)(ItemNr).signummer) <> Grafik.Grafiklista(BildNr)(ItemNr).Bstatus Or ForceUpdate Then
            '#########################################
            'Update the ObjektLabel
            '#########################################

            If B(Grafik.Grafiklista(BildNr)(ItemNr).Signummer) = True Then
                'Change Background color of label
                Grafik.Grafiklista(BildNr)(ItemNr).BinRutaLabel.backcolor = Grafik.Grafiklista(BildNr)(ItemNr).BinRutaOnColor
                ' The new state is stored right after the recolour so that later ticks with
                ' the same value do nothing.
                Grafik.Grafiklista(BildNr)(ItemNr).Bstatus = True
            Else
                'Change Background color of label
                Grafik.Grafiklista(BildNr)(ItemNr).BinRutaLabel.backcolor = Grafik.Grafiklista(BildNr)(ItemNr).BinRutaOffColor
                Grafik.Grafiklista(BildNr)(ItemNr).Bstatus = False

            End If



        End If

    End Sub

    Sub ShowNewLabelPositionAndSize()




        ' The label's live geometry is copied back into the fields, because dragging and
        ' resizing only change the label itself.
        BreddP = BinRutaLabel.Width
        LängdP = BinRutaLabel.Height


        XposP = BinRutaLabel.Left
        YposP = BinRutaLabel.Top

        ' The editor form is found by its type name among the open forms, and only the first
        ' match is refreshed; if no such form is open, nothing happens.
        Dim FormName As String = GetType(GrafikBinRutaFormular).Name
        Dim myObj As Object = (From c In Application.OpenForms Where c.GetType.Name = FormName Select c).FirstOrDefault
        If myObj IsNot Nothing Then CType(myObj, GrafikBinRutaFormular).PopulatePosTextBoxes()

    End Sub

    Sub PlaceBinRutalabel(XposP As Integer, YposP As Integer)
        ' BinRutaLabel is NonSerialized, so after deserialization it is Nothing until a new
        ' label is assigned; this guard covers that case.
        If IsNothing(BinRutaLabel) Then Exit Sub
        'Set bound positions 
        BinRutaLabel.Top = YposP
        ' The parameters shadow the fields with the same names, so only the label moves and
        ' XposP/YposP keep their old values.
        BinRutaLabel.Left = XposP

    End Sub

    Sub SizeBinRutalabel(ByVal MyGrafikBinRutaObjekt As ClassGrafikBinRuta)
        ' Same guard as in PlaceBinRutalabel, because the label is not restored when the
        ' object is deserialized.
        If IsNothing(BinRutaLabel) Then Exit Sub
        'Set bound positions, width and lehgth
        BinRutaLabel.Width = MyGrafikBinRutaObjekt.BreddP
        ' The size comes from the object passed in, which need not be Me.
        BinRutaLabel.Height = MyGrafikBinRutaObjekt.LängdP


    End Sub

    '###########################################################################################
    Sub WriteTextToBinRutaLabel()


    End Sub

    'Konstruktor
    Sub New(ByVal MyItemNr As Integer)

        ThisItemNr = MyItemNr
        ' The object starts bound to SigNummer 0 with SigTyp 5; the binding is expected to
        ' change after construction.
        SigTyp = 5
        SigNummer = 0
        Used = True
        ToolTipText = ""

        'Init. Timer. Egen ev. eller standartiserad
        OwnTimerUsed = False
        ' When Tider is Nothing, the rate falls back to 1.
        If Not IsNothing(Tider) Then UpdateRate = Tider.GrafikObjektUpdateRate(BasicInfo.VBild) Else UpdateRate = 1


        ' The values are used as pixel coordinates, so the box starts 35 px right of and 35 px
        ' below the work-area origin.
        XposP = BasicInfo.WorkArea.X + 35
        YposP = BasicInfo.WorkArea.Y + 35


        BreddP = 60
        LängdP = 60

        ' The label is created here but has no parent or handlers until InitiateBinRutaLabel
        ' is called.
        BinRutaLabel = New Label
        BinRutaLabel.TextAlign = ContentAlignment.MiddleCenter

        Border = False
        BinRutaOffColor = Color.Blue
        BinRutaOnColor = Color.Red

        ' Bstatus starts False to match the off colour that InitiateBinRutaLabel gives the
        ' label.
        Tag = 0
        Comment = ""
        BStatus = False

    End Sub

    ''' <summary>
    ''' This is the index the timer handler uses to find this object in Grafiklista.
    ''' </summary>
    Public ThisItemNr As Integer            'Element till vilket objekt hör
    <System.NonSerialized()> Public GrafikTimer As Timer
    Public Border As Boolean          'Om true; rita kant runt ruta
    Public UpdateRate As Single

    Public Comment As String
    ''' <summary>
    ''' This text is the type key shared by all instances.
    ''' </summary>
    Public Const GrafikTyp As String = "binruta"
    Public SigTyp As Integer          'detta objekts associerade sigtyp
    Public SigNummer As Integer     'Signalbeskrivningens nummer
    Public Used As Boolean          'Om denna signal används eller inte
    Public ToolTipText As String
    Public OwnTimerUsed As Boolean          'True; egen timer används, false använd standardtimer
    ''' <summary>
    ''' Although the comment says percent, all the code in this class applies this value
    ''' directly as Left in pixels.
    ''' </summary>
    Public XposP As Integer            'X-position ; Procent av arean
    Public YposP As Integer            'Y-position ; Procent av arean
    Public BreddP As Integer           'Bredd ; Procent av areans
    Public LängdP As Integer           'Längd ; Procent av areans
    Public BinRutaOffColor As System.Drawing.Color           'Binruta oFF color
    Public BinRutaOnColor As System.Drawing.Color           'Binruta on color
    ''' <summary>
    ''' This holds the state last drawn by UpdateBinRutaLabel.
    ''' </summary>
    Public BStatus As Boolean
    ''' <summary>
    ''' Not serialized, so it has to be rebuilt after loading.
    ''' </summary>
    <System.NonSerialized()> Public BinRutaLabel As Label
    Public Tag As Integer
    'Låg nivå
    '#############################################################################################################################################
#Region "Dynamic label"


    'Event handler that made the label dynamic (movable and so on)
    'This subdoes not really need to move around and change size, but may be usefull
    '*********************************************************************************
    Private Sub HandleDynamicLabelMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)


        ' This stores how far the cursor is from the label's top-left corner. For example, if
        ' the cursor is at screen X 500 and Left is 120, off.X becomes 380.
        HuvudFormulär.off.X = Windows.Forms.Control.MousePosition.X - sender.Left
        HuvudFormulär.off.Y = Windows.Forms.Control.MousePosition.Y - sender.Top


    End Sub
    Private Sub HandleDynamicLabelMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Each move event decides afresh whether the cursor is near the bottom-right corner,
        ' to choose between dragging and resizing.
        Dim right_edge As Point
        Dim resizing As Boolean
        Dim dx1, dy1 As Integer


        right_edge.X = sender.right
        right_edge.Y = sender.bottom

        dx1 = Math.Abs(right_edge.X - HuvudFormulär.PointToClient(Control.MousePosition).X)
        ' The vertical gap is adjusted by the menu-strip height and the main form's Top before
        ' it is tested against the 15 px limit.
        dy1 = Math.Abs(right_edge.Y - Control.MousePosition.Y + HuvudFormulär.MenuStrip1.Height + Regul5.HuvudFormulär.Top)
        ' The resize zone is a square of under 15 px in each direction around the bottom-right
        ' corner; inside it the cursor changes to a cross.
        If dx1 < 15 And dy1 < 15 Then
            sender.Cursor = System.Windows.Forms.Cursors.Cross
            resizing = True
        Else
            sender.Cursor = Cursors.Arrow
            resizing = False
        End If




        If e.Button = MouseButtons.Left Then
            'Place label
            If Not resizing Then
                ' The stored offset keeps the grab point under the cursor. For example, with
                ' off.X 380, moving to screen X 540 gives Left 160.
                sender.Left = Control.MousePosition.X - HuvudFormulär.off.X
                sender.Top = Control.MousePosition.Y - HuvudFormulär.off.Y
            Else
                'Resize
                sender.width = e.X
                sender.height = e.Y
            End If

            'Get this instance of activated Grafikobjekt form
            'Find the active GrafikObjektFormulär
            ShowNewLabelPositionAndSize()
        End If
    End Sub
    Private Sub HandleDynamicLabelMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        'Get this instance of activated Grafikobjekt form
        'Find the active GrafikObjektFormulär
        Dim FormName As String = GetType(GrafikBinRutaFormular).Name
        Dim myObj As Object = (From c In Application.OpenForms Where c.GetType.Name = FormName Select c).FirstOrDefault
        ' When the button is released, the editor's boxes are refreshed and the form is
        ' brought to the front.
        If myObj IsNot Nothing Then CType(myObj, GrafikBinRutaFormular).PopulatePosTextBoxes() : myObj.activate()
    End Sub
    Private Sub HandleDynamicLabelTexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim stri As String = BinRutaLabel.Text
        ' If no trial size overflows, 100 stays as the result.
        Dim fontSize As Integer = 100
        Dim labelWidth, labelHeight As Integer
        ' Empty text leaves the font as it is.
        If stri.Length > 0 Then
            ' A 3 px margin is taken off; a 60x60 label measures to 57x57.
            labelWidth = BinRutaLabel.DisplayRectangle.Width - 3
            labelHeight = BinRutaLabel.DisplayRectangle.Height - 3


            Using g As Graphics = BinRutaLabel.CreateGraphics()
                ' Sizes grow from 10 upward, and the first size whose wrapped height exceeds
                ' the label makes the one before it the chosen size; if size 10 already
                ' overflows, the result is 9.
                For i As Integer = 10 To 100



                    Using tryfont As Font = New Font(BinRutaLabel.Font.FontFamily, i)
                        ' MeasureString wraps the text at labelWidth, so only the height
                        ' decides whether a size fits.
                        Dim size As SizeF = g.MeasureString(BinRutaLabel.Text, tryfont, labelWidth)
                        If size.Height > labelHeight Then
                            fontSize = i - 1
                            Exit For
                        End If
                    End Using

                Next
            End Using

            ' Only the size changes; the font family is kept.
            BinRutaLabel.Font = New Font(BinRutaLabel.Font.FontFamily, fontSize)
        End If
        BinRutaLabel.Text = stri

    End Sub

    Sub GrafikTimerTickHandler(ByVal sender As Object, ByVal e As EventArgs)
        ' The current picture BasicInfo.VBild is updated without forcing, so a tick only
        ' recolours the box when the state has changed.
        UpdateBinRutaLabel(BasicInfo.VBild, Me.ThisItemNr, False)
    End Sub

#End Region


End Class

#End Region

'#############################################################################################################################################################################
#Region "dummy"
'#############################################################################################################################################################################
Public Class ClassGrafikDummy
    ''' <summary>
    ''' This is the type key for the placeholder graphic.
    ''' </summary>
    Public Const GrafikTyp As String = "dummy"

    '#########################################################
    'Signal som används
    '#########################################################
    Public Tag As Integer
    ''' <summary>
    ''' Tag is the only state the placeholder has, and it starts at 0.
    ''' </summary>
    Sub New()
        Tag = 0
    End Sub

End Class
#End Region
