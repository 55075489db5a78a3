''' <summary>
''' Shifts each character between the lower and upper halves of the 0–255 code range by adding or
''' subtracting 128. The two functions have identical bodies.
''' </summary>
Friend Module HighBitSwapper

    Function ToggleHighBit(ByVal text As String) As String
        Dim cnt As Integer
        Dim sBuffer As String = String.Empty
        cnt = 0

        For cnt = 1 To Len(text)
            ' Asc gives the character code in the ANSI code page. For example, "A" (65) becomes
            ' code 193, and code 193 turns back into 65.
            If Asc(Mid$(text, cnt, 1)) < 128 Then
                ' The Integer sum is stored in a String variable, and Chr converts it back when
                ' the character is written.
                sBuffer = Asc(Mid$(text, cnt, 1)) + 128
            ElseIf Asc(Mid$(text, cnt, 1)) > 128 Then
                sBuffer = Asc(Mid$(text, cnt, 1)) - 128
            End If
            ' The Mid$ statement rewrites one character of the local parameter copy, and the
            ' caller's variable keeps its text.
            Mid$(text, cnt, 1) = Chr(sBuffer)
        Next cnt
        Return text
    End Function

    Function ToggleHighBitCopy(ByVal text As String) As String
        Dim cnt As Integer
        Dim sBuffer As String = String.Empty
        cnt = 0

        For cnt = 1 To Len(text)
            If Asc(Mid$(text, cnt, 1)) < 128 Then
                sBuffer = Asc(Mid$(text, cnt, 1)) + 128
            ElseIf Asc(Mid$(text, cnt, 1)) > 128 Then
                sBuffer = Asc(Mid$(text, cnt, 1)) - 128
            End If
            Mid$(text, cnt, 1) = Chr(sBuffer)
        Next cnt
        Return text
    End Function

End Module
