Imports System
Imports System.Windows.Forms
Imports System.IO.Ports
Imports System.Runtime.CompilerServices

Partial Public Class SelectComportFormulär
    ''' <summary>
    ''' Holds the Tag of the last clicked port button and stays -1 until a click; OK is disabled
    ''' until then, so OKButton_Click reads this only after a button has set it.
    ''' </summary>
    Dim SelectedIndex = -1
    Dim Counter = 0


    Private Sub SelectComportFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer, STARTPoint As Integer
        Dim VästraKantHöjd As Integer
        Dim TotalHöjd As Integer

        STARTPoint = 15
        VästraKantHöjd = 15
        Adda_Globals_Module.IOCommand.WaitingForManualComportSelection = True
        ' Enabled again only by the shared radio button handler, which also sets SelectedIndex.
        OKButton.Enabled = False

        If Adda_Globals_Module.IOCommand.NumberOfUSBPorts > 0 Then
            ' The upper bound is NumberOfUSBPorts, so the array has one spare slot past the last
            ' filled one, which stays Nothing and is never used.
            Dim KortComPortRadioButtonArray(Adda_Globals_Module.IOCommand.NumberOfUSBPorts) As RadioButton

            For i = 0 To Adda_Globals_Module.IOCommand.NumberOfUSBPorts - 1
                KortComPortRadioButtonArray(i) = New RadioButton()
                ' The list position stored here is what the click handler reads back as the chosen
                ' index.
                KortComPortRadioButtonArray(i).Tag = i
                KortComPortRadioButtonArray(i).Width = 200
                KortComPortRadioButtonArray(i).Text = RegModul.Arduino.MyPortsList(i)


                Controls.Add(KortComPortRadioButtonArray(i))
                ' All buttons sit directly in the form's Controls, so Windows Forms keeps only one
                ' of them checked, and every button shares one Click handler.
                AddHandler KortComPortRadioButtonArray(i).Click, AddressOf HandleKortComPortRadioButtonClickedRadioButton
            Next i

            KortComPortRadioButtonArray(0).Left = VästraKantHöjd
            KortComPortRadioButtonArray(0).Top = STARTPoint



            ' Each button is placed 5 pixels below the one above; with the default 24 pixel height
            ' the tops run 15, 44, 73.
            For i = 1 To Adda_Globals_Module.IOCommand.NumberOfUSBPorts - 1
                KortComPortRadioButtonArray(i).Left = VästraKantHöjd
                KortComPortRadioButtonArray(i).Top = KortComPortRadioButtonArray(i - 1).Bottom + 5
            Next

            ' After the loop, i is one past its end value, so i - 1 is the last button; with a
            ' single port the loop is skipped, i stays 1 and button 0 is used.
            OKButton.Top = KortComPortRadioButtonArray(i - 1).Bottom + 10
            AbortButton.Top = OKButton.Top
        End If


        ' With no ports the buttons keep their designer position, so OKButton.Bottom is 249 and
        ' the height is 294.
        TotalHöjd = (3 * STARTPoint) + OKButton.Bottom

        Me.Height = TotalHöjd
    End Sub

    Private Sub AbortButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbortButton.Click
        Me.Close()
        Me.Dispose()

        RegModul.Arduino.StartTimer.Enabled = True

        RegModul.BasicInfo.GångTid = 0

        ' Only Abort sets this index; the manual selection fields are left unchanged.
        ArduinoStartSequenceIndex = 8
    End Sub


    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' The label text came from MyPortsList, but the name is taken from SerialPortNames, so the
        ' same index must point to the same port in both lists.
        Adda_Globals_Module.IOCommand.ManualComportSelectedPortName = My.Computer.Ports.SerialPortNames(SelectedIndex)
        RegModul.Arduino.selPort = Adda_Globals_Module.IOCommand.ManualComportSelectedPortName

        RegModul.Arduino.IndexOfSelectedComport = SelectedIndex

        Adda_Globals_Module.IOCommand.ManualComportSelectionUsed = True

        Me.Close()
        Me.Dispose()

        RegModul.Arduino.StartTimer.Enabled = True

        RegModul.BasicInfo.GångTid = 0
    End Sub

    Public Sub HandleKortComPortRadioButtonClickedRadioButton(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim itemChecked As RadioButton


        itemChecked = CType(sender, RadioButton)


        OKButton.Enabled = True

        SelectedIndex = CInt(itemChecked.Tag)

    End Sub


End Class
