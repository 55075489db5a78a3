Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading

''' <summary>
''' Each method starts its own hidden Word instance and quits it in Finally, so no instance is
''' shared between calls. Failures are swallowed: callers only see an empty result or a missing
''' output file.
''' </summary>
Friend NotInheritable Class WordDocumentHelper

    Public Sub New()
    End Sub

#Region " Module Tests "

    ''' <summary>
    ''' Success and failure look the same to the caller. Each pause below blocks the UI thread for
    ''' 250 ms.
    ''' </summary>
    Friend Shared Sub TestWordAvailability()

        Dim _Word As Word.Application = Nothing

        Try

            _Word = New Word.Application()
            _Word.Visible = False
            Application.DoEvents()

            Dim _Doc As New Word.Document()
            ReleaseComObject(_Doc)
            _Doc = Nothing

            Thread.Sleep(250)
            Application.DoEvents()

        Catch ex As Exception
        Finally
            Try
                ' If the constructor threw, _Word is Nothing here. The exception from Quit is then
                ' swallowed by this inner Try.
                _Word.Quit()
                ReleaseComObject(_Word)
                _Word = Nothing

                Thread.Sleep(250)
                Application.DoEvents()

                MemoryTrimmer.TrimWorkingSet()
            Catch ex As Exception
            End Try
        End Try

    End Sub
#End Region

#Region " Extract Methods "

    ''' <summary>
    ''' Saves the MS Word document into a temporary file in RTF format
    ''' </summary>
    ''' <param name="FileName">The file name of the MS Word document</param>
    ''' <returns>The path of the temporary file, or an empty string</returns>
    Friend Function ExtractTextToTempFile(ByVal FileName As String) As String

        Dim _Word As Word.Application = Nothing

        Try

            ' A missing source returns before Word is started.
            If File.Exists(FileName) = False Then Return String.Empty
            Dim _Doc As Word.Document

            _Word = New Word.Application()
            _Word.Visible = False

            _Doc = _Word.Documents.Open _
            (FileName:=FileName, _
            Visible:=False)

            ' GetTempFileName creates an empty .tmp file, and SaveAs overwrites it with RTF. The
            ' returned path keeps the .tmp extension, and the caller owns the file.
            Dim _TempFile = Path.GetTempFileName()

            ' Save the document into the temporary file in RTF format
            _Doc.SaveAs(FileName:=_TempFile, FileFormat:=Word.WdSaveFormat.wdFormatRTF)

            'Close the document
            _Doc.Close(SaveChanges:=True)
            ReleaseComObject(_Doc)
            _Doc = Nothing

            Thread.Sleep(250)
            Application.DoEvents()

            ' Returning inside Try still runs Finally, so Word has quit before the caller gets the
            ' path.
            If File.Exists(_TempFile) Then
                Return _TempFile
            End If

        Catch ex As Exception
        Finally
            Try
                _Word.Quit()
                ReleaseComObject(_Word)
                _Word = Nothing

                Thread.Sleep(250)
                Application.DoEvents()

                MemoryTrimmer.TrimWorkingSet()
            Catch ex As Exception
            End Try
        End Try

        ' Reached on a missing source or any failure. A temp file created before a failure is not
        ' deleted.
        Return String.Empty

    End Function

    ''' <summary>
    ''' Reads the text of the MS Word Document
    ''' </summary>
    ''' <param name="FileName">The file name of the MS Word document</param>
    ''' <returns>The text of the MS Word document</returns>
    ''' <remarks></remarks>
    Friend Function ReadDocumentText(ByVal FileName As String) As String

        Try

            ' If Word cannot start, the outer Catch leads to an empty result.
            Dim _Word As New Word.ApplicationClass()
            Dim _Doc As Word.Document

            Try

                ' Opened read-only and kept off Word's recent files list.
                _Doc = _Word.Documents.Open(FileName:=FileName, ReadOnly:=True, AddToRecentFiles:=False)

                Dim Out As String = _Doc.Content.Text

                ' The text was already copied into the .NET string Out, so closing the document
                ' does not affect it.
                _Doc.Close(SaveChanges:=True)

                ReleaseComObject(_Doc)
                _Doc = Nothing

                Thread.Sleep(100)
                Application.DoEvents()

                ' Finally still runs, so Word quits before the text is returned.
                Return Out

            Catch ex As Exception
            Finally
                Try
                    _Word.Quit()
                    ReleaseComObject(_Word)
                    _Word = Nothing

                    Thread.Sleep(100)
                    Application.DoEvents()
                Catch ex As Exception
                End Try
            End Try

        Catch ex As Exception
        End Try

        Return String.Empty

    End Function

#End Region

#Region " Convert Methods "

    ''' <summary>
    ''' Opens a MS Word document and saves it in MS Word document format under a new name
    ''' </summary>
    ''' <param name="docxFileName">Full Path to original WORD file</param>
    ''' <param name="FileName">Full Path to new [.DOC] WORD file</param>
    ''' <remarks></remarks>
    Friend Sub SaveDocumentAs(ByVal docxFileName As String, ByVal FileName As String)

        Dim _Word As Word.Application = Nothing

        Try

            ' A missing source exits before Word starts, and the target file is not touched.
            If File.Exists(docxFileName) = False Then Exit Sub
            _Word = New Word.Application()
            _Word.Visible = False 'open invisible

            Dim _Doc As Word.Document = _Word.Documents.Open(FileName:=docxFileName, Visible:=False)

            _Doc.SaveAs(FileName:=FileName, FileFormat:=Word.WdSaveFormat.wdFormatDocument)

            ' After SaveAs the document refers to the new file, so Close acts on the copy, not the
            ' source.
            _Doc.Close(SaveChanges:=True)
            ReleaseComObject(_Doc)
            _Doc = Nothing

            Thread.Sleep(100)
            Application.DoEvents()

        Catch ex As Exception
        Finally
            ' clean up and get rid of objects once done
            Try
                _Word.Quit()
                ReleaseComObject(_Word)
                _Word = Nothing

                Thread.Sleep(100)
                Application.DoEvents()
            Catch ex As Exception
            End Try
        End Try

    End Sub

    ''' <summary>
    ''' Opens a MS Word document and saves it as plain text under a new name
    ''' </summary>
    ''' <param name="sourceFileName">Full Path to original WORD file</param>
    ''' <param name="FileName">Full Path to new text file</param>
    ''' <remarks></remarks>
    Friend Shared Sub ConvertDocument(ByVal sourceFileName As String, ByVal FileName As String)

        Dim _Word As Word.Application = Nothing

        Try

            If File.Exists(sourceFileName) = False Then Exit Sub
            _Word = New Word.Application()
            _Word.Visible = False 'open invisible

            Dim _Doc As Word.Document = _Word.Documents.Open(FileName:=sourceFileName, Visible:=False)

            ' Only the text is saved; formatting and images are dropped.
            _Doc.SaveAs(FileName:=FileName, FileFormat:=Word.WdSaveFormat.wdFormatText)

            ' After SaveAs the document refers to the text file, so the source stays unchanged.
            _Doc.Close(SaveChanges:=True)
            ReleaseComObject(_Doc)
            _Doc = Nothing

            Thread.Sleep(100)
            Application.DoEvents()

        Catch ex As Exception
        Finally
            ' clean up and get rid of objects once done
            Try
                _Word.Quit()
                ReleaseComObject(_Word)
                _Word = Nothing

                Thread.Sleep(100)
                Application.DoEvents()
            Catch ex As Exception
            End Try
        End Try

    End Sub

#End Region

#Region " Clean Up "

    ''' <summary>
    ''' Method for releasing COM object and calling Garbage collector
    ''' </summary>
    ''' <param name="o">COM object</param>
    ''' <remarks></remarks>
    Private Shared Sub ReleaseComObject(ByVal o As Object)

        Try
            ' after automating Microsoft Word you have to be sure to release all resources
            GC.Collect()
            GC.WaitForPendingFinalizers()
            ' The second round collects objects released by finalizers run in the first round.
            GC.Collect()
            GC.WaitForPendingFinalizers()
            ' A Nothing argument only runs the collections.
            If Not (o Is Nothing) Then
                Marshal.ReleaseComObject(o)
            End If
        Catch ex As Exception
            o = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

#End Region

#Region " Bookmarks "

    ''' <summary>
    ''' Replace MS Word Bookmarks and Tags of a template and save the result
    ''' </summary>
    ''' <param name="templatePath">Template - full path to WORD template file</param>
    ''' <param name="outputPath">Output Path - full path to final MS Word report</param>
    ''' <param name="replacements">Bookmark replacements</param>
    ''' <param name="tagReplacements">Tag replacements</param>
    ''' <param name="Progress">Window showing the progress</param>
    ''' <remarks></remarks>
    Public Shared Sub FillTemplate(ByVal templatePath As String, _
                                        ByVal outputPath As String, _
                                        ByVal replacements As List(Of Workforce.Templates.Bookmark), _
                                        ByVal tagReplacements As List(Of Workforce.Templates.Tag), _
                                        ByVal Progress As Framework.Reports.ProgressForm)

        ' If opening or filling the template fails, the error is swallowed and no output file is
        ' written.
        Try
            ' "wd" variables.
            Dim wd As New Word.ApplicationClass
            Dim wDoc As Word.Document
            Dim wdBkmk As Word.Bookmark
            Dim tBkmk As Workforce.Templates.Bookmark
            Dim tTag As Workforce.Templates.Tag
            Dim i As Integer

            Application.DoEvents()

            Try
                Progress.ShowStatus("Opening report template", False)
                Progress.Refresh()
                Application.DoEvents()

                ' open the template document
                wDoc = wd.Documents.Open(templatePath)

                ' Do MAIL MERGE
                Progress.ShowStatus("Replacing bookmarks", False)
                ' The bar counts replacement entries, not bookmarks found in the document.
                Progress.ProgressIndicator.Maximum = replacements.Count
                Progress.ProgressIndicator.Value = 0
                Progress.Refresh()
                Application.DoEvents()

                For Each tBkmk In replacements

                    Application.DoEvents()

                    ' check through each bookmark in the document
                    For Each wdBkmk In wDoc.Bookmarks
                        ' is this bookmark in the replacements?
                        Try
                            ' Names are compared ignoring case, and only the first matching
                            ' bookmark is filled. Setting Range.Text deletes the bookmark, so
                            ' leaving the loop at once also stops enumerating a changed
                            ' collection. A replacement with no matching bookmark is skipped.
                            If String.Compare(wdBkmk.Name, tBkmk.GetName(), True) = 0 Then
                                ' do the replacement of bookmark text
                                wdBkmk.Range.Text = tBkmk.GetValue()
                                Exit For
                            End If
                        Catch ex As Exception
                        End Try

                        Application.DoEvents()
                    Next

                    Progress.ProgressIndicator.Value += 1
                    Progress.ShowStatus(tBkmk.GetName(), False)
                    Progress.Refresh()
                    Application.DoEvents()
                Next

                Progress.ProgressIndicator.Value = 0
                Progress.ProgressIndicator.Maximum = tagReplacements.Count
                Progress.ShowStatus("Inserting field merges", False)
                For Each tTag In tagReplacements
                    ' Each pass replaces only the first remaining occurrence, so GetCount() sets
                    ' how many occurrences change. For example, a count of 3 replaces the first
                    ' three. A count of zero or less replaces nothing.
                    For i = 0 To tTag.GetCount() - 1
                        Application.DoEvents()

                        Try
                            ' A fresh whole-document range is used each pass. A successful
                            ' Find.Execute narrows it to the match, so setting Text replaces only
                            ' that match.
                            Dim myRange = wDoc.Content
                            With myRange.Find
                                .ClearFormatting()
                                If myRange.Find.Execute(FindText:=tTag.GetText()) Then
                                    myRange.Text = tTag.GetValue()
                                End If
                            End With
                        Catch ex As Exception
                        End Try

                        Progress.ShowStatus(tTag.GetText() + " number " + (i + 1).ToString() + "", False)
                        Progress.Refresh()
                        Application.DoEvents()
                    Next

                    Progress.ProgressIndicator.Value += 1
                    Progress.Refresh()
                    Application.DoEvents()
                Next

                ' Saved as RTF whatever outputPath's extension is. After SaveAs, Close acts on the
                ' output, so the template file is left unchanged.
                wDoc.SaveAs(outputPath, Word.WdSaveFormat.wdFormatRTF)
                wDoc.Close(SaveChanges:=True)

                ReleaseComObject(wDoc)
                wDoc = Nothing

                Thread.Sleep(100)

            Catch ex As Exception
            Finally
                Try
                    ' clean up and get rid of objects once done
                    wd.Quit()
                    ReleaseComObject(wd)
                    wd = Nothing

                    Thread.Sleep(100)
                    Application.DoEvents()
                Catch ex As Exception
                End Try
                ' Runs even when Quit failed.
                MemoryTrimmer.TrimWorkingSet()
            End Try

        Catch ex As Exception
        End Try

    End Sub

#End Region

End Class
