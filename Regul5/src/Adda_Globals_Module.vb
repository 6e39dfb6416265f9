''' <summary>
''' Holds the program-wide I/O state: the embedded warning and info forms, the sample-buffer object
''' ADDAObject, the shared IOCommand and the driver entry points, so any form can reach them without
''' passing references.
''' </summary>
Module Adda_Globals_Module

    ' Deklaration för I/O-kort 
    Public K8061PowerForm As K8061PowerFormulär
    ''' <summary>
    ''' Private because only DecodeProgressInfo creates and disposes this form, always together with
    ''' HuvudFormulär.K8061ConnectPanel.
    ''' </summary>
    Private K8061ConnectForm As IOConnectFormulär
    Public K8061InfoForm As IOKortInfoFormulär
    Public BGWorkerForm As K8061BGWorkerFormulär
    Public MyDebugForm As DebugForm
    Public MyLinForm As LinForm
    Public MyPrestandaForm As PrestandaFormulär
    Public MyRegSignalInfoForm As RegSignalInfoFormulär

    ' Deklaration för AD- och DA-stuktur
    Public ADDAObject As ClassADDAobjects
    ''' <summary>
    ''' Plain holder of public fields for A/D sampling and card status; the constructor sizes the
    ''' two channel arrays and sets every counter and flag to its start value.
    ''' </summary>
    Public Class ClassADDAobjects

        Public NumberOfADChannelsUsed As Integer ' Antal A/D-kanaler som läses av
        Public NumberOfSamplesToAvg As Integer
        Public BufferPointer As Integer         ' Pekare till ADBuffer:n
        Public ADBuffer1 As Integer()           ' Buffert för samplade A/D-värden
        Public ADUsedList As Integer()          ' Buffer för att indikera om kanalen är i drift

        ' Förberedning för IO-Kort
        Public IOCardStatus As Integer
        Public CardStatus As Integer
        Public CardAddress As Integer
        Public K8061_PowerGoodStatus As Boolean 'K8061 funktion
        Public K8061_ConnectedStatus As Boolean    'K8061 funktion
        Public Initiated As Boolean
        Public Initiate As Boolean
        Public InfoTid As Single 'Tid för information
        Public TickStart As Long
        Public TickDiff As Single
        Public TickRatio As Single
        Public SetPoint As Integer
        Public ADCounter As Long                       'Räknare för antal AD-sampling gjorda
        Public ADInterval As Integer                       'Sampling varje så här ms, default 100 ms
        Public BlockUpdRate As Integer
        Public CountTheory As Single
        Public SamplesPerSecond As Single           'Interrupt frekv
        Private Declare Function GetTickCount Lib "kernel32" Alias "GetTickCount" () As Int64
        Public Sub New(ByVal Size As Integer, ByVal NmbrOfSamples As Integer)

            'Buffert för A/D-värden
            ReDim ADBuffer1(Size)
            ' ReDim takes an upper bound, so both arrays get Size + 1 elements; for example, Size
            ' 8 gives indices 0 through 8.
            ReDim ADUsedList(Size)
            'Ställ in data här nedan
            NumberOfADChannelsUsed = 0
            NumberOfSamplesToAvg = NmbrOfSamples
            ' The buffer pointer starts at 1, so slot 0 of ADBuffer1 is not the first one
            ' addressed.
            BufferPointer = 1
            IOCardStatus = 0
            CardStatus = 0
            CardAddress = 0
            ' Both card flags start True, so the card counts as powered and connected until a
            ' check sets them otherwise.
            K8061_PowerGoodStatus = True
            K8061_ConnectedStatus = True
            Initiated = False
            Initiate = False
            ' The info dialogs in this module take IOCommand.Infotid and multiply it by 1000, so a
            ' value of 2.0 there becomes 2000.
            InfoTid = 2.0 'Tid för information
            TickStart = 0
            TickDiff = 0
            TickRatio = 0
            SetPoint = 0
            ADCounter = 0
            ADInterval = 100                               'Sampling varje så här ms, default 100 ms
            BlockUpdRate = 0
            SamplesPerSecond = 0   'Interrupt frekv

        End Sub
    End Class

    ' Externa Dll-rutiner för I/O-kortet

    Public Declare Sub ReadVersion Lib "k8061.dll" (ByVal CardAddress As Integer, ByRef Buffer As Integer)
    Public Declare Function OpenDevice Lib "k8061.dll" () As Integer
    Public Declare Sub CloseDevices Lib "k8061.dll" ()
    Public Declare Function PowerGood Lib "k8061.dll" (ByVal CardAddress As Integer) As Boolean
    Public Declare Function Connected Lib "k8061.dll" (ByVal CardAddress As Integer) As Boolean
    Public Declare Function ReadAnalogChannel Lib "k8061.dll" (ByVal CardAddress As Integer, ByVal Channel As Integer) As Integer
    ''' <summary>
    ''' Buffer is ByRef Integer, so the driver receives the address of a single Integer; passing an
    ''' array's first element hands it the start of that array's storage.
    ''' </summary>
    Public Declare Sub ReadAllAnalog Lib "k8061.dll" (ByVal CardAddress As Integer, ByRef Buffer As Integer)
    Public Declare Sub OutputAnalogChannel Lib "k8061.dll" (ByVal CardAddress As Integer, ByVal Channel As Integer, ByVal Data As Integer)
    Private Declare Sub OutputAllAnalog Lib "k8061.dll" (ByVal CardAddress As Integer, ByRef Buffer As Integer)
    Private Declare Sub ClearAnalogChannel Lib "k8061.dll" (ByVal CardAddress As Integer, ByVal Channel As Integer)
    Private Declare Sub SetAllAnalog Lib "k8061.dll" (ByVal CardAddress As Integer)
    Public Declare Sub ClearAllAnalog Lib "k8061.dll" (ByVal CardAddress As Integer)
    Private Declare Sub SetAnalogChannel Lib "k8061.dll" (ByVal CardAddress As Integer, ByVal Channel As Integer)
    Public Declare Sub OutputAllDigital Lib "k8061.dll" (ByVal CardAddress As Integer, ByVal Data As Integer)
    Private Declare Sub ClearDigitalChannel Lib "k8061.dll" (ByVal CardAddress As Integer, ByVal Channel As Integer)
    Public Declare Sub ClearAllDigital Lib "k8061.dll" (ByVal CardAddress As Integer)
    Private Declare Sub SetDigitalChannel Lib "k8061.dll" (ByVal CardAddress As Integer, ByVal Channel As Integer)
    Public Declare Sub SetAllDigital Lib "k8061.dll" (ByVal CardAddress As Integer)
    Private Declare Function ReadDigitalChannel Lib "k8061.dll" (ByVal CardAddress As Integer, ByVal Channel As Integer) As Boolean
    Public Declare Function ReadAllDigital Lib "k8061.dll" (ByVal CardAddress As Integer) As Integer

    ''' <summary>
    ''' Shared command and status object; DecodeProgressInfo and VisaK8061Initiering read
    ''' CardAddress, Connected, PowerGood and Infotid from it.
    ''' </summary>
    Public IOCommand As New ClassIOCommands(9)


    ''' <summary>
    ''' Compares the card address in IOCommand with the last one seen and reopens the info dialog if
    ''' it changed. If the card is disconnected it handles the connection warning; otherwise it
    ''' takes that warning down and handles the power warning. Each warning is a borderless form
    ''' inside a panel centred on the main window.
    ''' </summary>
    Public Sub DecodeProgressInfo()

        ' Kollar IO-Kortets status. Adressen läses från IOCommand, som uppdateras från annan process

        'Kontroll av kort-adress. Vid ändring omdirigeras till annat kort/adress
        If IOCommand.CardAddress <> HuvudFormulär.PrevIOCommand.CardAddress Then
            'Vid förändring av kortadressen, så anropas Initiering på nytt
            VisaK8061Initiering(IOCommand.CardAddress, True)
            ' Storing the new address means the initiation dialog appears once per address change,
            ' not on every call.
            HuvudFormulär.PrevIOCommand.CardAddress = IOCommand.CardAddress
        End If

        ' Lägg in sista koll av kontakt med kortet i PrevIOCommand
        HuvudFormulär.PrevIOCommand.CardAddress = IOCommand.CardAddress

        ' Filled only on the warning paths, so it stays unassigned when the card is connected and
        ' powered.
        Dim InfoString As String

        ' Kollar kontakten med I/O-kortet  1)Kabelfel 2)Ej startad 3)Strömbortfall
        If Not IOCommand.Connected Then
            ' Str puts a leading space before a non-negative number, so address 3 reads "Adress
            ' 3".
            InfoString = "Ingen kontakt med I/O-Kort K8061. Adress" & Str(IOCommand.CardAddress)

            ' TopLevel must be False before the form can be added as a child control of the panel.
            If K8061ConnectForm Is Nothing Then
                K8061ConnectForm = New IOConnectFormulär(InfoString, IOCommand.Infotid * 1000, "Problem med IO-Kort")
                K8061ConnectForm.TopLevel = False
            End If
            ' While the card stays disconnected, the first call builds and shows the panel; it
            ' stays up until a call finds the card connected again.
            If HuvudFormulär.K8061ConnectPanel Is Nothing Then
                HuvudFormulär.K8061ConnectPanel = New Panel
                HuvudFormulär.K8061ConnectPanel.Size = K8061ConnectForm.Size
                HuvudFormulär.Controls.Add(HuvudFormulär.K8061ConnectPanel)
                HuvudFormulär.K8061ConnectPanel.Controls.Add(K8061ConnectForm)
                K8061ConnectForm.Show()
                HuvudFormulär.K8061ConnectPanel.BringToFront()
                ' Centres the panel in the work area. For example, width 1920 and panel width 400
                ' give Left = 960 − 200 = 760.
                HuvudFormulär.K8061ConnectPanel.Left = BasicInfo.WorkArea.Width / 2 - HuvudFormulär.K8061ConnectPanel.Width / 2
                HuvudFormulär.K8061ConnectPanel.Top = BasicInfo.WorkArea.Height / 2 - HuvudFormulär.K8061ConnectPanel.Height / 2
            End If
        End If

        ' När vi har kontakt så kolla vidare om inget fel på ström eller kort
        If IOCommand.Connected Then
            ' Kontakt igen: ta bort varningen om ingen kontakt
            If Not K8061ConnectForm Is Nothing Then
                K8061ConnectForm.Dispose()
                K8061ConnectForm = Nothing
                HuvudFormulär.K8061ConnectPanel.Dispose()
                HuvudFormulär.K8061ConnectPanel = Nothing
            End If

            ' Kolla om matningsspänningen till kortet finns
            If Not IOCommand.PowerGood Then
                ' Kortet saknar matningsspänning
                InfoString = "I/O-Kort K8061 med adress" & Str(IOCommand.CardAddress) & " öppnat. Men kortet saknar matningsspänning"

                ' The power form is created once and kept until power returns, when the else
                ' branch disposes it.
                If K8061PowerForm Is Nothing Then
                    K8061PowerForm = New K8061PowerFormulär(InfoString, IOCommand.Infotid * 1000, "Problem med IO-Kort")
                    K8061PowerForm.TopLevel = False
                End If
                ' The panel is created only once, but unlike the connection warning it is shown,
                ' brought to front and re-centred on every call while power is missing.
                If HuvudFormulär.K8061PowerPanel Is Nothing Then
                    HuvudFormulär.K8061PowerPanel = New Panel
                    HuvudFormulär.K8061PowerPanel.Size = K8061PowerForm.Size
                    HuvudFormulär.Controls.Add(HuvudFormulär.K8061PowerPanel)
                    ' K8061PowerForm was just assigned above if it was Nothing, so this check
                    ' always passes here.
                    If Not K8061PowerForm Is Nothing Then
                        HuvudFormulär.K8061PowerPanel.Controls.Add(K8061PowerForm)
                    End If
                End If
                If Not K8061PowerForm Is Nothing Then
                    K8061PowerForm.Show()
                End If
                HuvudFormulär.K8061PowerPanel.BringToFront()
                HuvudFormulär.K8061PowerPanel.Left = BasicInfo.WorkArea.Width / 2 - HuvudFormulär.K8061PowerPanel.Width / 2
                HuvudFormulär.K8061PowerPanel.Top = BasicInfo.WorkArea.Height / 2 - HuvudFormulär.K8061PowerPanel.Height / 2
            Else
                ' Radera formulär om det tidigare är lagt till
                If Not K8061PowerForm Is Nothing Then
                    ' The form is disposed before its host panel, and both references are cleared
                    ' so the next power loss builds them fresh.
                    K8061PowerForm.Dispose()
                    K8061PowerForm = Nothing
                    HuvudFormulär.K8061PowerPanel.Dispose()
                    HuvudFormulär.K8061PowerPanel = Nothing
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a title and message from the code in Cardaddress: zero or higher means opened, −1
    ''' means already opened and −2 means not found. Any other negative value leaves both strings
    ''' empty. It then shows them in a modal info form.
    ''' </summary>
    Public Sub VisaK8061Initiering(Cardaddress As Integer, ByVal Dialog As Boolean)
        ' En infoblankett som visas vid Initiering av I/O-kortet K8061
        Dim InfoRubrik As String
        Dim InfoMeddelande As String

        InfoMeddelande = ""
        InfoRubrik = ""
        ' Visa Info nu att kortet är Initierat eller ej
        If Cardaddress >= 0 Then
            ' Kommando accepterat. Kort-info kan läsas
            InfoMeddelande = "I/O-Kort K8061 med adress" & Str(Cardaddress) & " öppnat."
            InfoRubrik = "IO-Kort"
        End If

        If Cardaddress = -1 Then
            ' Kort redan Initierat
            InfoMeddelande = "I/O-Kort K8061, adress " & Str(Cardaddress) & " redan Öppnat"
            InfoRubrik = "Problem med IO-Kort"
        End If

        If Cardaddress = -2 Then
            ' Kort-info kan ej läsas, troligen ej funnet
            InfoMeddelande = "Kan inte hitta I/O-Kort K8061 !"
            InfoRubrik = "Problem med IO-Kort"
        End If

        ' Öppna en form och visa informationen under infotiden
        K8061InfoForm = New IOKortInfoFormulär(InfoMeddelande, IOCommand.Infotid * 1000, InfoRubrik)
        ' ShowDialog blocks the caller, including DecodeProgressInfo after an address change,
        ' until this form closes.
        K8061InfoForm.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' explicitly.
        K8061InfoForm.Dispose()
    End Sub

End Module
