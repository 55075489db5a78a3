' Base for template documents built from an employee. Assigning the Employee property reflects
' over the employee's public properties and appends one tag, with 3 as the third Tag argument, for
' each value that is not Nothing. Related business objects are reduced to their Name, and the
' salary column is formatted as currency. Subclasses assign Employee in their constructors, after
' the base constructor has created the Tags list.
Imports Workforce.Templates

Friend MustInherit Class EmployeeDocumentBase
    Inherits TemplateDocument

#Region "Fields"

    Private _Employee As Common.Business.Employee = Nothing

#End Region

#Region "Constructors"

    Public Sub New(ByVal templateName As String)
        MyBase.New(templateName)
        Me.InitializeComponent()
    End Sub

#End Region

#Region "Properties"

    Protected Property Employee() As Common.Business.Employee
        Get
            Return _Employee
        End Get
        Set(ByVal value As Common.Business.Employee)
            _Employee = value
            ' Each assignment appends a full new set of tags, and the earlier ones are never
            ' removed.
            Me.LoadEmployeeTagsInfo()
        End Set
    End Property

#End Region

#Region "Implementation"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

    End Sub

#End Region

#Region "Methods"

    Private Sub LoadEmployeeTagsInfo()

        Try
            ' Every failure is swallowed. An error on one property skips only that property, and
            ' an error outside the loop ends loading silently.
            If _Employee Is Nothing Then Return

            Dim employeeProperties() As System.Reflection.PropertyInfo = _Employee.GetType().GetProperties()

            Dim sequenceNumber As Integer = 1

            Dim tagImportance As Integer = 3

            For Each propertyInfoItem As System.Reflection.PropertyInfo In employeeProperties

                Try

                    Dim tagName As String = propertyInfoItem.Name

                    Dim value As Object = propertyInfoItem.GetValue(_Employee, Nothing)

                    If value IsNot Nothing Then

                        Dim tagValue As String = value.ToString()

                        ' Each type check takes the Name of a fixed employee property, not of the
                        ' property being read. So any Employee-typed property yields
                        ' Supervisor.Name, and a Status-typed property yields Status.Name, or
                        ' W4.Name when its name contains W4.
                        If propertyInfoItem.PropertyType Is GetType(Common.Business.District) Then
                            tagValue = Me._Employee.District.Name
                        ElseIf propertyInfoItem.PropertyType Is GetType(Common.Business.City) Then
                            tagValue = Me._Employee.City.Name
                        ElseIf propertyInfoItem.PropertyType Is GetType(Common.Business.Department) Then
                            tagValue = Me._Employee.Department.Name
                        ElseIf propertyInfoItem.PropertyType Is GetType(Common.Business.Position) Then
                            tagValue = Me._Employee.Position.Name
                        ElseIf propertyInfoItem.PropertyType Is GetType(Common.Business.Location) Then
                            tagValue = Me._Employee.Location.Name
                        ElseIf propertyInfoItem.PropertyType Is GetType(Common.Business.Employee) Then
                            tagValue = Me._Employee.Supervisor.Name
                        ElseIf propertyInfoItem.PropertyType Is GetType(Common.Business.Status) Then
                            tagValue = Me._Employee.Status.Name
                            If tagName.Contains("W4") Then
                                tagValue = Me._Employee.W4.Name
                            End If
                        ElseIf propertyInfoItem.PropertyType Is GetType(Common.Business.VeteranType) Then
                            tagValue = Me._Employee.VeteranType.Name
                        ElseIf propertyInfoItem.PropertyType Is GetType(Common.Business.Code) Then
                            tagValue = Me._Employee.Code.Name
                        End If

                        ' The property name must equal the salary column name. The value goes
                        ' through CDbl, so 45000 shows as $45000.00, with up to five decimals
                        ' kept.
                        If tagName = Database.Columns.Employee.Salary Then
                            tagValue = String.Format("{0:$0.00###}", CDbl(value))
                        End If

                        Const tagOpenBracket As String = ""
                        Const tagCloseBracket As String = ""

                        Me.Tags.Add(New Tag(tagOpenBracket & tagName & tagCloseBracket, tagValue, tagImportance))

                    End If

                    Application.DoEvents()

                Catch ex As Exception
                    'Do nothing
                End Try

                sequenceNumber += 1

            Next

        Catch ex As Exception
        End Try

    End Sub

#End Region

End Class
