Imports System.Math
Imports System.Drawing.Font
Imports System.Drawing.Color
Imports System.Windows.Forms


''' <summary>
''' Shows every block type as a radio button in labelled columns and writes the chosen type's index,
''' or -1 for none, into the main block list when SubIndex is 0, or into the subroutine list at
''' SubIndex otherwise. The constructor stores SubIndex, and Load then computes the grid, clears the
''' stored selection, builds the buttons from RegModul.BlockTyp and places them. Every
''' CheckedChanged event rewrites the stored selection, so OK only closes the form, while AVBRYT
''' clears the selection first. CalcPositions must run before SetPositions because SetPositions
''' reads the Col and Row fields it fills, and ResizeEnd repeats both.
''' </summary>
Public Class BlockValForm

    Private IsCreated(99) As Boolean
    Dim BlockTypeButton As New Dictionary(Of String, RadioButton)
    ''' <summary>
    ''' Col1 to Col8 and Row0 to Row19 are pixel positions that CalcPositions recomputes from the
    ''' current form size. SubIndex is 0 for the main block list and otherwise indexes
    ''' RegModul.BlockListaSubs.
    ''' </summary>
    Private Col1, Col2, Col3, Col4, Col5, Col6, Col7, Col8, Row0, Row1, Row2, Row3, Row4, Row5, Row6, Row7, Row8, Row9, Row10, Row11, Row12, Row13, Row14, Row15, Row16, Row17, Row18, Row19, SubIndex As Integer
    ''' <summary>
    ''' Holds indices 0 to 88, and the index of a button equals the block type number that gets
    ''' stored, so the order must match RegModul.BlockTyp.
    ''' </summary>
    Private rb_() As RadioButton
    Private Sub Block_ValForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' This runs before the buttons exist, so at this point it only fills the Col and Row
        ' fields and places the header labels.
        CalcPositions()

        If SubIndex = 0 Then
            ' Clears any earlier choice, so that closing the form without touching a button leaves
            ' -1.
            RegModul.BlockLista.BlockTypeSelected = -1
        Else
            RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.BlockTypeSelected = -1
        End If

        Dim myFont As New Font("Sans Serif", 10, FontStyle.Regular)
        Dim MaxBlock As Integer = 88
        ReDim rb_(MaxBlock)
        Dim myToolTip As New ToolTip()
        myToolTip.ShowAlways = True
        ' All buttons share the form as their container, so Windows Forms keeps at most one of
        ' them checked.
        For i As Integer = 0 To MaxBlock
            rb_(i) = New RadioButton()
            rb_(i).Text = RegModul.BlockTyp(i).Namn
            ' This is only a starting position, and SetPositions overwrites it for every index it
            ' places.
            rb_(i).Top = 20 * i
            rb_(i).Width = 135
            rb_(i).Font = myFont
            rb_(i).AutoSize = True

            ' Only the first entry of ToolTipText is shown.
            myToolTip.SetToolTip(rb_(i), RegModul.BlockTyp(i).ToolTipText(0))
            AddHandler rb_(i).CheckedChanged, AddressOf rb_checkedChanged
            Me.Controls.Add(rb_(i))
        Next

        SetPositions()
        ' Disabled buttons cannot be checked by the user, so in this case these block types cannot
        ' be chosen here.
        If Not RegModul.BasicInfo.JALVELIN_PC Then
            rb_(24).Enabled = False 'BLOCK_HOLD
            rb_(25).Enabled = False 'BLOCK_GWIN
            rb_(26).Enabled = False 'BLOCK_SALARM
            rb_(27).Enabled = False 'BLOCK_SPLUSMINABAND
            rb_(77).Enabled = False 'BLOCK_UBANDRAPP
            rb_(78).Enabled = False 'BLOCK_ANALOGTRD
            rb_(79).Enabled = False 'BLOCK_GRAFRAPP
            rb_(80).Enabled = False 'BLOCK_MULTIREG
            rb_(86).Enabled = False 'BLOCK_GRAFRAPP
        End If

        ' In the main list (SubIndex 0), the two subroutine entry and exit blocks are not offered.
        If SubIndex = 0 Then
            'BLOCK_INSUB, BLOCK_UTSUB:
            rb_(53).Enabled = False
            rb_(54).Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Rescans all buttons instead of trusting sender. Switching from one button to another raises
    ''' two events, and whichever arrives last leaves the stored value matching the button that is
    ''' checked.
    ''' </summary>
    Private Sub rb_checkedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim anyChecked As Boolean = False
        Dim BlockNr As Integer
        For BlockNr = 0 To 88
            If rb_(BlockNr).Checked Then
                anyChecked = True
                ' Exit For leaves BlockNr at the found index. If the loop runs to the end instead,
                ' BlockNr ends at 89, but that value is never stored because anyChecked stays
                ' False.
                Exit For
            End If
        Next
        If anyChecked Then
            If SubIndex = 0 Then
                RegModul.BlockLista.BlockTypeSelected = BlockNr
            Else
                RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.BlockTypeSelected = BlockNr
            End If
        Else
            If SubIndex = 0 Then
                RegModul.BlockLista.BlockTypeSelected = -1
            Else
                RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.BlockTypeSelected = -1
            End If
        End If

    End Sub


    ''' <summary>
    ''' Recomputes the grid and moves every control once the user finishes resizing, rather than on
    ''' every intermediate size.
    ''' </summary>
    Private Sub Block_ValForm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        CalcPositions()
        SetPositions()
    End Sub
    Public Sub CalcPositions()
        Dim Marg0 As Single
        Dim Marg1 As Single
        ' Uses the outer form size, including borders, not ClientSize. For example, with Height
        ' 920, Marg0 is 40, Row0 is 40, and Row1 is Round(46 + 40) = 86. After that, each row sits
        ' another 4% of the height lower.
        Marg0 = Me.Height / 23
        ' For example, with Width 1120, Marg1 is 32, Col1 is 32, and Col2 is Round(134.4 + 32) =
        ' 166. The column fractions are uneven to fit the different label widths.
        Marg1 = Me.Width / 35
        ' Math.Round on a Double uses banker's rounding, so an exact .5 goes to the even integer
        ' before it is assigned to the Integer field.
        Col1 = Round(Marg1)
        Col2 = Round((Me.Width * 0.12) + Marg1)
        Col3 = Round((Me.Width * 0.24) + Marg1)
        Col4 = Round((Me.Width * 0.37) + Marg1)
        Col5 = Round((Me.Width * 0.52) + Marg1)
        Col6 = Round((Me.Width * 0.63) + Marg1)
        Col7 = Round((Me.Width * 0.73) + Marg1)
        Col8 = Round((Me.Width * 0.84) + Marg1)

        Row0 = Round(Marg0)
        Row1 = Round((Me.Height * 0.05) + Marg0)
        Row2 = Round((Me.Height * 0.09) + Marg0)
        Row3 = Round((Me.Height * 0.13) + Marg0)
        Row4 = Round((Me.Height * 0.17) + Marg0)
        Row5 = Round((Me.Height * 0.21) + Marg0)
        Row6 = Round((Me.Height * 0.25) + Marg0)
        Row7 = Round((Me.Height * 0.29) + Marg0)
        Row8 = Round((Me.Height * 0.33) + Marg0)
        Row9 = Round((Me.Height * 0.37) + Marg0)
        Row10 = Round((Me.Height * 0.41) + Marg0)
        Row11 = Round((Me.Height * 0.45) + Marg0)
        Row12 = Round((Me.Height * 0.49) + Marg0)
        Row13 = Round((Me.Height * 0.53) + Marg0)
        Row14 = Round((Me.Height * 0.57) + Marg0)
        Row15 = Round((Me.Height * 0.61) + Marg0)
        Row16 = Round((Me.Height * 0.65) + Marg0)
        Row17 = Round((Me.Height * 0.69) + Marg0)
        Row18 = Round((Me.Height * 0.73) + Marg0)
        Row19 = Round((Me.Height * 0.77) + Marg0)

        Label1.Left = Col1
        Label2.Left = Col2
        Label3.Left = Col3
        ' The I/O header is shifted 25 pixels right of its column.
        Label4.Left = Col4 + 25
        Label5.Left = Col5
        Label6.Left = Col6
        Label7.Left = Col7
        Label8.Left = Col8
        Label1.Top = Row0
        Label2.Top = Row0
        Label3.Top = Row0
        Label4.Top = Row0
        Label5.Top = Row0
        Label6.Top = Row0
        Label7.Top = Row0
        Label8.Top = Row0

    End Sub
    ''' <summary>
    ''' Must be called after Load has created rb_ and after CalcPositions. Each assignment fixes a
    ''' block type to a column and row, so adding a block type needs a new line here.
    ''' </summary>
    Public Sub SetPositions()
        rb_(0).Left = Col8 : rb_(0).Top = Row15
        rb_(1).Left = Col1 : rb_(1).Top = Row11
        rb_(2).Left = Col1 : rb_(2).Top = Row10
        rb_(3).Left = Col3 : rb_(3).Top = Row2
        rb_(4).Left = Col1 : rb_(4).Top = Row3
        rb_(5).Left = Col1 : rb_(5).Top = Row6
        rb_(6).Left = Col3 : rb_(6).Top = Row1
        rb_(7).Left = Col1 : rb_(7).Top = Row7
        rb_(8).Left = Col1 : rb_(8).Top = Row5
        rb_(9).Left = Col2 : rb_(9).Top = Row3
        rb_(10).Left = Col2 : rb_(10).Top = Row2
        rb_(11).Left = Col1 : rb_(11).Top = Row2
        rb_(12).Left = Col2 : rb_(12).Top = Row1
        rb_(13).Left = Col3 : rb_(13).Top = Row6
        rb_(14).Left = Col3 : rb_(14).Top = Row3
        rb_(15).Left = Col3 : rb_(15).Top = Row4
        rb_(16).Left = Col2 : rb_(16).Top = Row4
        rb_(17).Left = Col3 : rb_(17).Top = Row7
        rb_(18).Left = Col3 : rb_(18).Top = Row5
        rb_(19).Left = Col1 : rb_(19).Top = Row1
        rb_(20).Left = Col1 : rb_(20).Top = Row4
        rb_(21).Left = Col3 : rb_(21).Top = Row8
        rb_(22).Left = Col1 : rb_(22).Top = Row8
        rb_(23).Left = Col2 : rb_(23).Top = Row6
        rb_(24).Left = Col4 : rb_(24).Top = Row1
        rb_(25).Left = Col4 : rb_(25).Top = Row2
        rb_(26).Left = Col4 : rb_(26).Top = Row3
        rb_(27).Left = Col4 : rb_(27).Top = Row4
        rb_(28).Left = Col8 : rb_(28).Top = Row2
        rb_(29).Left = Col5 : rb_(29).Top = Row1
        rb_(30).Left = Col5 : rb_(30).Top = Row2
        rb_(31).Left = Col5 : rb_(31).Top = Row3
        rb_(32).Left = Col5 : rb_(32).Top = Row4
        rb_(33).Left = Col5 : rb_(33).Top = Row5
        rb_(34).Left = Col7 : rb_(34).Top = Row1
        rb_(35).Left = Col7 : rb_(35).Top = Row2
        rb_(36).Left = Col1 : rb_(36).Top = Row13
        rb_(37).Left = Col6 : rb_(37).Top = Row4
        ' Type 37 is still created and positioned but never shown, so it cannot be picked.
        rb_(37).Visible = False
        rb_(38).Left = Col1 : rb_(38).Top = Row12
        rb_(39).Left = Col8 : rb_(39).Top = Row3
        rb_(40).Left = Col8 : rb_(40).Top = Row4
        rb_(41).Left = Col1 : rb_(41).Top = Row14
        rb_(42).Left = Col8 : rb_(42).Top = Row1
        rb_(43).Left = Col2 : rb_(43).Top = Row5
        rb_(44).Left = Col1 : rb_(44).Top = Row15
        rb_(45).Left = Col1 : rb_(45).Top = Row16
        rb_(46).Left = Col5 : rb_(46).Top = Row6
        rb_(47).Left = Col5 : rb_(47).Top = Row7
        rb_(48).Left = Col2 : rb_(48).Top = Row7
        rb_(49).Left = Col6 : rb_(49).Top = Row1
        rb_(50).Left = Col6 : rb_(50).Top = Row2
        rb_(51).Left = Col6 : rb_(51).Top = Row3
        rb_(52).Left = Col6 : rb_(52).Top = Row4
        rb_(53).Left = Col6 : rb_(53).Top = Row5
        rb_(54).Left = Col6 : rb_(54).Top = Row6
        rb_(55).Left = Col2 : rb_(55).Top = Row8
        rb_(56).Left = Col2 : rb_(56).Top = Row9
        rb_(57).Left = Col5 : rb_(57).Top = Row8
        rb_(58).Left = Col5 : rb_(58).Top = Row9
        rb_(59).Left = Col7 : rb_(59).Top = Row3
        rb_(60).Left = Col7 : rb_(60).Top = Row4
        rb_(61).Left = Col7 : rb_(61).Top = Row5
        rb_(62).Left = Col8 : rb_(62).Top = Row5
        rb_(63).Left = Col8 : rb_(63).Top = Row6
        rb_(64).Left = Col2 : rb_(64).Top = Row10
        rb_(65).Left = Col2 : rb_(65).Top = Row11
        rb_(66).Left = Col2 : rb_(66).Top = Row12
        rb_(67).Left = Col2 : rb_(67).Top = Row13
        rb_(68).Left = Col2 : rb_(68).Top = Row14
        rb_(69).Left = Col1 : rb_(69).Top = Row17
        rb_(70).Left = Col1 : rb_(70).Top = Row18
        rb_(71).Left = Col2 : rb_(71).Top = Row15
        rb_(72).Left = Col2 : rb_(72).Top = Row16
        rb_(73).Left = Col8 : rb_(73).Top = Row7
        rb_(74).Left = Col8 : rb_(74).Top = Row8
        rb_(75).Left = Col8 : rb_(75).Top = Row9
        rb_(76).Left = Col8 : rb_(76).Top = Row10

        rb_(77).Left = Col4 : rb_(77).Top = Row5
        rb_(78).Left = Col4 : rb_(78).Top = Row6
        rb_(79).Left = Col4 : rb_(79).Top = Row7
        rb_(80).Left = Col4 : rb_(80).Top = Row8
        rb_(81).Left = Col5 : rb_(81).Top = Row10

        rb_(82).Left = Col8 : rb_(82).Top = Row11
        rb_(83).Left = Col8 : rb_(83).Top = Row12
        rb_(84).Left = Col8 : rb_(84).Top = Row13
        rb_(85).Left = Col8 : rb_(85).Top = Row14


        rb_(86).Left = Col4 : rb_(86).Top = Row9

        rb_(87).Left = Col1 : rb_(87).Top = Row9

        OKButton.Left = Col7
        ' The buttons go 10 pixels below type 72, the lowest entry in column 2 at Row16, so they
        ' follow that button's auto-sized height and leave NOP at Row15 of column 8 free.
        OKButton.Top = rb_(72).Bottom + 10
        CloseButton.Left = OKButton.Right + 10
        CloseButton.Top = OKButton.Top

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' The choice stored by rb_checkedChanged is kept as it is.
        Close()
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        If SubIndex = 0 Then
            RegModul.BlockLista.BlockTypeSelected = -1
        Else
            ' Clears the choice before closing, so a cancelled dialog always leaves -1 whatever
            ' was checked.
            RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.BlockTypeSelected = -1
        End If
        Close()
    End Sub

    ''' <summary>
    ''' SubIndex is set here, before the form is shown, so Load and the handlers see the correct
    ''' target list.
    ''' </summary>
    Public Sub New(ByVal MySubIndex As Integer)

        ' This call is required by the Windows Form Designer. 
        InitializeComponent()
        ' Place your own initialization after InitializeComponent(). 
        SubIndex = MySubIndex
    End Sub
End Class
