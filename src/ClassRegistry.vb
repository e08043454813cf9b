' Stores this program's registration, trial, path, state and window settings in the Windows
' registry, and moves them to and from module-level variables the rest of the program reads.
' Several getters open a key and copy values into globals such as RegUserName,
' RegSerialKey1–RegSerialKey9, sysFileName or StateValue. When a key is missing, OpenSubKey
' returns Nothing and the next call throws NullReferenceException, which they catch and answer by
' creating the key. The stored code passes through Encrypt and Decrypt, which exchange data
' through CryptFlag, CryptCode and OrgCode, so CryptFlag is set before each call. The trial expiry
' is written in two encodings and read back only when both copies agree.
Imports Microsoft.Win32
Imports System.Net

''' <summary>
''' Reads and writes this program's settings under HKCU and HKLM "Software\Pelvolor". Most members
''' swallow registry errors and fall back to a default value or leave the shared module-level
''' variables unchanged.
''' </summary>
Module ClassRegistry

    ''' <summary>
    ''' The per-user methods open this Master path under HKCU and the server methods open it under
    ''' HKLM. So the value names User, Group, Code and Key1–Key3 exist in both hives with separate
    ''' contents.
    ''' </summary>
    Private Const conRegKeyMaster As String = "Software\Pelvolor\BitMailPRO9\Master"
    Private Const conRegKeyFilePath As String = "Software\Pelvolor\BitMailPRO9\FilePath"
    Private Const conRegKeyConnect As String = "Software\Pelvolor\BitMailPRO9\Connect"
    Private Const conRegKeySetting As String = "Software\Pelvolor\BitMailPRO9\Setting"
    Private Const conRegKeyBMP As String = "Software\Pelvolor\BitMailPRO9"
    Private Const conRegKeyCommon As String = "Software\Pelvolor\Common"
    Private Const conRegKeySerial As String = "Software\Pelvolor\Common\Serial"
    Private Const conBaseKeyName As String = "Software\Pelvolor\BitMailPRO9"

    ''' <summary>
    ''' Writes user and group as plain strings and the code in encrypted form. CreateSubKey opens
    ''' the key for writing, or creates it. Every failure is swallowed, so the caller cannot tell
    ''' whether anything was saved.
    ''' </summary>
    Public Sub setMasterValue(ByRef InputUser As String, ByRef InputGroupName As String, ByRef InputCode As String)

        Dim regKey As String = conRegKeyMaster

        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            baseK.SetValue("User", InputUser)
            baseK.SetValue("Group", InputGroupName)

            ' Encrypt reads CryptFlag, so the flag is set first. The value written below is
            ' whatever CryptCode holds once Encrypt returns.
            CryptFlag = "Code"
            Call Encrypt(InputCode)
            baseK.SetValue("Code", CryptCode)

            baseK.Close()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Loads the per-user registration into RegUserName, RegGroupName and RegCodeNumber. If the key
    ''' is absent, the first GetValue throws and the catch creates the key. Decryption still runs
    ''' afterwards, on whatever CryptCode already held.
    ''' </summary>
    Public Sub getMasterValue()

        Dim regKey As String = conRegKeyMaster

        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.OpenSubKey(regKey)

            RegUserName = baseK.GetValue("User")
            RegGroupName = baseK.GetValue("Group")
            CryptCode = baseK.GetValue("Code")

            baseK.Close()
        Catch ex As NullReferenceException
            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
        End Try

        CryptFlag = "Code"

        ' The result is read from OrgCode right after Decrypt, so nothing may change OrgCode
        ' between these two lines.
        Call Decrypt(CryptCode)
        RegCodeNumber = OrgCode

    End Sub

    ''' <summary>
    ''' wType picks the slot: 1 writes Key1–Key3, 2 writes Key4–Key6 and 3 writes Key7–Key9. Any
    ''' other value still creates the key but writes nothing.
    ''' </summary>
    Public Sub setSerialValue(ByRef SerialKey1 As String, ByRef SerialKey2 As String, ByRef SerialKey3 As String, ByVal wType As Short)

        Dim regKey As String = conRegKeyMaster

        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)

            If wType = 1 Then

                baseK.SetValue("Key1", SerialKey1)
                baseK.SetValue("Key2", SerialKey2)
                baseK.SetValue("Key3", SerialKey3)

            ElseIf wType = 2 Then

                baseK.SetValue("Key4", SerialKey1)
                baseK.SetValue("Key5", SerialKey2)
                baseK.SetValue("Key6", SerialKey3)

            ElseIf wType = 3 Then

                baseK.SetValue("Key7", SerialKey1)
                baseK.SetValue("Key8", SerialKey2)
                baseK.SetValue("Key9", SerialKey3)

            End If

            baseK.Close()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Writing under HKLM needs administrator rights. Any exception, including one from Encrypt,
    ''' ends in the warning box asking the user to run as administrator, so it never reaches the
    ''' caller.
    ''' </summary>
    Public Sub setSerialServerValue(ByRef strUser As String, ByRef strGroup As String, ByRef strCode As String, ByRef SerialKey1 As String, ByRef SerialKey2 As String, ByRef SerialKey3 As String)
        Dim regKey As String = conRegKeyMaster
        Try
            Dim baseK As RegistryKey = Registry.LocalMachine.CreateSubKey(regKey)
            baseK.SetValue("User", strUser)
            baseK.SetValue("Group", strGroup)

            CryptFlag = "Code"
            Call Encrypt(strCode)
            baseK.SetValue("Code", CryptCode)

            baseK.SetValue("Key1", SerialKey1)
            baseK.SetValue("Key2", SerialKey2)
            baseK.SetValue("Key3", SerialKey3)

            baseK.Close()
        Catch ex As Exception
            MessageBox.Show("サーバーライセンス登録は、BitMailPROを管理者として実行してください。", _AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Copies HKLM Key1–Key3 into RegSerialKey4–RegSerialKey6. getSerialValue(2) fills the same
    ''' globals from HKCU Key4–Key6, so whichever runs last wins. Only a missing key is caught; a
    ''' non-string value makes DirectCast throw to the caller.
    ''' </summary>
    Public Sub getSerialServerValue()

        Dim regKey As String = conRegKeyMaster

        Try
            Dim baseK As RegistryKey = Registry.LocalMachine.OpenSubKey(regKey)

            RegSerialKey4 = DirectCast(baseK.GetValue("Key1"), String)
            RegSerialKey5 = DirectCast(baseK.GetValue("Key2"), String)
            RegSerialKey6 = DirectCast(baseK.GetValue("Key3"), String)

            baseK.Close()
        Catch ex As NullReferenceException
        End Try

    End Sub
    ''' <summary>
    ''' HKLM counterpart of getMasterValue, using the same decrypt sequence. Creating the key in the
    ''' catch can itself fail without administrator rights, and that exception escapes.
    ''' </summary>
    Public Sub getSerialServerValue2()

        Dim regKey As String = conRegKeyMaster

        Try
            Dim baseK As RegistryKey = Registry.LocalMachine.OpenSubKey(regKey)

            RegUserName = DirectCast(baseK.GetValue("User"), String)
            RegGroupName = DirectCast(baseK.GetValue("Group"), String)
            CryptCode = baseK.GetValue("Code")

            baseK.Close()
        Catch ex As NullReferenceException
            Dim baseK As RegistryKey = Registry.LocalMachine.CreateSubKey(regKey)
        End Try

        CryptFlag = "Code"

        Call Decrypt(CryptCode)

        RegCodeNumber = OrgCode

    End Sub

    ''' <summary>
    ''' Fills one group of three serial globals from HKCU. Groups 2 and 3 are skipped when their
    ''' first value is absent, which leaves their globals unchanged.
    ''' </summary>
    Public Sub getSerialValue(ByVal wType As Short)

        Dim regKey As String = conRegKeyMaster

        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.OpenSubKey(regKey)

            If wType = 1 Then

                RegSerialKey1 = DirectCast(baseK.GetValue("Key1"), String)
                RegSerialKey2 = DirectCast(baseK.GetValue("Key2"), String)
                RegSerialKey3 = DirectCast(baseK.GetValue("Key3"), String)

            ElseIf wType = 2 And baseK.GetValue("Key4") <> Nothing Then

                RegSerialKey4 = DirectCast(baseK.GetValue("Key4"), String)
                RegSerialKey5 = DirectCast(baseK.GetValue("Key5"), String)
                RegSerialKey6 = DirectCast(baseK.GetValue("Key6"), String)

            ElseIf wType = 3 And baseK.GetValue("Key7") <> Nothing Then

                RegSerialKey7 = DirectCast(baseK.GetValue("Key7"), String)
                RegSerialKey8 = DirectCast(baseK.GetValue("Key8"), String)
                RegSerialKey9 = DirectCast(baseK.GetValue("Key9"), String)

            End If

            baseK.Close()
        Catch ex As NullReferenceException
            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes every value the HKCU Master key can hold. DeleteValue throws when a name is missing,
    ''' so deletion stops at the first absent name and the later values stay. A missing key ends in
    ''' the same catch.
    ''' </summary>
    Public Sub delMasterValue()

        Dim baseK As RegistryKey = Registry.CurrentUser

        Try
            baseK = baseK.OpenSubKey(conRegKeyMaster, True)

            baseK.DeleteValue("User")
            baseK.DeleteValue("Group")
            baseK.DeleteValue("Code")
            baseK.DeleteValue("Key1")
            baseK.DeleteValue("Key2")
            baseK.DeleteValue("Key3")
            baseK.DeleteValue("Key4")
            baseK.DeleteValue("Key5")
            baseK.DeleteValue("Key6")
            baseK.DeleteValue("Key7")
            baseK.DeleteValue("Key8")
            baseK.DeleteValue("Key9")

        Catch ex As Exception
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Deletes Key1–Key3 with no Try, so a missing Master key or a missing value raises an
    ''' exception in the caller.
    ''' </summary>
    Public Sub delSerialValue()

        Dim baseK As RegistryKey = Registry.CurrentUser

        baseK = baseK.OpenSubKey(conRegKeyMaster, True)

        baseK.DeleteValue("Key1")
        baseK.DeleteValue("Key2")
        baseK.DeleteValue("Key3")

    End Sub

    ''' <summary>
    ''' Records the executable path and the data file path. Both are built from the directory the
    ''' application runs from.
    ''' </summary>
    Public Sub setFilePathValue()

        Dim regKey As String = conRegKeyFilePath
        Dim baseK As RegistryKey = Registry.CurrentUser

        Dim strFileName As String = My.Application.Info.DirectoryPath & "\BitMailPRO9.exe"
        Dim strPath As String = My.Application.Info.DirectoryPath & "\" & "sysPRO.nbs"

        Try
            baseK = Registry.CurrentUser.CreateSubKey(regKey)

            baseK.SetValue("Program", strFileName)
            baseK.SetValue("System", strPath)

            baseK.Close()

        Catch ex As Exception

            Return

        End Try
    End Sub

    ''' <summary>
    ''' Reads the System path into sysFileName with whitespace trimmed. A missing key and a missing
    ''' value both end in NullReferenceException (Trim on Nothing). The key is then created and
    ''' sysFileName keeps its earlier value.
    ''' </summary>
    Public Sub getFilePathValue()

        Dim regKey As String = conRegKeyFilePath

        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.OpenSubKey(regKey)

            sysFileName = CType(baseK.GetValue("System"), String).Trim

            baseK.Close()

        Catch ex As NullReferenceException
            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            baseK.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Writes a fixed version string, whereas setVersionValue derives the string from the assembly.
    ''' </summary>
    Public Sub setVersionValue8()

        Dim regKey As String = conRegKeySetting

        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            baseK.SetValue("Version", "8.3.2")

            baseK.Close()

        Catch ex As Exception

        End Try

    End Sub

    Public Sub setVersionValue()
        Dim regKey As String = conRegKeySetting
        ' Joins major, minor and build with dots and leaves out the revision. The string is also
        ' kept in RegVersion.
        RegVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            baseK.SetValue("Version", RegVersion)
            baseK.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stores both log settings as strings; getLogSave1 and getLogSave2 parse them back to Short.
    ''' </summary>
    Public Sub setLogSave(ByVal d1 As String, d2 As String)

        Dim regKey As String = conRegKeySetting

        Try
            Dim baseK1 As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            Dim baseK2 As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            baseK1.SetValue("LogSave1", d1)
            baseK2.SetValue("LogSave2", d2)
            baseK1.Close()
            baseK2.Close()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Stores State as the number 1; setPrimaryStateValue stores 0.
    ''' </summary>
    Public Sub setStateValue()
        Dim regKey As String = conRegKeySetting
        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            baseK.SetValue("State", 1)
            baseK.Close()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub setPrimaryStateValue()
        Dim regKey As String = conRegKeySetting
        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            baseK.SetValue("State", 0)
            baseK.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns State and also stores it in StateValue. CreateSubKey guarantees the key exists, so
    ''' -1 comes only from a missing or non-numeric value, where Short.Parse throws. getStateValue
    ''' behaves the same way.
    ''' </summary>
    Public Function chkStateValue() As Short

        Dim regKey As String = conRegKeySetting

        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            StateValue = Short.Parse(baseK.GetValue("State"))
            baseK.Close()
            chkStateValue = StateValue

        Catch ex As Exception
            chkStateValue = -1

        End Try

    End Function

    ''' <summary>
    ''' Starts a 30-day trial once. The expiry goes under Common as the hex form of its yyyyMMdd
    ''' number, and under the program key as binary text of year, month and day in three values.
    ''' Returns 0 after writing, or -1 if a trial value already exists or anything fails.
    ''' </summary>
    Public Function setTrialLimitValue() As Short

        Dim regKey As String = conRegKeyCommon
        Dim regKey2 As String = conRegKeyBMP

        Try
            Dim dtToday As DateTime = DateTime.Now
            Dim dtLimit As DateTime = dtToday.AddDays(30)

            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            ' Convert.ToInt32 on a null string returns 0, so an absent value passes this check.
            ' Any positive value means a trial was already started, and nothing is overwritten.
            If Convert.ToInt32(CType(baseK.GetValue("3378"), String), 16) > 0 Then
                Return -1
            End If

            ' A yyyyMMdd number fits well inside Int32, so parsing it and converting it to base 16
            ' cannot overflow.
            Dim strHex As String = Convert.ToString(Integer.Parse(dtLimit.ToString("yyyyMMdd")), 16)
            baseK.SetValue("3378", strHex)
            baseK.Close()

            Dim baseK2 As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey2)
            ' Each part becomes binary text; for example, month 12 is stored as "1100" and day 5
            ' as "101".
            baseK2.SetValue("100", Convert.ToString(Integer.Parse(dtLimit.ToString("yyyy")), 2))
            baseK2.SetValue("010", Convert.ToString(Integer.Parse(dtLimit.ToString("MM")), 2))
            baseK2.SetValue("001", Convert.ToString(Integer.Parse(dtLimit.ToString("dd")), 2))
            baseK2.Close()

            Return 0

        Catch ex As Exception

            Return -1

        End Try

    End Function

    ''' <summary>
    ''' Writes yesterday's date in the same two encodings setTrialLimitValue uses. The first pair is
    ''' value 3378 plus the key in the first regKey2; the second is value 3376 plus a second key.
    ''' Each pair has its own Try, so a failure in the first still lets the second run.
    ''' </summary>
    Public Sub setTrialLimitYesterday()

        Dim regKey As String = conRegKeyCommon

        Dim dtToday As DateTime = DateTime.Now
        Dim dtLimit As DateTime = dtToday.AddDays(-1)

        Try
            Dim regKey2 As String = "Software\Pelvolor\BitMailPRO7"

            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            Dim strHex As String = Convert.ToString(Integer.Parse(dtLimit.ToString("yyyyMMdd")), 16)
            baseK.SetValue("3378", strHex)
            baseK.Close()

            Dim baseK2 As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey2)
            baseK2.SetValue("100", Convert.ToString(Integer.Parse(dtLimit.ToString("yyyy")), 2))
            baseK2.SetValue("010", Convert.ToString(Integer.Parse(dtLimit.ToString("MM")), 2))
            baseK2.SetValue("001", Convert.ToString(Integer.Parse(dtLimit.ToString("dd")), 2))
            baseK2.Close()

        Catch ex As Exception

        End Try

        Try
            Dim regKey2 As String = "Software\Pelvolor\BitMailPRO6"

            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            Dim strHex As String = Convert.ToString(Integer.Parse(dtLimit.ToString("yyyyMMdd")), 16)
            baseK.SetValue("3376", strHex)
            baseK.Close()

            Dim baseK2 As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey2)
            baseK2.SetValue("100", Convert.ToString(Integer.Parse(dtLimit.ToString("yyyy")), 2))
            baseK2.SetValue("010", Convert.ToString(Integer.Parse(dtLimit.ToString("MM")), 2))
            baseK2.SetValue("001", Convert.ToString(Integer.Parse(dtLimit.ToString("dd")), 2))
            baseK2.Close()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns the stored version string. If the key does not exist, it creates it and returns an
    ''' empty string; an existing key without the value gives Nothing.
    ''' </summary>
    Public Function getVersionValue() As String

        Dim regKey As String = conRegKeySetting

        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.OpenSubKey(regKey)
            getVersionValue = baseK.GetValue("Version")
            baseK.Close()

        Catch ex As NullReferenceException
            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            baseK.Close()
            getVersionValue = ""

        End Try

    End Function

    Public Function getStateValue() As Short

        Dim regKey As String = conRegKeySetting

        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            StateValue = Short.Parse(baseK.GetValue("State"))
            baseK.Close()
            getStateValue = StateValue

        Catch ex As Exception
            getStateValue = -1

        End Try
    End Function

    ''' <summary>
    ''' Returns -1 when LogSave1 is missing or is not a valid Short.
    ''' </summary>
    Public Function getLogSave1() As Short

        Dim regKey As String = conRegKeySetting

        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            getLogSave1 = Short.Parse(baseK.GetValue("LogSave1"))
            baseK.Close()

        Catch ex As Exception
            getLogSave1 = -1

        End Try
    End Function

    ''' <summary>
    ''' Same as getLogSave1, for LogSave2.
    ''' </summary>
    Public Function getLogSave2() As Short

        Dim regKey As String = conRegKeySetting

        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            getLogSave2 = Short.Parse(baseK.GetValue("LogSave2"))
            baseK.Close()

        Catch ex As Exception
            getLogSave2 = -1

        End Try
    End Function

    ''' <summary>
    ''' Returns 1 when the trial value parses as a positive hex number, otherwise 0. A missing key
    ''' or a bad value also gives 0. The integer is held in a String and compared numerically
    ''' through implicit conversion.
    ''' </summary>
    Public Function get3378Value() As Short

        Dim regKey As String = conRegKeyCommon

        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.OpenSubKey(regKey)
            Dim strHex As String = Convert.ToInt32(CType(baseK.GetValue("3378"), String), 16)

            If strHex > 0 Then
                Return 1
            Else
                Return 0
            End If
        Catch ex As Exception

            Return 0

        End Try

    End Function

    ''' <summary>
    ''' Returns the trial expiry only when both stored encodings agree, and the sentinel date
    ''' literal when they differ or no expiry is stored.
    ''' </summary>
    Public Function getTrialLimitValue() As DateTime
        Dim regKey As String = conRegKeyCommon
        Dim regKey2 As String = conRegKeyBMP
        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.OpenSubKey(regKey)
            ' Converting the hex back gives the original yyyyMMdd number as decimal text. So the
            ' substrings starting at 0, 4 and 6 give year, month and day.
            Dim strHex As String = Convert.ToInt32(CType(baseK.GetValue("3378"), String), 16)
            baseK.Close()

            If strHex = 0 Then
                Return "1900/01/01"
            Else

                Dim dtLimit As New DateTime(CInt(strHex.Substring(0, 4)), CInt(strHex.Substring(4, 2)), CInt(strHex.Substring(6, 2)))

                Dim baseK2 As RegistryKey = Registry.CurrentUser.OpenSubKey(regKey2)
                ' Each binary part is parsed back to its number; for example, "1100" becomes 12.
                Dim strYear As String = Convert.ToInt32(CType(baseK2.GetValue("100"), String), 2).ToString
                Dim strMonth As String = Convert.ToInt32(CType(baseK2.GetValue("010"), String), 2).ToString
                Dim strDay As String = Convert.ToInt32(CType(baseK2.GetValue("001"), String), 2).ToString

                Try
                    Dim dtCheck As New DateTime(CInt(strYear), CInt(strMonth), CInt(strDay))
                    baseK2.Close()

                    ' If only one of the two copies was changed, the dates differ and the sentinel
                    ' is returned instead of the expiry.
                    If dtLimit = dtCheck Then
                        Return dtLimit
                    Else
                        Return "1900/01/01"
                    End If
                Catch ex As Exception

                End Try

            End If
        Catch ex As NullReferenceException
            ' Reached when the Common key or the program key is missing.
            Return "1900/01/01"

        End Try

    End Function

    Public Sub setLicensingValue()

        Dim regKey As String = conRegKeySetting

        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            baseK.SetValue("Licensing", 1)

            baseK.Close()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns Licensing and stores it in StateValue, the same global the State readers set. On any
    ''' error, Exit Function returns the Short default, 0.
    ''' </summary>
    Public Function getLicensingValue() As Short

        Dim regKey As String = conRegKeySetting

        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            StateValue = Short.Parse(baseK.GetValue("Licensing"))
            baseK.Close()
            Return StateValue

        Catch ex As Exception
            Exit Function

        End Try

        Exit Function

    End Function

    ''' <summary>
    ''' Resolves this machine's host name and reads the first entry of its address list. The DNS
    ''' calls are outside any Try, so lookup failures, or an empty list (IndexOutOfRangeException),
    ''' reach the caller.
    ''' </summary>
    Public Sub getRemoteName()

        Dim strHostName As String = System.Net.Dns.GetHostName()
        Dim HostEntry As IPHostEntry = System.Net.Dns.GetHostEntry(strHostName)
        Dim ipAddress As String

        ipAddress = HostEntry.AddressList(0).ToString()

    End Sub

    Public Function setWindowPos(strWinPos As String) As Integer
        Dim regKey As String = conRegKeySetting
        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            baseK.SetValue("WindowPos", strWinPos)
            baseK.Close()
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' If the Setting key exists but has no WindowPos value, Nothing is returned rather than the
    ''' fallback string.
    ''' </summary>
    Public Function getWindowPos() As String
        Dim regKey As String = conRegKeySetting
        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.OpenSubKey(regKey)
            Dim strPos As String = baseK.GetValue("WindowPos")
            baseK.Close()
            Return strPos
        Catch ex As NullReferenceException
            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            baseK.Close()
            ' This fallback is returned only when the Setting key had to be created.
            Return "2,-4,-4,1288,778"
        End Try
    End Function

    ''' <summary>
    ''' Writes whatever RegSerialKey1–RegSerialKey3 currently hold to HKCU Common\Serial. It does
    ''' not read the Master key first.
    ''' </summary>
    Public Sub setSerialCode()

        Dim regKey As String = conRegKeySerial

        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            baseK.SetValue("Key1", RegSerialKey1)
            baseK.SetValue("Key2", RegSerialKey2)
            baseK.SetValue("Key3", RegSerialKey3)
            baseK.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads value bmp7 from the Serial key in another computer's HKLM. This needs network access
    ''' to that machine's registry. Any failure, including a missing key, leaves the empty-string
    ''' result.
    ''' </summary>
    Public Function getRemoteRegistryValue(remoteComputerName As String) As String

        getRemoteRegistryValue = ""

        Try

            Dim remoteKev As RegistryKey = RegistryKey.OpenRemoteBaseKey(RegistryHive.LocalMachine, remoteComputerName)
            Dim remoteSubKev As RegistryKey = remoteKev.OpenSubKey(conRegKeySerial)
            Dim serialCode As String = remoteSubKev.GetValue("bmp7")
            remoteSubKev.Close()

            getRemoteRegistryValue = serialCode

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Writes the current SysFileType global as is.
    ''' </summary>
    Public Sub setSysFileType()

        Dim regKey As String = conRegKeySetting

        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            baseK.SetValue("SystemFile", SysFileType)
            baseK.Close()

        Catch ex As Exception

        End Try

    End Sub

    Public Function getSysFileType() As Short

        Dim regKey As String = conRegKeySetting

        Try
            Dim baseK As RegistryKey = Registry.CurrentUser.OpenSubKey(regKey)

            ' CType of Nothing to Short gives 0, so a missing value also returns 0. A value that
            ' cannot convert throws InvalidCastException, which this catch does not handle.
            Dim sType As Short = CType(baseK.GetValue("SystemFile"), Short)
            baseK.Close()
            Return sType
        Catch ex As NullReferenceException
            Dim baseK As RegistryKey = Registry.CurrentUser.CreateSubKey(regKey)
            baseK.Close()

            Return 0
        End Try

    End Function

End Module
