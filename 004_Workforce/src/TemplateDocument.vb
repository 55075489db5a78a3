' Shared base for Word template letters. The constructor starts a background Word availability
' check and seeds the tag list with the date and company settings. Subclasses add their own tags
' and set the template path and file name. Generate then runs validation, tag building, the output
' file prompt and the fill in that order, handing the tags and bookmarks to
' WordDocumentHelper.FillTemplate with a progress window and launching the resulting file.
Imports Workforce.Templates

Partial Friend MustInherit Class TemplateDocument
    Implements IValidatable

#Region "Fields"

    Private templateFileName As String
    Private templateSourcePath As String
    Private outputFilePath As String
    Private templateTags As List(Of Tag)
    Private templateBookmarks As List(Of Bookmark)

#End Region

#Region "Constructors"

    Public Sub New(templateName As String)

        ' TestWordAvailability runs through the delegate's BeginInvoke, so construction does not
        ' wait for it.
        Dim exportHandler As New ExportDelegate(AddressOf WordDocumentHelper.TestWordAvailability)
        exportHandler.BeginInvoke(Nothing, Nothing)

        Me.InitializeComponent()

        ' This must follow InitializeComponent, which resets the name. Subclasses may overwrite it
        ' again through FileName.
        Me.templateFileName = templateName

    End Sub

#End Region

#Region "Properties"

    Public Property FileName() As String
        Get
            Return templateFileName
        End Get
        Set(value As String)
            templateFileName = value
        End Set
    End Property

    ''' <summary>
    ''' Setting a path before Generate skips the save dialog. Once a file has been chosen it is
    ''' kept, so later Generate calls write to the same file without asking.
    ''' </summary>
    Public Property OutputPath() As String
        Get
            Return outputFilePath
        End Get
        Set(value As String)
            outputFilePath = value
        End Set
    End Property

    Protected Property TemplatePath() As String
        Get
            Return templateSourcePath
        End Get
        Set(value As String)
            templateSourcePath = value
        End Set
    End Property

    Public ReadOnly Property Bookmarks() As List(Of Bookmark)
        Get
            Return templateBookmarks
        End Get
    End Property

    Public ReadOnly Property Tags() As List(Of Tag)
        Get
            Return templateTags
        End Get
    End Property

#End Region

#Region "Implementation"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.templateFileName = ""
        Me.templateSourcePath = String.Empty
        Me.outputFilePath = String.Empty
        Me.templateTags = New List(Of Tag)
        Me.templateBookmarks = New List(Of Bookmark)

        Me.templateTags.Add(New Tag("", Now.Year.ToString(), 3))
        Me.templateTags.Add(New Tag("", Now.ToShortDateString(), 3))
        Me.templateTags.Add(New Tag("", SettingsAccess.GetSettings().CompanyName, 5))
        Me.templateTags.Add(New Tag("", SettingsAccess.GetSettings().CompanyAddress1, 3))
        Me.templateTags.Add(New Tag("", SettingsAccess.GetSettings().CompanyAddress2, 3))
        Me.templateTags.Add(New Tag("", SettingsAccess.GetSettings().CompanyAddress3, 3))
        Me.templateTags.Add(New Tag("", SettingsAccess.GetSettings().CompanyCity, 3))
        Me.templateTags.Add(New Tag("", SettingsAccess.GetSettings().CompanyState, 3))
        Me.templateTags.Add(New Tag("", SettingsAccess.GetSettings().CompanyZip, 3))
        Me.templateTags.Add(New Tag("", SettingsAccess.GetSettings().CompanyCountry, 3))
        Me.templateTags.Add(New Tag("", SettingsAccess.GetSettings().CompanyWebURL, 3))
        Me.templateTags.Add(New Tag("", ""))
        Me.templateTags.Add(New Tag("", ""))

        Dim letterDate As String = String.Format("", Now)
        Me.templateTags.Add(New Tag("", letterDate))

    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Runs validation and tag building, asks for an output file only when none is set, then fills
    ''' the template. Any exception ends the call with an error message and no rethrow.
    ''' </summary>
    Public Sub Generate()

        Try

            Me.ValidateSource()

            Me.BuildTags()

            ' If a subclass never sets TemplatePath, this stays String.Empty and Generate ends
            ' here without any message.
            If Me.templateSourcePath.Length <= 0 Then Return

            If Me.outputFilePath.Length <= 0 Then

                Const MS_WORD_EXTENSION As String = ""
                Const MS_WORD_FILTER As String = ""

                Using dialog As New SaveFileDialog

                With dialog

                    .FileName = Me.templateFileName
                    .DefaultExt = MS_WORD_EXTENSION
                    .Filter = MS_WORD_FILTER

                    If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        Application.DoEvents()
                        Me.outputFilePath = .FileName
                    Else
                        Return
                    End If

                End With
                End Using

            End If

            Me.LoadItemsIntoTemplate()

        Catch ex As System.Exception
            MessageBox.Show(ex.Message, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub LoadItemsIntoTemplate()

        Dim progressWindow As New Framework.Reports.ProgressForm(String.Empty)

        ' The bar has a Maximum of 5 and starts at 1. The Finally forces it to Maximum before
        ' closing, whether the fill succeeded or failed.
        progressWindow.ProgressIndicator.Maximum = 5

        progressWindow.Show()
        Application.DoEvents()

        Try

            progressWindow.ProgressIndicator.Value = 1

            WordDocumentHelper.FillTemplate(Me.templateSourcePath, Me.outputFilePath, Me.templateBookmarks, Me.templateTags, progressWindow)

            Application.DoEvents()

            ' The output is launched only if FillTemplate actually wrote the file, and its path
            ' goes into the argument string.
            If Not IO.File.Exists(Me.outputFilePath) Then Return

            Application.DoEvents()

            System.Diagnostics.Process.Start("", "" & Me.outputFilePath & """")

        Catch ex As Exception

            MessageBox.Show("" & System.Environment.NewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally

            progressWindow.ProgressIndicator.Value = progressWindow.ProgressIndicator.Maximum
            progressWindow.Hide()
            progressWindow.Close()
            progressWindow = Nothing

        End Try

    End Sub

#End Region

#Region "Private Delegates"

    Private Delegate Sub ExportDelegate()

#End Region

End Class
