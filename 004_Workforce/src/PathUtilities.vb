' Resolves folders relative to the application's startup folder and a saved data-directory
' setting, filters strings character by character, counts regex matches, collects files
' recursively, picks a free file name, and steps a counter string through a fixed character table.
' Most functions stand alone. GetDataDirectory builds on GetParentDirectoryPath, GetUniqueFilePath
' relies on Validate_File_Exist, and CollectFiles calls itself for each subfolder. The only shared
' state is the settings object, which GetDataDirectory reads, rewrites and saves.
Imports System.IO
Imports System.Text.RegularExpressions

Module PathUtilities

#Region "----------Directory Functions----------"

    Friend Function GetDataDirectory() As String
        ' The saved DataDirectory is replaced when it still holds the "|DataDirectory|"
        ' placeholder or names a folder that does not exist. The folder is not created here, so
        ' while it stays missing every call recomputes and saves the setting again.
        If SettingsAccess.GetSettings().DataDirectory = "|DataDirectory|" OrElse Directory.Exists(SettingsAccess.GetSettings().DataDirectory) = False Then
            ' For example, a startup folder of C:\App\bin gives C:\App\Data\ (with the separator that
            ' DatabaseConfigTask's joins expect).
            SettingsAccess.GetSettings().DataDirectory = Path.Combine(GetParentDirectoryPath(), "Data") & Path.DirectorySeparatorChar
            ' Saving persists the new value, so later calls that find the folder return it without
            ' recomputing.
            SettingsAccess.GetSettings().Save()
        End If
        Return SettingsAccess.GetSettings().DataDirectory
    End Function

    ''' <summary>
    ''' Returns the full path one level above the startup folder; for example, C:\App\bin gives
    ''' C:\App.
    ''' </summary>
    Friend Function GetParentDirectoryPath() As String
        Dim E_path As New DirectoryInfo(Application.StartupPath)
        Return E_path.Parent.FullName
    End Function

    ''' <summary>
    ''' Returns only the parent folder's name with a trailing backslash; for example, C:\App\bin
    ''' gives "App\".
    ''' </summary>
    Friend Function GetParentDirectoryName() As String
        Dim E_path As New DirectoryInfo(Application.StartupPath)
        Return E_path.Parent.Name & "\"
    End Function

    ''' <summary>
    ''' Returns a "Program Files" subfolder of the parent, such as C:\App\Program Files, not the
    ''' Data folder that GetDataDirectory resolves.
    ''' </summary>
    Friend Function GetDataDirectoryPath() As String
        Return GetParentDirectoryPath() & "\Program Files"
    End Function

    ''' <summary>
    ''' Gives the relative display form of the same folder, such as "App\Program Files".
    ''' </summary>
    Friend Function GetParentDirectoryDisplayName() As String
        Dim E_path As New DirectoryInfo(Application.StartupPath)
        Return E_path.Parent.Name & "\Program Files"
    End Function

#End Region

#Region "----------Criteria Functions----------"

    ''' <summary>
    ''' Drops every double-quote character and keeps all others in order, so ab"c" gives abc. Len of
    ''' Nothing is 0, so a Nothing input yields an empty string, and the ByRef argument is never
    ''' modified.
    ''' </summary>
    Friend Function StripCharacters(ByRef in_string As String) As String
        Dim out_string As String
        Try
            Dim txt_Letter As String
            Dim intPos As Integer

            out_string = String.Empty
            For intPos = 1 To Len(in_string)
                txt_Letter = Mid$(in_string, intPos, 1)
                If txt_Letter <> ControlChars.Quote Then
                    out_string &= txt_Letter
                End If
            Next intPos

            Return out_string
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Strips whole copies of the affix from both ends, left side first. For example, "xxabcxx"
    ''' with "x" gives "abc", but "xxxab" with "xx" gives "xab" because a partial copy is left in
    ''' place.
    ''' </summary>
    Public Function TrimRepeatedAffixes(ByVal in_String As String, ByVal in_string_To_Trim As String) As String
        Try
            Dim intNumofChar As Integer
            intNumofChar = Len(in_string_To_Trim)
            ' First take care of the Left Trim
            If Len(in_String) >= intNumofChar Then
                While Left(in_String, intNumofChar) = in_string_To_Trim
                    If Len(in_String) < intNumofChar Then
                        Exit While
                    End If
                    ' After each removal the loop tests the new left edge again, so stacked copies
                    ' are all removed.
                    in_String = Right(in_String, Len(in_String) - intNumofChar)
                End While
            End If
            ' Now Right Trim
            If Len(in_String) >= intNumofChar Then
                While Right(in_String, intNumofChar) = in_string_To_Trim
                    If Len(in_String) < intNumofChar Then
                        Exit While
                    End If
                    in_String = Left(in_String, Len(in_String) - intNumofChar)
                End While
            End If
            Return in_String
        Catch ex As Exception
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' Counts non-overlapping matches, ignoring case, with "." matching newlines and ^/$ matching
    ''' at every line. An invalid pattern or Nothing input throws inside the Try, and the empty
    ''' Catch falls through to End Function, so the result is then 0, the Integer default.
    ''' </summary>
    Friend Function CountMatches(ByVal inText As String, ByVal RegularEx As String) As Integer
        Dim retCount As Integer
        Dim regEx As Regex
        Dim matchex As Match
        Try
            regEx = New Regex(RegularEx, RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.Multiline)
            For Each matchex In regEx.Matches(inText)
                retCount += 1
            Next
            Return retCount
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Keeps only ASCII letters, digits and spaces, plus periods when in_AllowPeriod is True, and
    ''' drops every other character. For example, "a-b c.txt" gives "ab ctxt" without periods and
    ''' "ab c.txt" with them.
    ''' </summary>
    Friend Function SanitizeName(ByVal in_String As String, ByVal in_AllowPeriod As Boolean) As String
        Try
            Dim return_text As String
            Dim pStr_length As Integer
            ' Assume it is a string of letters
            return_text = String.Empty
            pStr_length = Len(in_String)
            For intPos As Integer = 1 To pStr_length
                Try
                    Dim intCode As Integer
                    ' Asc returns the code in the system ANSI code page, so accented and other
                    ' non-ASCII characters fall outside the tested ranges and are dropped. If Asc
                    ' throws, the per-character Try skips just that character.
                    intCode = Asc(Mid(in_String, intPos, 1))
                    If (intCode >= 65) AndAlso (intCode <= 90) Then
                        return_text += Mid(in_String, intPos, 1)
                    ElseIf (intCode >= 97) AndAlso (intCode <= 122) Then
                        return_text += Mid(in_String, intPos, 1)
                    ElseIf (intCode >= 48) AndAlso (intCode <= 57) Then
                        return_text += Mid(in_String, intPos, 1)
                    ElseIf (intCode = 32) Then
                        ' UCase of a space is still a space, so spaces pass through unchanged.
                        return_text += UCase(Mid(in_String, intPos, 1))
                    ElseIf (intCode = 46) Then
                        If in_AllowPeriod = True Then
                            return_text += Mid(in_String, intPos, 1)
                        End If
                    End If
                Catch ex As Exception
                End Try

            Next
            Return return_text
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function


    ''' <summary>
    ''' Counts matches exactly as CountMatches does, with the same options, and likewise returns 0
    ''' on failure.
    ''' </summary>
    Friend Function CountPatternMatches(ByVal inText As String, ByVal RegularEx As String) As Integer

        Dim retCount As Integer
        Dim regEx As Regex
        Dim matchex As Match

        Try
            retCount = 0
            regEx = New Regex(RegularEx, RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.Multiline)
            For Each matchex In regEx.Matches(inText)
                retCount += 1
            Next
            Return retCount
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Unlike SanitizeName, each disallowed character becomes "_" instead of being dropped, and the
    ''' apostrophe (code 39) is kept. For example, "my file.txt" gives "my_file_txt".
    ''' </summary>
    Friend Function CleanFileName(ByVal in_String As String) As String
        Try
            Dim return_text As String
            Dim pStr_length As Integer
            ' Assume it is a string of letters
            return_text = String.Empty
            pStr_length = Len(in_String)
            For intPos As Integer = 1 To pStr_length
                Try
                    Dim intCode As Integer
                    intCode = Asc(Mid(in_String, intPos, 1))
                    If (intCode >= 65) AndAlso (intCode <= 90) Then
                        return_text += Mid(in_String, intPos, 1)
                    ElseIf (intCode >= 97) AndAlso (intCode <= 122) Then
                        return_text += Mid(in_String, intPos, 1)
                    ElseIf (intCode >= 48) AndAlso (intCode <= 57) Then
                        return_text += Mid(in_String, intPos, 1)
                    ElseIf (intCode = 39) Then
                        return_text += Mid(in_String, intPos, 1)
                    Else
                        return_text &= "_"
                    End If
                Catch ex As Exception
                End Try

            Next
            Return return_text
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function


    Private Function Replace_Special_Character(ByVal in_String As String) As String
        Try
            ' Replaces each (, ), ^, {, } or +, and each "/" followed by word characters up to a
            ' word boundary, with |BS|. For example, "a+(b)/x1 c" gives "a|BS||BS|b|BS||BS| c".
            in_String = Regex.Replace(in_String, "(([\(\)\^\{\}])|\/\w*\b)|\+", "|BS|", RegexOptions.IgnoreCase Or RegexOptions.Multiline)
            Return in_String
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function


    ''' <summary>
    ''' Removes from_len characters from the left and to_len from the right, so "ABCDEFG" with 2 and
    ''' 3 gives Mid(s, 3, 2) = "CD". When the length is not greater than the sum of the two, nothing
    ''' remains and the result is empty.
    ''' </summary>
    Friend Function ExtractMiddle(ByVal in_String As String, ByVal from_len As Integer, ByVal to_len As Integer) As String
        Try
            If Len(in_String) <= from_len + to_len Then
                Return String.Empty
            Else
                Return Mid(in_String, from_len + 1, Len(in_String) - from_len - to_len)
            End If
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function


    ''' <summary>
    ''' Prepends w_char until the length reaches int_len, and "" &amp; var_in turns Nothing into an
    ''' empty string. A multi-character w_char can overshoot: "7" padded to 4 with "ab" gives
    ''' "abab7", which is five characters. An empty w_char returns the input unchanged and keeps the
    ''' loop from running forever.
    ''' </summary>
    Public Function PadLeftTo(ByVal var_in As String, ByVal int_len As Long, ByVal w_char As String) As String
        Dim s As String = "" & var_in
        Do While Len(s) < int_len AndAlso Len(w_char) > 0
            s = w_char & s
        Loop
        Return s
    End Function

    ''' <summary>
    ''' Works like PadLeftTo but appends on the right, with the same overshoot and the same
    ''' empty-w_char behaviour.
    ''' </summary>
    Public Function PadRightTo(ByVal var_in As String, ByVal int_len As Long, ByVal w_char As String) As String
        Dim s As String = "" & var_in
        Do While Len(s) < int_len AndAlso Len(w_char) > 0
            s = s & w_char
        Loop
        Return s
    End Function

    ''' <summary>
    ''' Returns True when every character is an ASCII letter in either case. An empty string has
    ''' nothing to reject, so it also returns True.
    ''' </summary>
    Public Function IsAlphabetic(ByVal var_string As String) As Boolean
        Dim i As Integer
        Dim intCode As Integer
        For i = 1 To Len(var_string)
            intCode = Asc(UCase(Mid(var_string, i, 1)))
            If intCode < 65 Or intCode > 90 Then
                Return False
            End If
        Next i
        Return True
    End Function

    ''' <summary>
    ''' Only the digits 0-9 pass, so "-1" and "1.5" return False, while an empty string returns
    ''' True.
    ''' </summary>
    Public Function IsNumeric(ByVal var_string As String) As Boolean
        Dim i As Integer
        Dim intCode As Integer
        For i = 1 To Len(var_string)
            intCode = Asc(UCase(Mid(var_string, i, 1)))
            If intCode < 48 Or intCode > 57 Then
                Return False
            End If
        Next i
        Return True
    End Function

    Public Function IsAlphanumeric(ByVal var_string As String) As Boolean
        Dim i As Integer
        Dim intCode As Integer

        For i = 1 To Len(var_string)
            intCode = Asc(UCase(Mid(var_string, i, 1)))
            ' A character is rejected only when it is neither an ASCII letter nor a digit, and
            ' empty input returns True.
            If (intCode < 65 Or intCode > 90) And (intCode < 48 Or intCode > 57) Then
                Return False
            End If
        Next i
        Return True
    End Function

    ''' <summary>
    ''' Checks that every character of pText occurs somewhere in pStrChars, using Binary comparison
    ''' when fCaseSenseitive is True and Text comparison otherwise. For example, "ab" against "AB"
    ''' is True when case-insensitive and False when case-sensitive, and an empty pText returns
    ''' True.
    ''' </summary>
    Public Function ContainsOnlyChars(ByVal pText As String, ByVal pStrChars As String, ByVal fCaseSenseitive As Boolean) As Boolean
        Dim intCurPos As Integer
        For intCurPos = 1 To pText.Length
            If fCaseSenseitive = True Then
                ' Case sensitive search
                If InStr(1, pStrChars, Mid(pText, intCurPos, 1), CompareMethod.Binary) = 0 Then
                    Return False
                End If
            Else
                ' CaseInSensitive Search
                If InStr(1, pStrChars, Mid(pText, intCurPos, 1), CompareMethod.Text) = 0 Then
                    Return False
                End If
            End If
        Next
        Return True
    End Function

    Public Function ToHtmlColor(ByVal in_color As System.Drawing.Color) As String
        ' Builds a lowercase #rrggbb string, ignoring alpha and padding each channel to two hex
        ' digits. For example, R=255, G=10, B=200 give "FF", "A" and "C8", which become "#ff0ac8".
        Return "#" & LCase(Hex(in_color.R).PadLeft(2, "0"c) & Hex(in_color.G).PadLeft(2, "0"c) & Hex(in_color.B).PadLeft(2, "0"c))
    End Function

#End Region

#Region "----------Build & Load Tree Folder----------"
    'This procedure searches recursively through all the folders and sub-folders of the
    'current folder and adds the file names that match the passed pattern to the list
    'pPath = current path to examine
    'pList = file list to add to
    'pPattern = file pattern to match
    Friend Sub CollectFiles(ByRef pPath As String, ByRef pList As ArrayList, ByVal pPattern As String)
        ' Searches depth-first, adding pPath's own files before descending, so each folder's files
        ' come ahead of its descendants' files in pList.
        Dim pFiles() As String
        Dim pUnauthorizedAccessException As UnauthorizedAccessException
        Try
            pFiles = Directory.GetFiles(pPath, pPattern)
        Catch pUnauthorizedAccessException
            Windows.Forms.MessageBox.Show(pUnauthorizedAccessException.Message, "File Access Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Return
        End Try
        pList.AddRange(pFiles)
        'get list of directories
        Dim pDirs() As String
        Try
            pDirs = Directory.GetDirectories(pPath)
        Catch pUnauthorizedAccessException
            Windows.Forms.MessageBox.Show(pUnauthorizedAccessException.Message, "File Access Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Return
        End Try
        'search folders for files to add
        Dim pDir As String
        For Each pDir In pDirs
            CollectFiles(pDir, pList, pPattern)
        Next

    End Sub

#End Region

#Region "----------Special Function----------"

    ''' <summary>
    ''' Returns the path unchanged when no file exists there. Otherwise it appends 1, 2, 3 and so on
    ''' before the extension until a name is free, so with report.txt and report1.txt present it
    ''' returns report2.txt in the same folder. Any exception returns an empty string.
    ''' </summary>
    Public Function GetUniqueFilePath(ByVal in_strPath As String) As String

        Try
            If Validate_File_Exist(in_strPath) = False Then
                Return in_strPath
            Else
                Dim strNewName As String
                Dim strextension As String
                strextension = Path.GetExtension(in_strPath)
                strNewName = Path.GetFileNameWithoutExtension(in_strPath)
                Dim strFolder As String = Path.GetDirectoryName(in_strPath)
                Dim ifileDub As Integer = 1
                Dim fDone As Boolean = True
                ' The loop ends only through Exit Do, and strNewName is reused to hold the full
                ' result path.
                Do
                    If Validate_File_Exist(Path.Combine(strFolder, strNewName & ifileDub.ToString & strextension)) = False Then
                        strNewName = Path.Combine(strFolder, strNewName & ifileDub.ToString & strextension)
                        fDone = False
                        Exit Do
                    End If
                    ifileDub = ifileDub + 1
                Loop While fDone = True
                Return strNewName

            End If
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    'Objective: Validate the file whether it exists or not

    Private Function Validate_File_Exist(ByVal in_strPath As String) As Boolean

        ' File.Exists is False for directories, so a folder with the same name does not count as
        ' taken.
        If System.IO.File.Exists(in_strPath) = False Then
            Return False
        Else
            Return True
        End If

    End Function

#End Region

#Region "----- Count Formating - Auto Generate Number ------"

    ''' <summary>
    ''' Advances a counter string by one step, like adding one with carry, using strCount_Seq as the
    ''' digit order. The rightmost character becomes its successor in the table, the last entry
    ''' wraps to the first, and only a wrap carries to the next character on the left. For example,
    ''' "92" gives "93" and "37" gives "79".
    ''' </summary>
    Public Function TransformWithTable(ByVal var_text As String) As String
        Dim strCount As String = String.Empty
        Dim strCount_Seq As String = "91237"
        Dim intNumChar As Byte
        ' The input must be non-empty: an empty string gives -1 here, which overflows a Byte, and
        ' because this line is outside the Try the exception reaches the caller.
        intNumChar = var_text.Length - 1
        Dim intseq As Byte = 0
        Try
            For intindex As Byte = 0 To intNumChar
                ' Get current character from string processed from right to left
                strCount = var_text.Substring(var_text.Length - (intindex + 1), 1)
                strCount = IIf(strCount = ControlChars.Quote, "|BS|", strCount).ToString()
                ' Calculate the postion of this char(strchar) in available character string
                intseq = CByte(strCount_Seq.IndexOf(strCount))
                ' advance to next character if found
                intseq += 1
                ' Get character after increase 1 place , to to zero if end of string enountered
                intseq = CByte(IIf(intseq > strCount_Seq.Length - 1, 0, intseq))
                ' Record new char
                strCount = strCount_Seq.Substring(CInt(intseq), 1)
                ' Reconstruct the new string with current char replace
                var_text = (var_text.Substring(0, CByte(intNumChar - intindex)) & strCount & var_text.Substring(CByte(intNumChar - intindex) + 1))
                ' If got a new iseq break the increase process
                If intseq > 0 Then
                    ' An intseq of 0 means the character wrapped, so the loop continues and
                    ' carries into the next character to the left.
                    Exit For
                End If
                ' If reach left most character insert as string starting number
                If (intindex = intNumChar) = True Then
                    ' Every character wrapped, so the result becomes all "1"s of the original
                    ' length, because intNumChar + 1 equals that length; for example, "77" gives
                    ' "11".
                    var_text = StrDup((intNumChar + 1), "1")
                End If
            Next
        Catch ex As Exception
            var_text = "ERROR"
        End Try
        ' Return the new string
        Return var_text
    End Function

#End Region

End Module
