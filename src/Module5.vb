Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
''' <summary>
''' Reversibly scrambles a string and stores the result in shared variables chosen by CryptFlag.
''' Encrypt turns each character code into hex digits, then shifts each digit along CryptList1 by
''' the digit at the same position in CryptList2. Decrypt shifts back and rebuilds characters from
''' hex pairs. Set CryptFlag to "Pass" or "Code" before each call, because both functions clear it
''' afterward.
''' </summary>
Module Module5
    ''' <summary>
    ''' Doubled so that a hex digit found at its first occurrence can shift forward by up to nine
    ''' places without running past the end.
    ''' </summary>
    Public Const CryptList1 As String = "0123456789!#$%&*\/?ABCDEFLMNQRSTUVW" + "0123456789!#$%&*\/?ABCDEFLMNQRSTUVW"
    Public Const CryptList2 As String = "86743598747813607864135354879363658741202568972357964258312698754235698354925736598425874885632897854609858924718975246465980474769852313679083468075369423709865346709465036847609536985996743908965710969035829086357576091585870963424780194579186470534810"

    Public Function Encrypt(ByRef Target As String) As Short

        Dim i As Short
        Dim j As Short
        Dim k As Short
        Dim m As Short
        Dim Ch1 As String
        Dim Ch2 As String
        Dim Ch3 As String
        Dim Ch4 As String
        Dim Ch6 As String
        Dim Ch7 As String

        Try

            k = Len(Target)
            Ch6 = ""

            For i = 1 To k
                Ch1 = Mid(Target, i, 1)
                Ch2 = CStr(Asc(Ch1))
                ' Hex of the decimal code gives its hex digits, e.g. "A" gives 65 and then "41",
                ' and Decrypt reads these back in pairs.
                Ch3 = Hex(Ch2)
                Ch6 = Ch6 + Ch3
            Next

            j = Len(Ch6)

            Ch7 = ""
            For i = 1 To j
                Ch4 = Mid(Ch6, i, 1)
                ' InStr returns the first occurrence, so the position is in the first half; e.g.
                ' "4" is at 5, and an offset of 3 gives position 8, which is "7".
                m = InStr(CryptList1, Ch4, 0)
                ' Past the table's end Mid gives an empty string, which CDbl rejects, so the Catch
                ' ends the call with nothing stored and CryptFlag unchanged.
                Ch3 = Mid(CryptList2, i, 1)
                Ch1 = Mid(CryptList1, m + CDbl(Ch3), 1)
                Ch7 = Ch7 + Ch1
            Next

            Select Case CryptFlag
                Case "Pass"
                    CryptPasswd = Ch7
                Case "Code"
                    CryptCode = Ch7
                Case Else
            End Select

            CryptFlag = ""

        Catch ex As Exception

        End Try
    End Function

    Public Function Decrypt(ByRef Crypt2 As String) As Short

        Dim CryptNO As String
        Dim CCCNO As String
        Dim Chr1 As String
        Dim Chr2 As String

        Dim Chr4 As String
        Dim Chr5 As String
        Dim Chr6 As String
        Dim Chr7 As String
        Dim i As Short
        Dim j As Short
        Dim l As Short
        Dim m As Short
        Dim Crypt4 As String

        CryptNO = ""
        Crypt4 = ""
        Try
            l = Len(Crypt2)

            For i = 1 To l
                Chr1 = Mid(Crypt2, i, 1)
                m = InStr(CryptList1, Chr1, 0)
                Chr2 = Mid(CryptList2, i, 1)
                ' Subtracting the same positional offset undoes Encrypt's shift, since InStr again
                ' finds the first occurrence.
                Chr4 = Mid(CryptList1, m - CDbl(Chr2), 1)
                Crypt4 = Crypt4 + Chr4
            Next

            j = Len(Crypt4)
            For i = 1 To j Step 2
                Chr5 = Mid(Crypt4, i, 2)
                Chr6 = Left(Chr5, 1)
                Chr7 = Right(Chr5, 1)
                Select Case Chr7
                    Case "A"
                        CCCNO = CStr(10)
                    Case "B"
                        CCCNO = CStr(11)
                    Case "C"
                        CCCNO = CStr(12)
                    Case "D"
                        CCCNO = CStr(13)
                    Case "E"
                        CCCNO = CStr(14)
                    Case "F"
                        CCCNO = CStr(15)
                    Case Else
                        CCCNO = Chr7
                End Select
                ' The high digit is converted directly, while the low one is mapped from A-F
                ' above; e.g. "41" gives 4*16+1 = 65, which is "A".
                Chr1 = CStr(CDbl(Chr6) * 16 + CDbl(CCCNO))
                Chr2 = CStr(Chr(CInt(Chr1)))
                CryptNO = CryptNO + Chr2
            Next

            Select Case CryptFlag
                Case "Pass"
                    OrgPasswd = CryptNO
                Case "Code"
                    OrgCode = CryptNO
                Case Else
            End Select

            CryptFlag = ""

        Catch ex As Exception

        End Try

    End Function
End Module
