Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Allows the creation of a temporary Word file based report
''' </summary>
Friend NotInheritable Class ReportDocument

#Region " Class Members "

    Private reportTitle As String = String.Empty

    Private reportContent As String = String.Empty

    Private reportBody As String = String.Empty

    ''' <summary>
    ''' Stays empty until the save dialog returns OK. Once set, it is kept, so later saves write to
    ''' the same file without asking again.
    ''' </summary>
    Private reportSaveAsFileName As String = String.Empty

#End Region

#Region " Constructor "

    Public Sub New()
        ' The default title is also the file name suggested in the save dialog.
        reportTitle = "Report"
    End Sub

    Public Sub New(ByVal title As String, ByVal body As String)
        Me.reportBody = body
        Me.reportTitle = title
    End Sub

#End Region

#Region " Property Accessors "

    ''' <summary>
    ''' Empty until Normalize or PrintReport has run.
    ''' </summary>
    Public Function GetResult() As String
        Return Me.reportContent
    End Function

    Public Function GetSource() As String
        Return Me.reportBody
    End Function

    Public Sub SetSource(ByVal value As String)
        Me.reportBody = value
    End Sub

    Public Function GetDocumentName() As String
        Return Me.reportTitle
    End Function

    Public Sub SetDocumentName(ByVal value As String)
        Me.reportTitle = value
    End Sub

    ''' <summary>
    ''' Strips the markup from the incoming content
    ''' and saves it as a Word file
    ''' </summary>
    Public Sub Normalize()

        ' Failures here are swallowed. CreateFile shows its own message box for errors while
        ' writing.
        Try

            ' remove the xaml tags in case whole data is dumped from RTB
            Me.reportContent = Regex.Replace( _
                Me.reportBody, _
                "<[^>]*>", _
                    String.Empty)

            ' take out any special tags not 
            ' covered by the above render
            Me.reportContent = Regex.Replace( _
                Me.reportContent, _
                "<[^>]*>", _
                    String.Empty)

            ' Writes the stripped text, not the original body, so the .doc file holds plain text.
            Me.CreateFile()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Extracts the tagged paragraphs of the
    ''' incoming content and prints them
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PrintReport()

        Try

            Dim sb As New StringBuilder()

            ' The records give "Field=Value::" pairs (their ToString). Group 1 is the field name,
            ' group 2 its value up to the next "::", line breaks included. Case is ignored.
            Dim tagRegex As New Regex( _
                "(\w+)=(.*?)::", _
                RegexOptions.IgnoreCase Or RegexOptions.Singleline)

            Dim matches As MatchCollection = tagRegex.Matches(Me.reportBody)

            For Each s As Match In matches

                Dim name As String = s.Groups(1).Value
                Dim para As String = s.Groups(2).Value

                ' since we are breaking the line automatically
                ' see if there is a need to break once again,
                ' and if so use one break only
                Try
                    If para.Contains(vbNewLine) Then
                        ' When the paragraph holds a line break, only the text before its first
                        ' space is kept.
                        para = para.Split(New Char() {" "c})(0)
                    End If
                Catch ex As Exception
                End Try

                ' append the captured paragraph
                If name.EndsWith("/") = False Then

                    ' Each line is prefixed with the field name.
                    sb.Append(name + ": ")
                    sb.Append(para)
                    sb.Append(Environment.NewLine)

                End If

            Next

            ' this is the compiled string that can be sent to Word
            Me.reportContent = sb.ToString()

            ' now print the compiled content
            Dim br As New TextPrintDocument(Me.reportContent)
            br.Print()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Creates a file in Word to disk and opens it
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateFile()

        Try

            ' check whether to create a file
            ' before doing anything heavy
            DisplaySaveFileDialog()

            ' only proceed if a filename is specified
            If Me.reportSaveAsFileName.Length > 0 Then

                ' The file is created or overwritten.
                Using sw As New StreamWriter(Me.reportSaveAsFileName)
                    sw.AutoFlush = True
                    sw.Write(Me.reportContent)
                    sw.Close() ' close the file
                End Using

                If File.Exists(Me.reportSaveAsFileName) = True Then
                    ' /q starts Word without its splash screen. The path is quoted so spaces in it
                    ' survive.
                    Process.Start("WinWord.exe", "/q """ & Me.reportSaveAsFileName & """")
                End If

            End If

        Catch ex As Exception
            ' This is the only place in the class that reports a failure to the user.
            MessageBox.Show( _
                "Exception while creating report file:" & Environment.NewLine & _
                    ex.Message, _
                        "Create Report File", _
                            MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Displays the SaveAs dialog for the file content to be displayed
    ''' </summary>
    Private Sub DisplaySaveFileDialog()

        Try

            ' only do if no specific filename specified
            If Me.reportSaveAsFileName.Length <= 0 Then
                Using sf As New SaveFileDialog()
                    With sf
                        ' The title seeds the suggested file name.
                        .FileName = Me.reportTitle
                        .DefaultExt = "doc"
                        .Filter = "Word Document (*.doc)|*.doc"

                        If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                            Me.reportSaveAsFileName = .FileName

                            ' set the content title to the filename selected
                            If Me.reportTitle.Length <= 0 Then
                                ' An empty title takes the chosen file name without its extension.
                                Me.reportTitle = Path.GetFileNameWithoutExtension( _
                                    Me.reportSaveAsFileName)
                            End If

                        Else
                            ' Cancel leaves the file name empty, so CreateFile writes nothing.
                            Exit Sub
                        End If
                    End With
                End Using
            End If

        Catch ex As Exception
        End Try

    End Sub

#End Region

End Class
