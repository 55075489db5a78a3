Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports System.Collections

Namespace Common.Business
    ''' <summary>
    ''' Business object for one plan and the Employees on it. Employees is reloaded from the
    ''' database on every read and on every OrderEmployeesBy call. RemoveAllEmployees and
    ''' UpdateAllEmployees use only the list held at that moment.
    ''' </summary>
    <Serializable()> _
    Public Class Plan

        'member variables
        Private m_PlanID As Integer = -1
        ''' <summary>
        ''' A new Plan has ID -1 and Name "--" until they are set. With ID -1, Employees queries
        ''' "[PlanID]=-1".
        ''' </summary>
        Private m_Name As String = "--"

        Private m_EmployeeProxy As List(Of Employee) = Nothing

        'constructors
        ''' <summary>
        ''' New
        ''' </summary>
        ''' <remarks>
        ''' Creates a new instance of the Plan
        ''' class.
        ''' </remarks>
        Public Sub New()
            Me.InitializeClass()
            ' An empty list keeps RemoveAllEmployees and UpdateAllEmployees from failing before
            ' Employees has been read, though they then do nothing.
            m_EmployeeProxy = New List(Of Employee)
        End Sub


        ''' <summary>
        ''' New
        ''' </summary>
        ''' <remarks>
        ''' Creates a new instance of the Plan
        ''' class using the passed values.
        ''' </remarks>
        Public Sub New(ByVal PlanID As Integer, ByVal Name As String)
            m_PlanID = PlanID
            m_Name = Name
            m_EmployeeProxy = New List(Of Employee)
        End Sub

        ''' <summary>
        ''' New
        ''' </summary>
        ''' <remarks>
        ''' Creates a new instance of the Plan
        ''' class using the values from a Schema.PlanRow
        ''' </remarks>
        Public Sub New(ByVal row As Schema.PlanRow)
            m_PlanID = row.PlanID
            m_Name = row.Name
            m_EmployeeProxy = New List(Of Employee)
        End Sub

        ''' <summary>
        ''' PlanID
        ''' </summary>
        ''' <remarks>
        ''' Gets or sets the value for the PlanID field.
        ''' </remarks>
        Public Property PlanID() As Integer
            Get
                Return m_PlanID
            End Get
            Set(ByVal value As Integer)
                m_PlanID = value
            End Set
        End Property
        ''' <summary>
        ''' Name
        ''' </summary>
        ''' <remarks>
        ''' Gets or sets the value for the Name field.
        ''' </remarks>
        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal value As String)
                m_Name = value
            End Set
        End Property

        ''' <summary>
        ''' Employees
        ''' </summary>
        ''' <remarks>
        ''' Gets a List(Of Employee) of related Employees.
        ''' </remarks>
        ''' <value>List(Of Employee)</value>
        ''' <returns>List(Of Employee)</returns>
        Public Property Employees() As List(Of Employee)
            Get

                ' Every get runs a new query, so a list given to the setter is lost on the next
                ' read. Call UpdateAllEmployees or RemoveAllEmployees before reading Employees
                ' again.
                Dim objEmployeeFacade As New Database.EmployeeFacade
                ' For PlanID 9 the criteria is "[PlanID]=9".
                Dim sCriteria As String = "[PlanID]=" + m_PlanID.ToString()

                m_EmployeeProxy = objEmployeeFacade.GetEmployeeListWhere(sCriteria)
                Return m_EmployeeProxy
            End Get
            Set(ByVal value As List(Of Employee))
                m_EmployeeProxy = value
            End Set
        End Property

        ''' <summary>
        ''' Create
        ''' </summary>
        ''' <remarks>
        ''' Raised when the object is ready to be 
        ''' saved to the database.
        ''' </remarks>
        Public Event Create As PlanEventHandler

        ''' <summary>
        ''' Remove
        ''' </summary>
        ''' <remarks>
        ''' Raised when the object is ready to be 
        ''' removed from the database.
        ''' </remarks>
        Public Event Remove As PlanEventHandler

        ''' <summary>
        ''' Edit
        ''' </summary>
        ''' <remarks>
        ''' Raised when the object is ready to be 
        ''' edited in the database.
        ''' </remarks>
        Public Event Edit As PlanEventHandler

        'private methods

        ''' <summary>
        ''' InitializeClass
        ''' </summary>
        ''' <remarks>
        ''' An empty method set up for any
        ''' initialization code that needs to be called.
        ''' </remarks>
        Private Sub InitializeClass()
        End Sub

        'public methods        

        ''' <summary>
        ''' OrderEmployeesBy
        ''' </summary>
        ''' <remarks>
        ''' Returns a Generic List of Employees ordered by the column name specified.
        ''' </remarks>
        ''' <returns>List(Of Employee)</returns>
        Public Function OrderEmployeesBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Employee)
            Dim objEmployeeFacade As New Database.EmployeeFacade
            Dim sCriteria As String = ""
            ' ColumnName and ASC are placed into the SQL text unchanged, so this check must run
            ' before the concatenation. Only letters, digits, underscores, square brackets, dots,
            ' commas and spaces are accepted, and Nothing is read as an empty string. ColumnName
            ' "[HireDate]" with ASC "DESC" gives "[PlanID]=9 ORDER BY [HireDate] DESC".
            If Not Regex.IsMatch(If(ColumnName, ""), "^[\w\[\]\., ]*$") OrElse Not Regex.IsMatch(If(ASC, ""), "^[\w\[\]\., ]*$") Then
                Throw New ArgumentException("Invalid sort expression.")
            End If
            'This allows the user to specify multiple columns to sort by
            sCriteria += "[PlanID]=" + m_PlanID.ToString() + " ORDER BY " + ColumnName + " " + ASC

            ' The ordered list replaces the held one and is what the bulk methods act on next.
            m_EmployeeProxy = objEmployeeFacade.GetEmployeeListWhere(sCriteria)
            Return m_EmployeeProxy
        End Function

        ''' <summary>
        ''' Save
        ''' </summary>
        ''' <remarks>
        ''' Raises the Create Event. 
        ''' </remarks>
        Public Sub Save()
            ' RaiseEvent is silent when nothing handles Create, so Save, like Delete and Update,
            ' needs a handler attached to have any effect.
            RaiseEvent Create(Me, New PlanEventArgs(Me))
        End Sub


        ''' <summary>
        ''' Delete
        ''' </summary>
        ''' <remarks>
        ''' Raises the Remove Event. 
        ''' </remarks>
        Public Sub Delete()

            RaiseEvent Remove(Me, New PlanEventArgs(Me))
        End Sub


        ''' <summary>
        ''' Update
        ''' </summary>
        ''' <remarks>
        ''' Raises the Edit Event. 
        ''' </remarks>
        Public Sub Update()

            RaiseEvent Edit(Me, New PlanEventArgs(Me))
        End Sub

        'COLLECTION RELATION METHODS


        ''' <summary>
        ''' CreateEmployee
        ''' </summary>
        ''' <remarks>
        ''' This handles the create event for 
        ''' a related Employee and inserts it into the database.
        ''' </remarks>
        Public Sub CreateEmployee(ByVal sender As Object, ByVal e As EmployeeEventArgs)
            ' Fits the event handler signature so it can be attached to an Employee's Create
            ' event. It inserts e.Employee without setting its PlanID.
            Dim objEmployeeFacade As New Database.EmployeeFacade
            objEmployeeFacade.InsertEmployee(e.Employee)
        End Sub

        ''' <summary>
        ''' RemoveEmployee
        ''' </summary>
        ''' <remarks>
        ''' Deletes a related Employee from the database.
        ''' </remarks>
        Public Sub RemoveEmployee(ByVal o As Employee)
            'delete the record
            Dim objEmployeeFacade As New Database.EmployeeFacade
            ' This deletes the Employee record itself by EmployeeID, and does not just remove it
            ' from this Plan.
            objEmployeeFacade.DeleteEmployee(o.EmployeeID)
        End Sub

        ''' <summary>
        ''' RemoveAllEmployees
        ''' </summary>
        ''' <remarks>
        ''' Deletes all loaded related Employees 
        ''' from the database.
        ''' </remarks>
        Public Sub RemoveAllEmployees()
            ' Deletes one at a time. If a delete throws, the loop stops and the earlier deletes
            ' are not undone.
            m_EmployeeProxy.ForEach(AddressOf RemoveEmployee)
        End Sub

        ''' <summary>
        ''' UpdateEmployee
        ''' </summary>
        ''' <remarks>
        ''' Saves a related Employee to the database.
        ''' </remarks>
        Public Sub UpdateEmployee(ByVal o As Employee)
            Dim objEmployeeFacade As New Database.EmployeeFacade
            objEmployeeFacade.UpdateEmployee(o)
        End Sub

        ''' <summary>
        ''' UpdateAllEmployees
        ''' </summary>
        ''' <remarks>
        ''' Saves all loaded related Employees 
        ''' to the database.
        ''' </remarks>
        Public Sub UpdateAllEmployees()
            m_EmployeeProxy.ForEach(AddressOf UpdateEmployee)
        End Sub

        ''' <summary>
        ''' ToString
        ''' </summary>
        ''' <remarks>
        ''' Returns a string that represents the Plan.
        ''' </remarks>
        ''' <returns>System.String</returns>
        Public Overrides Function ToString() As String
            Dim sValue As String
            ' A Name of Nothing makes the whole result "" instead of a partial string. For ID 9
            ' and Name "Basic" the result is "PlanID=9::Name=Basic::".
            Try
                Dim sb As New System.Text.StringBuilder
                sb.Append("PlanID=" + PlanID.ToString() + "::")
                sb.Append("Name=" + Name.ToString() + "::")
                sValue = sb.ToString()
            Catch ex As System.Exception
                sValue = ""
            End Try
            Return sValue
        End Function

    End Class

End Namespace
