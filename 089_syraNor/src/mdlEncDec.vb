Module mdlEncDec

    ''' <summary>
    ''' Building "&amp;H" + text + "&amp;" makes Val read hex as a Long, so "FFFF" gives 65535, not
    ''' -1. On an error, Resume Next leaves the result at 0.
    ''' </summary>
    Public Function HexToDec(ByVal Dato) As Long
        On Error Resume Next
        HexToDec = Val("&H" & CStr(Trim(Dato)) & "&")
        On Error GoTo 0
    End Function

    Sub DFZ(ByRef Arg1 As String, ByRef Arg2 As String)
        Dim Tmp As Object
        Dim Pos As Long
        Dim i As Integer
        Pos = Len(Arg2)
        For i = 1 To Len(Arg1)
            ' When i Mod Pos is 0, the comparison is True (-1), which adds Pos back. With Pos = 3,
            ' i = 3 uses key character 3, so the key repeats.
            Tmp = Asc(Mid(Arg2, i Mod Pos - Pos * (i Mod Pos = 0), 1))
            ' XOR with the same key undoes itself, so running DFZ twice restores Arg1.
            Mid(Arg1, i, 1) = Chr(Asc(Mid(Arg1, i, 1)) Xor Tmp)
        Next
    End Sub

End Module
