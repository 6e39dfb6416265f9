''' <summary>
''' I/O-setup, opened from Inställningar. The serial receivers of the Arduino and Propeller cards
''' write into it while it is visible: the received text (held while txtSerialTextPausFlag is set),
''' the character and value counts, the A/D value and binary input state per channel, the card's
''' execution time and whether it confirmed the configuration. The port list is filled by
''' ArduinoBGFormulär.ReadPortNames or PropellerBGSerialForm.DetectPort; the button sends the
''' setup to an Arduino card, or detects a Propeller and then connects it ("Anslut").
''' </summary>
Public Class IO_Form
    Public txtSerialTextPausFlag As Boolean = False
    Public ValueInTotalCount As Integer = 0
    ''' <summary>
    ''' Indexed by channel number 1 to 4, like the labels of ArduinoBGFormulär.
    ''' </summary>
    Public ADValueLabel() As Label
    Public BinInStatusLabel() As Label

    Public Sub New()
        InitializeComponent()
        ReDim ADValueLabel(5)
        ReDim BinInStatusLabel(5)
        For MyIndex As Integer = 1 To 4
            ADValueLabel(MyIndex) = CreateChannelRow(ADGroupBox, MyIndex)
            BinInStatusLabel(MyIndex) = CreateChannelRow(BinInGroupBox, MyIndex)
        Next
    End Sub

    ''' <summary>
    ''' Adds a channel number label and a value label showing "--" as row Channel of the box, and
    ''' returns the value label.
    ''' </summary>
    Private Function CreateChannelRow(ByVal Box As GroupBox, ByVal Channel As Integer) As Label
        Dim ChannelLabel As New Label()
        Dim ValueLabel As New Label()
        ChannelLabel.SetBounds(10, 20 + (Channel - 1) * 25, 25, 17)
        ChannelLabel.BorderStyle = BorderStyle.FixedSingle
        ChannelLabel.TextAlign = ContentAlignment.MiddleCenter
        ChannelLabel.Text = Str(Channel)
        ValueLabel.SetBounds(45, ChannelLabel.Top, 55, 17)
        ValueLabel.BorderStyle = BorderStyle.FixedSingle
        ValueLabel.TextAlign = ContentAlignment.MiddleCenter
        ValueLabel.Text = "--"
        Box.Controls.Add(ChannelLabel)
        Box.Controls.Add(ValueLabel)
        Return ValueLabel
    End Function

    Private Sub IO_Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ConfigOKLabel.Visible = Arduino IsNot Nothing AndAlso Arduino.ConfigurationRecieved
        ' Arduino cards list the ports read by ReadPortNames; the Propeller list is filled by DetectPort.
        If IOCommand.IO_Korttyp <> IOKorttyper.Propeller AndAlso Arduino IsNot Nothing Then
            Arduino.GetComPortDescriptions()
            Arduino.ArduinoBGForm.ReadPortNames()
        End If
    End Sub

    ''' <summary>
    ''' The chosen entry starts with the port name, followed by the card's description.
    ''' </summary>
    Private Sub cbxSerialPort_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxSerialPort.SelectionChangeCommitted
        Arduino.selPort = Split(Trim(cbxSerialPort.Text), " ")(0)
    End Sub

    Private Sub SendSetupButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendSetupButton.Click
        If IOCommand.IO_Korttyp = IOKorttyper.Propeller Then
            If IsNothing(PropBGSerialform) Then PropBGSerialform = New Regul5.SimpleSerial.PropellerBGSerialForm
            If Arduino.selPort = "" Then PropBGSerialform.DetectPort() Else PropBGSerialform.StartPropCommunication()
        Else
            ConfigOKLabel.Visible = False
            Arduino.SetupMode = True
            Arduino.ArduinoBGForm.OpenSerialPort()
            Arduino.SearchBlockListForUsedShannelsAndADFilter()
            Arduino.ArduinoBGForm.SendSetup()
        End If
    End Sub

    Private Sub PausButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PausButton.Click
        txtSerialTextPausFlag = Not txtSerialTextPausFlag
        If txtSerialTextPausFlag Then PausButton.Text = "Fortsätt" Else PausButton.Text = "Paus"
    End Sub

    Private Sub ClearButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        txtSerialText.Clear()
    End Sub

    ''' <summary>
    ''' Started by each received line; shows the count of values received and stops.
    ''' </summary>
    Private Sub TeckenCountTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TeckenCountTimer.Tick
        ValueInTotalCountLabel.Text = Str(ValueInTotalCount)
        TeckenCountTimer.Enabled = False
    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub
End Class
