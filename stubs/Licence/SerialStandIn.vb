' Stand-in for the maker's serial derivation (Serial_Formation) and its list of refused serials
' (DishonestCheck). The first commit holds neither, and neither is invented here.
' Serial_Formation returns a code that no entry in the licence dialogs can equal: it begins with a
' NUL character, is longer than the 5 + 5 + 8 characters the three key boxes take, and is new on
' every call. So every serial is refused and the licence check stays in force.
' DishonestCheck lists no serial: it always returns 0.
Module SerialStandIn

    Public Function Serial_Formation(ByVal strName As String, ByVal strCode As String, ByVal intKind As Short) As String
        Return vbNullChar & Guid.NewGuid().ToString("N")
    End Function

    Public Function DishonestCheck(ByVal strSerial As String) As Short
        Return 0
    End Function

End Module
