' Base for template documents built from an applicant. Assigning the Applicant property reads the
' applicant's public properties by reflection, turns them into tags and appends them to the
' inherited Tags list. Subclasses assign Applicant in their constructors, after the base
' constructor has created that list, and then read Applicant for their own naming.
Imports Workforce.Templates

Friend MustInherit Class ApplicantDocumentBase
    Inherits TemplateDocument

#Region "Fields"

    Private _Applicant As Common.Business.Applicant = Nothing

#End Region

#Region "Constructors"

    Public Sub New(ByVal templateName As String)
        MyBase.New(templateName)
        Me.InitializeComponent()
    End Sub

#End Region

#Region "Properties"

    Protected Property Applicant() As Common.Business.Applicant
        Get
            Return _Applicant
        End Get
        Set(ByVal value As Common.Business.Applicant)
            _Applicant = value
            ' Each assignment appends another set of tags, and nothing removes the earlier ones.
            Me.LoadApplicantTagsInfo()
        End Set
    End Property

#End Region

#Region "Implementation"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' A property holding Nothing adds no tag. An error on one property shows its message, and the
    ''' loop goes on to the next property.
    ''' </summary>
    Private Sub LoadApplicantTagsInfo()

        Try

            If _Applicant Is Nothing Then Return

            Dim applicantProperties() As System.Reflection.PropertyInfo = _Applicant.GetType().GetProperties()

            Dim sequenceNumber As Integer = 1

            For Each propertyInfoItem As System.Reflection.PropertyInfo In applicantProperties

                Try

                    Dim tagName As String = propertyInfoItem.Name

                    Dim value As Object = propertyInfoItem.GetValue(Me._Applicant, Nothing)

                    If value IsNot Nothing Then

                        Dim tagValue As String = value.ToString()

                        ' A District property takes the district's Name. A Location property keeps
                        ' its ToString value but gets a name built from the property's 1-based
                        ' position, and that position also counts the properties skipped for
                        ' Nothing.
                        If propertyInfoItem.PropertyType Is GetType(Common.Business.District) Then
                            tagValue = Me._Applicant.District.Name
                        ElseIf propertyInfoItem.PropertyType Is GetType(Common.Business.Location) Then
                            tagName = "" & sequenceNumber.ToString()
                        End If

                        Const tagOpenBracket As String = ""
                        Const tagCloseBracket As String = ""

                        Me.Tags.Add(New Tag(tagOpenBracket & tagName & tagCloseBracket, tagValue))

                    End If

                    Application.DoEvents()

                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

                sequenceNumber += 1

            Next

        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
