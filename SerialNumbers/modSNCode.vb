''' <summary>
''' Keeps the program's registration and startup settings in one current-user registry key. Each
''' routine opens that key for writing, creates it if it is absent, reads or writes one value, then
''' closes it. VerifyKey checks the stored registration key, and GetTimer and SetTimer store the
''' splash wait as a three-character code. The splash form reads the wait with GetTimer and, when
''' its countdown ends, stores that wait plus one, so each unregistered start waits a second longer.
''' A registered start stores 2, which SetTimer's clamp raises to 10.
''' </summary>
Friend Module modSNCode

    Function GetRegKey() As String

        Dim regGlobal As Microsoft.Win32.RegistryKey
        Dim strRegKey As String
        strRegKey = "Software\\Galleria Computer Solutions\\Serial Numbers"
        regGlobal = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(strRegKey, True)

        If regGlobal Is Nothing Then
            regGlobal = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(strRegKey)
        End If

        If Not regGlobal Is Nothing Then
            ' A missing value reads as an empty string, and VerifyKey passes that string on
            ' unchanged.
            GetRegKey = CType(regGlobal.GetValue("Reg Key", ""), String)
            regGlobal.Close()

        End If

    End Function
    Sub SaveRegKey(ByVal RegKey As String)

        Dim regGlobal As Microsoft.Win32.RegistryKey
        Dim strRegKey As String
        strRegKey = "Software\\Galleria Computer Solutions\\Serial Numbers"
        regGlobal = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(strRegKey, True)

        If regGlobal Is Nothing Then
            regGlobal = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(strRegKey)
        End If

        Dim Index As Integer
        Index = 0
        If Not regGlobal Is Nothing Then
            regGlobal.SetValue("Reg Key", RegKey)
            regGlobal.Close()
        End If

    End Sub

    Function VerifyKey() As Boolean
        ' check the stored registration key
        Dim TigerCrypt As New Galleria.SymRegAppClt
        ' The result comes entirely from the verifier object, which is given the stored key and a
        ' fixed product code.
        Return TigerCrypt.VerifyKey(GetRegKey(), "RHY")

    End Function

    Function GetStartupOption() As Integer
        ' read the registry value of startup

        Dim reg As Microsoft.Win32.RegistryKey
        Dim strRegKey As String
        Dim StartupOption As Integer

        strRegKey = "Software\\Galleria Computer Solutions\\Serial Numbers"
        reg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(strRegKey, True)

        If reg Is Nothing Then
            reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(strRegKey)
        End If
        StartupOption = 0
        If Not reg Is Nothing Then

            ' This gives -1 when the key exists but has no startup value, and 0 only when the key
            ' could be neither opened nor created.
            StartupOption = CInt(reg.GetValue("Startup Data", -1))
            reg.Close()

        End If
        Return StartupOption
    End Function
    Sub saveStartupData(ByVal Key As Short)

        Dim reg As Microsoft.Win32.RegistryKey
        Dim strRegKey As String
        strRegKey = "Software\\Galleria Computer Solutions\\Serial Numbers"
        reg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(strRegKey, True)

        If reg Is Nothing Then
            reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(strRegKey)
        End If
        If Not reg Is Nothing Then

            ' The Short is written as a registry number, which GetStartupOption reads back through
            ' CInt.
            reg.SetValue("Startup Data", Key)

            reg.Close()

        End If

    End Sub

    ''' <summary>
    ''' Seconds is stored as three characters: a length marker, the tens digit looked up in
    ''' SecondsScramble, and the units digit looked up in T, each indexed by digit plus one. For
    ''' example, 25 gives "BMF" and 115 gives "YLF".
    ''' </summary>
    Sub SetTimer(ByVal Seconds As Short)

        Dim reg As Microsoft.Win32.RegistryKey
        Dim strRegKey As String
        Dim Index As Integer

        Dim Timer As String

        Dim TimeScramble As String
        Dim SecondsScramble As String
        Dim T As String

        ' each digit of the seconds turns into a character

        TimeScramble = "BY"

        SecondsScramble = "KLMNOPQRST"
        T = "ACBDEFGHIJ"

        ' the wait lies between ten seconds and two minutes
        If Seconds > 120 Then
            ' Clamping keeps every stored value at two or three digits, so the length marker and
            ' the two lookups below always cover it; 121 becomes 120 and is stored as "YMA".
            Seconds = 120
        End If
        If Seconds < 10 Then
            Seconds = 10
        End If
        ' A three-digit value can only be 100 to 120, so its hundreds digit is always 1, and only
        ' the tens and units are encoded.
        If Seconds < 100 Then
            ' "B" marks a two digit number
            Timer = "B" & Mid(SecondsScramble, Int(Mid(Seconds.ToString(), 1, 1)) + 1, 1) & Mid(T, Int(Mid(Seconds.ToString(), 2, 1)) + 1, 1)
        Else
            ' "Y" marks a three digit number
            Timer = "Y" & Mid(SecondsScramble, Int(Mid(Seconds.ToString(), 2, 1)) + 1, 1) & Mid(T, Int(Mid(Seconds.ToString(), 3, 1)) + 1, 1)
        End If

        strRegKey = "Software\\Galleria Computer Solutions\\Serial Numbers"
        reg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(strRegKey, True)

        If reg Is Nothing Then
            reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(strRegKey)
        End If

        Index = 0
        If Not reg Is Nothing Then
            reg.SetValue("Startup Data 2", Timer)
            reg.Close()
        End If


    End Sub

    Function GetTimer() As Short

        Dim reg As Microsoft.Win32.RegistryKey
        Dim Sec1, Sec2, Timer As String
        Dim Index As Integer
        Dim Second1, Second2, TimeScramble, SecondsScramble, T, S As String

        TimeScramble = "BY"
        SecondsScramble = "KLMNOPQRST"
        T = "ACBDEFGHIJ"
        S = "Software\\Galleria Computer Solutions\\Serial Numbers"
        reg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(S, True)

        If reg Is Nothing Then
            reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(S)
        End If

        Index = 0
        If Not reg Is Nothing Then
            ' The default "BLA" decodes to 10 below, so a first run with no stored value waits ten
            ' seconds.
            Timer = reg.GetValue("Startup Data 2", "BLA")
            reg.Close()

        End If

        ' decode the stored characters back into the seconds

        If Mid(Timer, 1, 1) = "B" Then
            Sec2 = "0"
        Else
            Sec2 = "1"
        End If
        ' InStr gives a one-based position, so subtracting one restores the digit; for "BNC", N is
        ' at 4 giving 3 and C is at 2 giving 1.
        Second1 = InStr(SecondsScramble, Mid(Timer, 2, 1), CompareMethod.Binary) - 1
        Second2 = InStr(T, Mid(Timer, 3, 1), CompareMethod.Binary) - 1
        ' Sec2 is "0" for two-digit values, so "BNC" builds "031", and CInt drops the leading zero
        ' to return 31.
        Sec1 = Sec2 & Second1 & Second2

        GetTimer = CInt(Sec1)

    End Function
End Module
