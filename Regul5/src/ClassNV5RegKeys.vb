''' <summary>
''' Keeps a registration state in two subkeys under HKEY_CURRENT_USER, caching each registry value
''' in a field of the same number and keeping a writable handle to each key. VerifySequence drives
''' the normal start: it opens or creates both keys with defaults, reads the values back, generates
''' and stores an ID code when the stored one is empty, and reports success only when CheckCP finds
''' the acceptance values that SetIDCodeAcp writes. CalculateIDCode builds the ID code from the
''' customer id, month and day digits and milliseconds, then adds a check digit, a rotation and a
''' digit shift; RestoreIdCode, UnscrambleIncomingRegCode and RotateBackIdCode undo those steps.
''' DecreaseNoTriesCount counts down a stored try counter and deletes both keys when it runs out, so
''' the next start begins again from defaults.
''' </summary>
Public Class ClassNV5RegKeys

    ''' <summary>
    ''' Writable handle to the first subkey, assigned only by CreateOrOpenSubKey_1_and_Values; every
    ''' later SetValue and GetValue on this key goes through it, so that method has to run first.
    ''' </summary>
    Public NV5Key_1 As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' Updated as a side effect of each existence check, so it reflects the latest check rather
    ''' than the moment the handle was opened.
    ''' </summary>
    Public NV5Key_1_ExistsInRegistry As Boolean

    ''' <summary>
    ''' Two-digit prefix of the compressed time string; CalculateIDCode refuses to build a code
    ''' unless it is numeric, and CalculateControlNumber checks the same first two characters again.
    ''' </summary>
    Public KundId As String
    ''' <summary>
    ''' KundId followed by the month digits, the day digits and two millisecond digits, normally
    ''' eight digits; it is the plain form of the ID code before rotation and scrambling.
    ''' </summary>
    Public CompressedTimeString As String
    Public ControlNumber As String
    ''' <summary>
    ''' The check digit of the ID code, kept as a string; RotateIdCode uses it as the rotation
    ''' count, and ScrambleemSek and UnScrambleemSek use it as a digit offset.
    ''' </summary>
    Public Number9 As String
    Public IdCodeRotaded As String
    Public IdCodeScrambled As String
    ''' <summary>
    ''' Only the first character is used: the last decimal digit of its character code becomes the
    ''' single offset that ScrambleIdCode adds to every digit and UnscrambleIncomingRegCode
    ''' subtracts from it.
    ''' </summary>
    Public Const Password As String = "NOT_A_REAL_PASSWORD"
    ''' <summary>
    ''' Scrambled code with the check digit appended as its last character; this is the string
    ''' stored in value RC (Value_2) and the one RestoreIdCode takes apart.
    ''' </summary>
    Public IdCodeScrambledAndControlNumber As String
    Public Key1_ValuesAreRead As Boolean
    ''' <summary>
    ''' Starting number of tries, written as the default of value Tlft (Value_6) and counted down by
    ''' DecreaseNoTriesCount.
    ''' </summary>
    Public Const MTr As Integer = 3

    ''' <summary>
    ''' When True, several methods also show a message box about each step; the log entries do not
    ''' depend on it.
    ''' </summary>
    Public DebugFlag As Boolean
    Public SubKeyName_1 As String
    ''' <summary>
    ''' Each Value_n_Name is a value name under SubKeyName_1 and Value_n_Value is its cached copy:
    ''' RC (2) holds the ID code, EUC (3) receives the accepted code, UlC (4) becomes 1 on
    ''' acceptance and Tlft (6) is the remaining try count.
    ''' </summary>
    Public Value_1_Name As String
    Public Value_1_Value As String
    Public Value_2_Name As String
    Public Value_2_Value As String
    Public Value_3_Name As String
    Public Value_3_Value As String
    Public Value_4_Name As String
    Public Value_4_Value As Integer
    Public Value_5_Name As String
    Public Value_5_Value As Boolean
    Public Value_6_Name As String
    Public Value_6_Value As Integer

    ''' <summary>
    ''' Writable handle to the second subkey, whose single value KCR (KVal_1) is written as 0 by
    ''' default and as 2 by SetIDCodeAcp; CheckCP requires 2.
    ''' </summary>
    Public NPREG5Key_2 As Microsoft.Win32.RegistryKey
    Public NV5Key_2_ExistsInRegistry As Boolean
    Public Key2_ValuesAreRead As Boolean
    Public SubKeyName_2 As String
    Public KVal_1_Name As String
    Public KVal_1_Result As Integer
    ''' <summary>
    ''' Written with the invariant culture and a fixed pattern, so characters 6 to 7 are always the
    ''' month and 9 to 10 the day, whatever the regional settings.
    ''' </summary>
    Public DatumString As String

    ''' <summary>
    ''' Passed unchanged to every WriteToLogFile call in this class.
    ''' </summary>
    Public PadLengthLogFile As Integer

    ''' <summary>
    ''' NPC selects between two sets of subkey names, so the two variants keep separate registry
    ''' state and never read each other's values.
    ''' </summary>
    Public Sub New(ByVal NPC As Boolean)

        If NPC Then
            SubKeyName_1 = "NV5KNR01"
        Else
            SubKeyName_1 = "SV5KNR01"
        End If

        NV5Key_1_ExistsInRegistry = False
        KundId = "02"
        CompressedTimeString = ""
        ControlNumber = ""
        Number9 = ""
        IdCodeRotaded = ""
        IdCodeScrambledAndControlNumber = ""
        Key1_ValuesAreRead = False

        DebugFlag = False

        Value_1_Name = "UId"
        Value_1_Value = "01"
        Value_2_Name = "RC"
        ' An empty RC default is what makes VerifySequence generate and store a fresh ID code the
        ' first time the keys are created.
        Value_2_Value = ""
        Value_3_Name = "EUC"
        Value_3_Value = "-"
        Value_4_Name = "UlC"
        Value_4_Value = 0
        Value_5_Name = "RCisG"
        Value_5_Value = False
        Value_6_Name = "Tlft"
        ' The try counter starts at MTr; with MTr at 3, the third call to DecreaseNoTriesCount
        ' takes it to 0 and deletes both keys.
        Value_6_Value = MTr

        If NPC Then
            SubKeyName_2 = "NV5BU01"
        Else
            SubKeyName_2 = "SV5BU01"
        End If

        NV5Key_2_ExistsInRegistry = False
        Key2_ValuesAreRead = False
        KVal_1_Name = "KCR"
        KVal_1_Result = 0
        PadLengthLogFile = 17

    End Sub


    ''' <summary>
    ''' Probes the key by opening it for writing; the opened handle stays local and is not stored in
    ''' NV5Key_1, so callers that need the handle must open the key themselves.
    ''' </summary>
    Public Function CheckIfSubKey_1_KeyExists() As Boolean
        Dim NV5Key_1EXT As Microsoft.Win32.RegistryKey


        NV5Key_1EXT = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SubKeyName_1, True)

        If IsNothing(NV5Key_1EXT) Then
            NV5Key_1_ExistsInRegistry = False
            CheckIfSubKey_1_KeyExists = False
        Else
            NV5Key_1_ExistsInRegistry = True
            CheckIfSubKey_1_KeyExists = True
        End If

    End Function

    ''' <summary>
    ''' Same probe for the second subkey, which likewise leaves NPREG5Key_2 untouched.
    ''' </summary>
    Public Function CheckIfSubKey_2_KeyExists() As Boolean
        Dim NV5Key_2EXT As Microsoft.Win32.RegistryKey


        NV5Key_2EXT = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SubKeyName_2, True)

        If IsNothing(NV5Key_2EXT) Then
            NV5Key_2_ExistsInRegistry = False
            CheckIfSubKey_2_KeyExists = False
        Else
            NV5Key_2_ExistsInRegistry = True
            CheckIfSubKey_2_KeyExists = True
        End If

    End Function

    ''' <summary>
    ''' A missing key is created, filled with the cached default values and reopened for writing; an
    ''' existing key is only opened. If all six values are then present, the result becomes whatever
    ''' GetValuesFromRegistryKey_1 returns, so a fresh key normally ends with every value read and
    ''' Key1_ValuesAreRead True. If any value is absent, the result reflects only the key step, and
    ''' Key1_ValuesAreRead keeps its earlier value.
    ''' </summary>
    Public Function CreateOrOpenSubKey_1_and_Values() As Boolean
        Dim Cor_ok1 As Boolean

        Cor_ok1 = False

        If Not CheckIfSubKey_1_KeyExists() Then
            NV5Key_1 = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(SubKeyName_1)
            If IsNothing(NV5Key_1) Then
                RegModul.BasicMethod.WriteToLogFile("CorOK1 Denied", PadLengthLogFile)
            Else
                RegModul.BasicMethod.WriteToLogFile("CorOK1 True", PadLengthLogFile)
            End If
            ' Runs after CreateSubKey has set NV5Key_1, because the defaults are written through
            ' that handle; its own existence check then finds the new key.
            SetDefaultValuesInRegistrySubKey_1()
            If DebugFlag Then MessageBox.Show("Ny RegistryKey skapad. Med namn: " & SubKeyName_1, "Ny RegistryKey", MessageBoxButtons.OK)
            RegModul.BasicMethod.WriteToLogFile("CorOK1 True", PadLengthLogFile)

            If IsNothing(NV5Key_1) Then
                NV5Key_1_ExistsInRegistry = False
                Cor_ok1 = False
                RegModul.BasicMethod.WriteToLogFile("CorOK1 False", PadLengthLogFile)
            Else
                ' Replaces the handle returned by CreateSubKey with one opened for writing by
                ' name.
                NV5Key_1 = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SubKeyName_1, True)
                NV5Key_1_ExistsInRegistry = True
                If Not IsNothing(NV5Key_1) Then
                    Cor_ok1 = True
                End If
            End If
        Else
            NV5Key_1 = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SubKeyName_1, True)
            Cor_ok1 = True
            If Not IsNothing(NV5Key_1) Then
                RegModul.BasicMethod.WriteToLogFile("CorOK1 True", PadLengthLogFile)
            End If
        End If

        If CheckIfValuesExistsInRegistryKey_1() Then
            Cor_ok1 = GetValuesFromRegistryKey_1()
        End If

        CreateOrOpenSubKey_1_and_Values = Cor_ok1

    End Function

    ''' <summary>
    ''' Follows the same create, default, reopen and read sequence as
    ''' CreateOrOpenSubKey_1_and_Values for the single KCR value, which a new key receives as
    ''' KVal_1_Result, normally 0.
    ''' </summary>
    Public Function CreateOrOpenSubKey_2_and_Values() As Boolean
        Dim Cor_ok2 As Boolean

        Cor_ok2 = False

        If Not CheckIfSubKey_2_KeyExists() Then
            NPREG5Key_2 = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(SubKeyName_2)
            SetValuesInRegistrySubKey_2()
            If DebugFlag Then MessageBox.Show("Ny RegistryKey skapad. Med namn: " & SubKeyName_2, "Ny RegistryKey", MessageBoxButtons.OK)
            RegModul.BasicMethod.WriteToLogFile("CorOK2 True", PadLengthLogFile)

            If IsNothing(NPREG5Key_2) Then
                NV5Key_2_ExistsInRegistry = False
                Cor_ok2 = False
                RegModul.BasicMethod.WriteToLogFile("CorOK2 False", PadLengthLogFile)
            Else
                NPREG5Key_2 = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SubKeyName_2, True)
                NV5Key_2_ExistsInRegistry = True
                If Not IsNothing(NPREG5Key_2) Then
                    Cor_ok2 = True
                End If
            End If
        Else
            NPREG5Key_2 = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SubKeyName_2, True)
            Cor_ok2 = True

        End If

        If CheckIfValuesExistsInRegistryKey_2() Then
            Cor_ok2 = GetValuesFromRegistryKey_2()
        End If

        CreateOrOpenSubKey_2_and_Values = Cor_ok2

    End Function

    ''' <summary>
    ''' Overload that opens the second subkey read-only and, unlike the parameterless version,
    ''' leaves NV5Key_2_ExistsInRegistry unchanged.
    ''' </summary>
    Public Function CheckIfSubKey_2_KeyExists(ByVal Name As String) As Boolean
        Dim NV5Key_2EXT As Microsoft.Win32.RegistryKey

        NV5Key_2EXT = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SubKeyName_2, False)

        If IsNothing(NV5Key_2EXT) Then
            CheckIfSubKey_2_KeyExists = False
        Else
            CheckIfSubKey_2_KeyExists = True
        End If

    End Function

    ''' <summary>
    ''' CreateSubKey also opens the key when it already exists, so this returns True in both cases
    ''' and False only when no handle comes back.
    ''' </summary>
    Public Function CreateSubKey_2() As Boolean

        Dim OK_ind As Boolean

        OK_ind = False
        NPREG5Key_2 = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(SubKeyName_2)

        If IsNothing(NPREG5Key_2) Then
            OK_ind = False
        Else
            OK_ind = True
        End If

        CreateSubKey_2 = OK_ind


    End Function


    ''' <summary>
    ''' Success is judged by checking afterwards whether the key is gone, not by the delete call
    ''' itself, so a delete that throws and is caught returns False while the key remains.
    ''' DeleteSubKey with True throws for a missing key, which the existence test before it avoids.
    ''' </summary>
    Public Function DeleteSubKey_1()
        Dim Del_OK As Boolean

        Del_OK = False

        If CheckIfSubKey_1_KeyExists() Then
            RegModul.BasicMethod.WriteToLogFile("Dsk1 exists", PadLengthLogFile)
            Try
                Microsoft.Win32.Registry.CurrentUser.DeleteSubKey(SubKeyName_1, True)
            Catch ExceptEx As Exception
                If DebugFlag Then MessageBox.Show("Kan inte ta bort RegistryKey med namn: " & SubKeyName_1, "RegistryKey raderad", MessageBoxButtons.OK)
            End Try
            If DebugFlag Then MessageBox.Show("RegistryKey borttagen. Med namn: " & SubKeyName_1, "RegistryKey raderad", MessageBoxButtons.OK)
        End If

        If Not CheckIfSubKey_1_KeyExists() Then
            Del_OK = True
            RegModul.BasicMethod.WriteToLogFile("Dsk1 True", PadLengthLogFile)
        Else
            Del_OK = False
            RegModul.BasicMethod.WriteToLogFile("Dsk1 False", PadLengthLogFile)
        End If

        DeleteSubKey_1 = Del_OK

    End Function

    ''' <summary>
    ''' Same delete-then-recheck sequence for the second subkey.
    ''' </summary>
    Public Function DeleteSubKey_2()
        Dim Del_OK As Boolean

        Del_OK = False

        If CheckIfSubKey_2_KeyExists() Then
            RegModul.BasicMethod.WriteToLogFile("Dsk2 exists", PadLengthLogFile)
            Try
                Microsoft.Win32.Registry.CurrentUser.DeleteSubKey(SubKeyName_2, True)
            Catch ExceptEx As Exception
                If DebugFlag Then MessageBox.Show("Kan inte ta bort RegistryKey med namn: " & SubKeyName_2, "RegistryKey raderad", MessageBoxButtons.OK)
            End Try
            If DebugFlag Then MessageBox.Show("RegistryKey borttagen. Med namn: " & SubKeyName_2, "RegistryKey raderad", MessageBoxButtons.OK)
        End If

        If Not CheckIfSubKey_2_KeyExists() Then
            Del_OK = True
            RegModul.BasicMethod.WriteToLogFile("Dsk2 True", PadLengthLogFile)
        Else
            Del_OK = False
            RegModul.BasicMethod.WriteToLogFile("Dsk2 False", PadLengthLogFile)

        End If

        DeleteSubKey_2 = Del_OK

    End Function


    ''' <summary>
    ''' Writes the current cached fields rather than fixed constants, so on a fresh object it stores
    ''' the constructor defaults. RegistryKey.SetValue stores Integer values as DWORD and String
    ''' values as REG_SZ; a Boolean is stored as its text, which the CType in
    ''' GetValuesFromRegistryKey_1 converts back.
    ''' </summary>
    Public Sub SetDefaultValuesInRegistrySubKey_1()

        If CheckIfSubKey_1_KeyExists() Then
            NV5Key_1.SetValue(Value_1_Name, Value_1_Value)
            NV5Key_1.SetValue(Value_2_Name, Value_2_Value)
            NV5Key_1.SetValue(Value_3_Name, Value_3_Value)
            NV5Key_1.SetValue(Value_4_Name, Value_4_Value)
            NV5Key_1.SetValue(Value_5_Name, Value_5_Value)
            NV5Key_1.SetValue(Value_5_Name, Value_5_Value)
            NV5Key_1.SetValue(Value_6_Name, Value_6_Value)
        End If

        If DebugFlag Then MessageBox.Show("RegistryKey1 Default", "RegistryKey1", MessageBoxButtons.OK)

    End Sub

    ''' <summary>
    ''' Stores the cached KCR value, which is 0 unless SetIDCodeAcp or GetValuesFromRegistryKey_2
    ''' has changed it.
    ''' </summary>
    Public Sub SetValuesInRegistrySubKey_2()

        If CheckIfSubKey_2_KeyExists() Then
            NPREG5Key_2.SetValue(KVal_1_Name, KVal_1_Result)
        End If

    End Sub


    ''' <summary>
    ''' Each value is first probed by path with Registry.GetValue, which yields Nothing for a
    ''' missing value, and only then read through NV5Key_1, which must already be open. A missing
    ''' value turns the result to False, but the remaining values are still read, so the fields can
    ''' hold a mix of registry values and earlier values.
    ''' </summary>
    Public Function GetValuesFromRegistryKey_1() As Boolean

        Dim Get_Ok As Boolean

        Get_Ok = False

        If CheckIfSubKey_1_KeyExists() Then
            NV5Key_1_ExistsInRegistry = True
            Get_Ok = True
            If My.Computer.Registry.GetValue("HKEY_Current_User\" & SubKeyName_1, Value_1_Name, Nothing) Is Nothing Then
                Get_Ok = False
                RegModul.BasicMethod.WriteToLogFile("GVFK11: False", PadLengthLogFile)
            Else
                Value_1_Value = NV5Key_1.GetValue(Value_1_Name).ToString()
            End If
            If My.Computer.Registry.GetValue("HKEY_Current_User\" & SubKeyName_1, Value_2_Name, Nothing) Is Nothing Then
                Get_Ok = False
            Else
                Value_2_Value = NV5Key_1.GetValue(Value_2_Name).ToString()
                IdCodeScrambledAndControlNumber = Value_2_Value
                ' GetControlNumberFromIDCode first sets Number9 to the ninth character, and this
                ' assignment then replaces it with the last character; for a nine-character code
                ' both are the same.
                Number9 = GetControlNumberFromIDCode(IdCodeScrambledAndControlNumber)
            End If
            If My.Computer.Registry.GetValue("HKEY_Current_User\" & SubKeyName_1, Value_3_Name, Nothing) Is Nothing Then
                Get_Ok = False
            Else
                Value_3_Value = NV5Key_1.GetValue(Value_3_Name).ToString()
            End If
            If My.Computer.Registry.GetValue("HKEY_Current_User\" & SubKeyName_1, Value_4_Name, Nothing) Is Nothing Then
                Get_Ok = False
            Else
                ' Int followed by CInt accepts both a DWORD and a numeric string.
                Value_4_Value = CInt(Int(NV5Key_1.GetValue(Value_4_Name)))
            End If
            If My.Computer.Registry.GetValue("HKEY_Current_User\" & SubKeyName_1, Value_5_Name, Nothing) Is Nothing Then
                Get_Ok = False
            Else
                Value_5_Value = CType(NV5Key_1.GetValue(Value_5_Name), Boolean)
            End If
            If My.Computer.Registry.GetValue("HKEY_Current_User\" & SubKeyName_1, Value_6_Name, Nothing) Is Nothing Then
                Get_Ok = False
            Else
                Value_6_Value = CInt(Int(NV5Key_1.GetValue(Value_6_Name)))
            End If

            If Get_Ok Then
                Key1_ValuesAreRead = True
            Else
                Key1_ValuesAreRead = False
            End If

        Else
            NV5Key_1_ExistsInRegistry = False
        End If
        If Get_Ok Then
            Key1_ValuesAreRead = True
        End If

        GetValuesFromRegistryKey_1 = Get_Ok

    End Function

    ''' <summary>
    ''' Reads the single KCR value the same way, probing by path before reading through NPREG5Key_2.
    ''' </summary>
    Public Function GetValuesFromRegistryKey_2() As Boolean

        Dim Get_Ok As Boolean

        Get_Ok = True

        If CheckIfSubKey_2_KeyExists() Then
            NV5Key_2_ExistsInRegistry = True

            If My.Computer.Registry.GetValue("HKEY_Current_User\" & SubKeyName_2, KVal_1_Name, Nothing) Is Nothing Then
                Get_Ok = False
                RegModul.BasicMethod.WriteToLogFile("GVFK2: False", PadLengthLogFile)
            Else
                KVal_1_Result = CInt(Int(NPREG5Key_2.GetValue(KVal_1_Name)))
            End If

            If Get_Ok Then
                Key1_ValuesAreRead = True
            Else
                Key1_ValuesAreRead = False
            End If

        Else
            NV5Key_2_ExistsInRegistry = False
        End If

        If Get_Ok Then
            Key2_ValuesAreRead = True
        End If

        GetValuesFromRegistryKey_2 = Get_Ok

    End Function

    ''' <summary>
    ''' Only probes for the six values without reading them, logging a separate tag for each missing
    ''' one; CreateOrOpenSubKey_1_and_Values calls it to decide whether reading is attempted.
    ''' </summary>
    Public Function CheckIfValuesExistsInRegistryKey_1() As Boolean

        Dim Get_Ok As Boolean

        Get_Ok = False

        If CheckIfSubKey_1_KeyExists() Then
            NV5Key_1_ExistsInRegistry = True
            Get_Ok = True
            If My.Computer.Registry.GetValue("HKEY_Current_User\" & SubKeyName_1, Value_1_Name, Nothing) Is Nothing Then
                Get_Ok = False
                RegModul.BasicMethod.WriteToLogFile("CiFV11: False", PadLengthLogFile)
            End If
            If My.Computer.Registry.GetValue("HKEY_Current_User\" & SubKeyName_1, Value_2_Name, Nothing) Is Nothing Then
                Get_Ok = False
                RegModul.BasicMethod.WriteToLogFile("CiFV12: False", PadLengthLogFile)
            End If
            If My.Computer.Registry.GetValue("HKEY_Current_User\" & SubKeyName_1, Value_3_Name, Nothing) Is Nothing Then
                Get_Ok = False
                RegModul.BasicMethod.WriteToLogFile("CiFV13: False", PadLengthLogFile)
            End If
            If My.Computer.Registry.GetValue("HKEY_Current_User\" & SubKeyName_1, Value_4_Name, Nothing) Is Nothing Then
                Get_Ok = False
                RegModul.BasicMethod.WriteToLogFile("CiFV14: False", PadLengthLogFile)
            End If
            If My.Computer.Registry.GetValue("HKEY_Current_User\" & SubKeyName_1, Value_5_Name, Nothing) Is Nothing Then
                Get_Ok = False
                RegModul.BasicMethod.WriteToLogFile("CiFV15: False", PadLengthLogFile)
            End If
            If My.Computer.Registry.GetValue("HKEY_Current_User\" & SubKeyName_1, Value_6_Name, Nothing) Is Nothing Then
                Get_Ok = False
                RegModul.BasicMethod.WriteToLogFile("CiFV16: False", PadLengthLogFile)
            End If
        Else
            NV5Key_1_ExistsInRegistry = False
        End If

        CheckIfValuesExistsInRegistryKey_1 = Get_Ok

    End Function

    ''' <summary>
    ''' Probe-only counterpart for KCR, used in the same way by CreateOrOpenSubKey_2_and_Values.
    ''' </summary>
    Public Function CheckIfValuesExistsInRegistryKey_2() As Boolean

        Dim Get_Ok As Boolean

        Get_Ok = False

        If CheckIfSubKey_2_KeyExists() Then
            NV5Key_2_ExistsInRegistry = True
            Get_Ok = True

            If My.Computer.Registry.GetValue("HKEY_Current_User\" & SubKeyName_2, KVal_1_Name, Nothing) Is Nothing Then
                Get_Ok = False
                RegModul.BasicMethod.WriteToLogFile("CiFV2: False", PadLengthLogFile)
            End If
        Else
            NV5Key_2_ExistsInRegistry = False
        End If

        CheckIfValuesExistsInRegistryKey_2 = Get_Ok

    End Function

    ''' <summary>
    ''' Builds the ID code in fixed steps: the compressed string, its check digit, a right rotation
    ''' by the check digit, the digit shift, and finally the check digit appended. The compressed
    ''' string is normally eight digits, so the result is nine characters, the length RestoreIdCode
    ''' expects.
    ''' </summary>
    Public Sub CalculateIDCode()
        Dim NDa As Date

        NDa = Now()

        If IsNumeric(KundId) Then
            DatumString = NDa.ToString("yyyy:MM:dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
            Dim ControlNumberString As String
            Dim millis As String
            ' Str adds a leading space, Trim removes it, and Mid from position 2 drops the first
            ' digit: 347 gives 47, and 42 gives 2, which is padded to 02 below. A count of 0 to 9
            ' gives an empty string that the length-1 test does not pad, so the code comes out two
            ' characters shorter.
            millis = Mid(Trim(Str(Now.Millisecond)), 2)
            If Len(millis) = 1 Then millis = Trim("0" & millis)
            CompressedTimeString = KundId & Mid(DatumString, 6, 2) & Mid(DatumString, 9, 2) & millis
            If DebugFlag Then MessageBox.Show("CTS: " & CompressedTimeString, "CTS", MessageBoxButtons.OK)
            ControlNumberString = CalculateControlNumber(CompressedTimeString)
            IdCodeRotaded = RotateIdCode(CompressedTimeString, CInt(Int(ControlNumberString)))
            IdCodeScrambled = ScrambleIdCode(IdCodeRotaded)
            IdCodeScrambledAndControlNumber = IdCodeScrambled & Trim(ControlNumberString)
            ' Number9 keeps the check digit, so ScrambleemSek and UnScrambleemSek can use it at
            ' once without reading RC again.
            Number9 = ControlNumberString


            RegModul.BasicMethod.WriteToLogFile("CTS: " & IdCodeScrambledAndControlNumber, PadLengthLogFile)

        Else
            ' A non-numeric KundId leaves every code field unchanged and shows an error with the
            ' try count appended.
            MessageBox.Show("Uppstart misslyckad. Felkod 34" & CStr(Value_6_Value), "Uppstart", MessageBoxButtons.OK)
        End If

    End Sub

    ''' <summary>
    ''' Characters at odd positions are doubled, and a two-digit result contributes both of its
    ''' digits; characters at even positions count as they are. The check digit brings the sum up to
    ''' the next multiple of ten. For 02123456, the odd positions 0, 1, 3 and 5 give 0, 2, 6 and
    ''' 1+0, totalling 9; the even positions give 14; so the sum of 23 yields 30 - 23 = 7.
    ''' </summary>
    Public Function CalculateControlNumber(ByVal IdCode As String) As String
        Dim Loop1 As Integer
        Dim Tmp1 As Integer
        Dim Lngth As Integer
        Dim Loopsum As Integer = 0
        Dim InsideSum As Long
        Dim Tmp2 As Integer
        Dim OutString As String
        Dim Tmp1Ten As Integer
        Dim Tmp1One As Integer


        Lngth = Len(IdCode)

        If IsNumeric(Left(IdCode, 2)) Then
            For Loop1 = 1 To Lngth
                Tmp1 = CInt(Int(Mid(IdCode, Loop1, 1)))
                If (Loop1 And 1) = 1 Then
                    Tmp2 = Tmp1 * 2
                    If Tmp2 > 9 Then
                        Tmp1Ten = CInt(Int(Tmp2 / 10))
                        Tmp1One = Tmp2 - (Tmp1Ten * 10)
                        Loopsum += Tmp1Ten + Tmp1One
                    Else
                        Loopsum += Tmp2
                    End If
                Else
                    Loopsum += Tmp1
                End If
            Next Loop1

            Tmp2 = CInt(((Int(Loopsum / 10)) + 1) * 10)
            InsideSum = Tmp2 - Loopsum
            ' A sum that is already a multiple of ten would give 10 here; it is turned into 0, so
            ' the result is always one digit. For example, a sum of 30 gives 40 - 30 = 10, stored
            ' as 0.
            If InsideSum > 9 Then
                InsideSum = 0
            End If
            OutString = Trim(Str(InsideSum))
        Else
            MessageBox.Show("Uppstart misslyckad. Felkod 34" & CStr(Value_6_Value), "Uppstart", MessageBoxButtons.OK)
            OutString = ""
        End If

        CalculateControlNumber = OutString

    End Function

    ''' <summary>
    ''' Each pass moves the last character to the front, so Times passes rotate the string right by
    ''' Times places. Rotating 02123456 by 7 gives 21234560, and a Times of 0 leaves the string
    ''' unchanged.
    ''' </summary>
    Public Function RotateIdCode(ByVal IdCode As String, ByVal Times As Integer) As String
        Dim Tmp1 As String
        Dim Tmp2 As String
        Dim LoopNr As Integer
        Dim OutString As String
        Dim Lngth As Integer

        OutString = ""
        Lngth = Len(IdCode)
        For LoopNr = 1 To Times

            Tmp2 = Microsoft.VisualBasic.Right(IdCode, 1)
            Tmp1 = Microsoft.VisualBasic.Left(IdCode, Lngth - 1)
            IdCode = Tmp2 & Tmp1
        Next LoopNr
        RotateIdCode = IdCode

    End Function

    ''' <summary>
    ''' Adds the same single offset from Password to every digit and keeps only the units digit,
    ''' subtracting 10 from any sum above 9. Every character must be a digit.
    ''' </summary>
    Public Function ScrambleIdCode(ByVal IdCode As String) As String
        Dim Counter As Integer
        Dim Tmp3 As Integer
        Dim Tmp4 As Integer
        Dim PwChar As String
        Dim PwAsc As String
        Dim PwInt As Integer
        Dim OutString As String
        Dim Lngth As Integer

        OutString = ""
        Lngth = Len(IdCode)
        For Counter = 1 To Lngth
            PwChar = Mid(Password, 1, 1)
            PwAsc = Str(Asc(PwChar))
            PwInt = CInt(Int(Right(PwAsc, 1)))
            Tmp3 = CInt(Int(Mid(IdCode, Counter, 1)))
            Tmp4 = Tmp3 + PwInt
            If Tmp4 > 9 Then
                Tmp4 = Tmp4 - 10
            End If
            OutString = OutString & Trim(Str(Tmp4))

        Next Counter

        ScrambleIdCode = OutString
    End Function

    Public Function CheckMotKod(ByVal MotKod As String) As Boolean

        Dim OK_Ind As Boolean
        Dim Tmp1 As String

        OK_Ind = False

        MotKod = Trim(MotKod)

        Tmp1 = UnScrambleemSek(MotKod)

        CheckMotKod = OK_Ind

    End Function

    ''' <summary>
    ''' Uses And rather than AndAlso, so the second subkey is opened or created even when the first
    ''' step fails. The result is True only when CheckCP finds UlC at 1 and KCR at 2.
    ''' </summary>
    Public Function VerifySequence() As Boolean

        Dim IDCode_OK As Boolean
        Dim Tmp1 As String

        '  Öppna eller skapa Subkey 1, defaultvärden och läs in värdena
        '  Öppna eller skapa Subkey 2, defaultvärden och läs in värdena

        IDCode_OK = False

        If CreateOrOpenSubKey_1_and_Values() And CreateOrOpenSubKey_2_and_Values() Then

            If Key1_ValuesAreRead And Key2_ValuesAreRead Then

                ' An existing RC is kept, so the ID code stays the same across starts until the
                ' keys are deleted; only the empty RC of a freshly created key triggers a new
                ' code.
                If Value_2_Value = "" Then
                    CalculateIDCode()
                    Value_2_Value = IdCodeScrambledAndControlNumber
                    ' Written straight through NV5Key_1, which CreateOrOpenSubKey_1_and_Values has
                    ' opened for writing.
                    NV5Key_1.SetValue(Value_2_Name, Value_2_Value)
                    If DebugFlag Then MessageBox.Show("Ny IDkod skapad. Med värdet: " & IdCodeScrambledAndControlNumber, "IDkod", MessageBoxButtons.OK)
                    RegModul.BasicMethod.WriteToLogFile("VS ID " & Value_2_Value, PadLengthLogFile)
                End If

                If DebugFlag Then MessageBox.Show("Registreringsnycklar OK", "Registreringsnycklar", MessageBoxButtons.OK)

                If IdCodeScrambledAndControlNumber > "" Then  'Restore
                    Tmp1 = RestoreIdCode(IdCodeScrambledAndControlNumber)
                    If CheckCP() Then
                        IDCode_OK = True
                    End If
                End If

            End If


        End If

        VerifySequence = IDCode_OK

    End Function

    ''' <summary>
    ''' Undoes CalculateIDCode for a nine-character code: the last character is taken as the
    ''' rotation count, and the rest is unshifted digit by digit and then rotated left by that
    ''' count. An empty string or a single - restores nothing and only writes a log entry.
    ''' </summary>
    Public Function RestoreIdCode(ByVal MyIDcodeAndControlnumber) As String
        Dim RestroredCode As String
        Dim Number9 As String
        Dim LNgth As Integer
        Dim PartOfIDCodeAndCn As String

        RestroredCode = ""
        If (MyIDcodeAndControlnumber <> "-") And (MyIDcodeAndControlnumber > "") Then
            If Len(MyIDcodeAndControlnumber) > 0 Then
                If Len(MyIDcodeAndControlnumber) = 9 Then
                    Number9 = Trim(Microsoft.VisualBasic.Right(Trim(MyIDcodeAndControlnumber), 1))
                    ' The local Number9 hides the field, so the field is updated only here, for a
                    ' nine-character code.
                    Me.Number9 = Number9
                Else
                    Number9 = Trim(MyIDcodeAndControlnumber)
                End If
                Dim ScrambleAndRotatedIdcode As String
                LNgth = Len(MyIDcodeAndControlnumber)
                ' Drops the last character, the check digit, before the digits are unshifted.
                PartOfIDCodeAndCn = Microsoft.VisualBasic.Left(Trim(MyIDcodeAndControlnumber), LNgth - 1)
                ScrambleAndRotatedIdcode = UnscrambleIncomingRegCode(PartOfIDCodeAndCn)
                RestroredCode = RotateBackIdCode(ScrambleAndRotatedIdcode, CInt(Number9))
            Else
                MessageBox.Show("Restore misslyckad. Felkod 33" & CStr(Value_6_Value), "Restore", MessageBoxButtons.OK)
            End If

        Else  'Om Nyckeln saknas
            RegModul.BasicMethod.WriteToLogFile("Ridc Lzero", PadLengthLogFile)
        End If

        RestoreIdCode = RestroredCode

    End Function


    ''' <summary>
    ''' Subtracts the same single offset that ScrambleIdCode adds and adds 10 when the result is
    ''' negative, so each original digit is restored.
    ''' </summary>
    Public Function UnscrambleIncomingRegCode(ByVal ScrambledAndRotatedIdCode As String) As String
        Dim Counter As Integer
        Dim Tmp3 As Integer
        Dim Tmp4 As Integer
        Dim PwChar As String
        Dim PwAsc As String
        Dim PwInt As Integer
        Dim OutString As String
        Dim Lngth As Integer

        OutString = ""
        Lngth = Len(ScrambledAndRotatedIdCode)
        For Counter = 1 To Lngth
            PwChar = Mid(Password, 1, 1)
            PwAsc = Str(Asc(PwChar))
            PwInt = CInt(Int(Right(PwAsc, 1)))
            Tmp3 = CInt(Int(Mid(ScrambledAndRotatedIdCode, Counter, 1)))
            Tmp4 = Tmp3 - PwInt
            If Tmp4 < 0 Then
                Tmp4 = Tmp4 + 10
            End If
            OutString = OutString & Trim(Str(Tmp4))

        Next Counter

        UnscrambleIncomingRegCode = OutString
    End Function


    ''' <summary>
    ''' Each pass moves the first character to the end, so 21234560 rotated back 7 times gives
    ''' 02123456 again.
    ''' </summary>
    Public Function RotateBackIdCode(ByVal IdCode As String, ByVal Times As Integer) As String
        Dim Tmp1 As String
        Dim Tmp2 As String
        Dim LoopNr As Integer
        Dim OutString As String
        Dim Lngth As Integer

        OutString = ""
        Lngth = Len(IdCode)
        For LoopNr = 1 To Times

            Tmp1 = Microsoft.VisualBasic.Left(IdCode, 1)
            Tmp2 = Microsoft.VisualBasic.Right(IdCode, Lngth - 1)
            IdCode = Tmp2 & Tmp1
        Next LoopNr
        RotateBackIdCode = IdCode

    End Function

    ''' <summary>
    ''' Returns three characters starting at position 6; Mid returns fewer characters, or an empty
    ''' string, for a shorter code.
    ''' </summary>
    Public Function GetemSekFromIDCode(ByVal MyIdCode As String) As String
        Dim Tmp1 As String

        Tmp1 = ""
        Tmp1 = Mid(MyIdCode, 6, 3)
        GetemSekFromIDCode = Tmp1

    End Function

    ''' <summary>
    ''' The first two characters, which in the compressed string are KundId.
    ''' </summary>
    Public Function GetCustomerIdFroMIDCode(ByVal MyIdCode As String) As String
        Dim Tmp1 As String

        Tmp1 = ""
        Tmp1 = Left(MyIdCode, 2)
        GetCustomerIdFroMIDCode = Tmp1

    End Function


    ''' <summary>
    ''' Returns the last non-blank character as the check digit and also sets Number9 to the ninth
    ''' character; for a nine-character code the two are the same.
    ''' </summary>
    Public Function GetControlNumberFromIDCode(ByVal MyIDcodeAndControlNumber As String) As String
        Dim Tmp1 As String

        Tmp1 = ""
        Tmp1 = Trim(Microsoft.VisualBasic.Right(Trim(MyIDcodeAndControlNumber), 1))
        Number9 = Mid(MyIDcodeAndControlNumber, 9, 1)

        GetControlNumberFromIDCode = Tmp1

    End Function

    ''' <summary>
    ''' Decrements the cached Tlft count and writes it back through NV5Key_1 when the key exists.
    ''' Once the count drops below 1, both keys are deleted, so the next VerifySequence recreates
    ''' them with an empty RC and a fresh count of MTr, which yields a new ID code. The value
    ''' returned is the count after decrementing.
    ''' </summary>
    Public Function DecreaseNoTriesCount() As Integer

        Value_6_Value = Value_6_Value - 1

        If CheckIfSubKey_1_KeyExists() Then
            NV5Key_1.SetValue(Value_6_Name, Value_6_Value)
        End If
        RegModul.BasicMethod.WriteToLogFile("DecCnt " & Str(Value_6_Value), PadLengthLogFile)
        If DebugFlag Then MessageBox.Show("Antal försök kvar: " & CStr(Value_6_Value), "Antal försök", MessageBoxButtons.OK)

        If Value_6_Value < 1 Then
            If (DeleteSubKey_1() = True) And (DeleteSubKey_2() = True) Then
                MessageBox.Show("Registrering misslyckad. Starta om programmet för att skapa ny IDkod !", "Registrering misslyckad", MessageBoxButtons.OK)
                RegModul.BasicMethod.WriteToLogFile("DecCnt Del", PadLengthLogFile)
            Else
                MessageBox.Show("Registrering misslyckad. Felkod 21", "Registrering misslyckad", MessageBoxButtons.OK)
                RegModul.BasicMethod.WriteToLogFile("DecCnt 21", PadLengthLogFile)
            End If
        End If

        DecreaseNoTriesCount = Value_6_Value

    End Function

    ''' <summary>
    ''' Writes UlC 1 and KCR 2, then reads both back by path and through the handles; success
    ''' requires both values to be present and equal to what was written. Only then is the given
    ''' code stored in EUC and the success message shown, so a failed write leaves EUC unchanged.
    ''' </summary>
    Public Function SetIDCodeAcp(ByVal eMotkod As String) As Boolean

        Dim SubK2val As Integer
        Dim OKInd As Boolean
        Dim RetInd As Boolean

        OKInd = True
        RetInd = False

        Value_4_Value = 1
        KVal_1_Result = 2

        If CheckIfSubKey_1_KeyExists() Then
            NV5Key_1.SetValue(Value_4_Name, Value_4_Value)
        End If

        If CheckIfSubKey_2_KeyExists() Then
            NPREG5Key_2.SetValue(KVal_1_Name, KVal_1_Result)
        End If

        Dim SubK1val As Integer

        If My.Computer.Registry.GetValue("HKEY_Current_User\" & SubKeyName_1, Value_4_Name, Nothing) Is Nothing Then
            OKInd = False
            RegModul.BasicMethod.WriteToLogFile("SAcp v4 False", PadLengthLogFile)
        Else
            SubK1val = CInt(Int(NV5Key_1.GetValue(Value_4_Name)))
        End If

        If My.Computer.Registry.GetValue("HKEY_Current_User\" & SubKeyName_2, KVal_1_Name, Nothing) Is Nothing Then
            OKInd = False
            RegModul.BasicMethod.WriteToLogFile("SAcp k1 False", PadLengthLogFile)
        Else
            SubK2val = CInt(Int(NPREG5Key_2.GetValue(KVal_1_Name)))
        End If

        ' A missing value leaves its local at 0, which can never equal 1 or 2, so a missing value
        ' fails this comparison as well as the probes above.
        If (SubK1val <> Value_4_Value) Or (SubK2val <> KVal_1_Result) Then
            OKInd = False
        End If

        If DebugFlag And Not OKInd Then MessageBox.Show("Problem med registrering: Felkod 19", "Registrering misslyckades", MessageBoxButtons.OK)
        If Not OKInd Then RegModul.BasicMethod.WriteToLogFile("Problem med registrering: Felkod 19", PadLengthLogFile)

        If OKInd Then
            RegModul.BasicMethod.WriteToLogFile("SAcp k1 True", PadLengthLogFile)
            MessageBox.Show("Programmet är upplåst", "Motkod OK", MessageBoxButtons.OK)
            Value_3_Value = eMotkod
            NV5Key_1.SetValue(Value_3_Name, Value_3_Value)
        End If

        SetIDCodeAcp = OKInd

    End Function


    ''' <summary>
    ''' Returns True only when UlC is 1 and KCR is 2, the pair that SetIDCodeAcp writes; a missing
    ''' value or any other number gives False.
    ''' </summary>
    Public Function CheckCP() As Boolean

        Dim RetInd As Boolean

        RetInd = True

        If My.Computer.Registry.GetValue("HKEY_Current_User\" & SubKeyName_1, Value_4_Name, Nothing) Is Nothing Then
            RetInd = False
            RegModul.BasicMethod.WriteToLogFile("Ccp v4 False", PadLengthLogFile)
        Else
            If Int(NV5Key_1.GetValue(Value_4_Name)) <> 1 Then
                RetInd = False
            End If

        End If

        If My.Computer.Registry.GetValue("HKEY_Current_User\" & SubKeyName_2, KVal_1_Name, Nothing) Is Nothing Then
            RetInd = False
        Else
            If Int(NPREG5Key_2.GetValue(KVal_1_Name)) <> 2 Then
                RetInd = False
            End If
        End If

        CheckCP = RetInd

    End Function

    ''' <summary>
    ''' Uses only the first, second and last characters once spaces are removed: Number9 is added to
    ''' the first and last and subtracted from the second, each result kept to one digit. With
    ''' Number9 at 7, 123 becomes 8, 5 and 0, giving 850. An empty input or an empty Number9 gives
    ''' an empty string.
    ''' </summary>
    Public Function ScrambleemSek(ByVal emSek As String) As String
        Dim Tmp2 As Integer
        Dim Tmp4 As Integer
        Dim SingleDigit As Integer
        Dim OutString As String
        Dim CleanemSeknr As String
        Dim N9Trimmed As String

        OutString = ""
        CleanemSeknr = emSek.Replace(" ", "")

        If (emSek > "") And (Number9 > "") Then
            SingleDigit = (Int(Left(CleanemSeknr, 1)) + Number9)
            Tmp2 = (Int(Mid(CleanemSeknr, 2, 1)) - Number9)
            Tmp4 = (Int(Right(CleanemSeknr, 1)) + Number9)

            N9Trimmed = Number9
            If N9Trimmed = "" Then
                Return "N9error"
            End If

            If SingleDigit > 9 Then
                SingleDigit = SingleDigit - 10
            End If

            If Tmp2 < 0 Then
                Tmp2 = Tmp2 + 10
            End If
            If Tmp4 > 9 Then
                Tmp4 = Tmp4 - 10
            End If
            ' Str puts a leading space before each non-negative number, so the spaces are removed
            ' to leave three plain digits.
            OutString = (Str(SingleDigit) & Str(Tmp2) & Str(Tmp4)).Replace(" ", "") ' tar bort blanktecken
        End If

        ScrambleemSek = OutString

    End Function

    ''' <summary>
    ''' Reverses ScrambleemSek with the opposite signs, wrapping each result into 0 to 9; with
    ''' Number9 at 7, 850 gives 8 - 7 = 1, 5 + 7 = 12 kept as 2, and 0 - 7 kept as 3, returning 123.
    ''' </summary>
    Public Function UnScrambleemSek(ByVal emSek As String) As String
        Dim Tmp2 As Integer
        Dim Tmp4 As Integer
        Dim SingleDigit As Integer
        Dim OutString As String
        Dim CleanemSeknr As String
        Dim N9Trimmed As String

        OutString = ""

        If (emSek > "") And (Number9 > "") Then
            CleanemSeknr = emSek.Replace(" ", "")

            SingleDigit = (Int(Left(CleanemSeknr, 1)) - Number9)
            Tmp2 = (Int(Mid(CleanemSeknr, 2, 1)) + Number9)
            Tmp4 = (Int(Right(CleanemSeknr, 1)) - Number9)

            N9Trimmed = Number9
            If N9Trimmed = "" Then
                Return "N9error"
            End If


            If SingleDigit < 0 Then
                SingleDigit = SingleDigit + 10
            End If

            If Tmp2 > 9 Then
                Tmp2 = Tmp2 - 10
            End If


            If Tmp4 < 0 Then
                Tmp4 = Tmp4 + 10
            End If

            OutString = (Str(SingleDigit) & Str(Tmp2) & Str(Tmp4)).Replace(" ", "") ' tar bort blanktecken
        End If

        UnScrambleemSek = OutString

    End Function

End Class
