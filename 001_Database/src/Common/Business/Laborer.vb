' Maps one row of the [Laborer] table to an ID and a name, and reaches the employees carrying that
' LaborerID through EmployeeFacade. The Employees getter and OrderEmployeesBy each query afresh
' with a "[LaborerID]=n" filter and store the result in a proxy list. RemoveAllEmployees and
' UpdateAllEmployees walk that list, so one of those reads must come first for the cascade to
' touch anything. Save, Delete and Update only raise the Create, Remove and Edit events.
Imports Database
Imports Schema

Namespace Common.Business


    ' Represents the Types of "Laborer" stored in the [Laborer] Table.  
    ' Each Employee will be assigned a Laborer
    <Serializable()> _
    Public Class Laborer
        'Represents the PK of Table
        Private m_LaborerID As Integer = -1
        Private m_Name As String = "--"
        ''' <summary>
        ''' Starts empty in every constructor and is replaced on each Employees read or
        ''' OrderEmployeesBy call. Assigning Nothing through the setter makes the cascade methods
        ''' throw.
        ''' </summary>
        Private m_EmployeeProxy As List(Of Employee) = Nothing

#Region " Constructors "

        ''' <summary>
        ''' Leaves LaborerID at -1, so an Employees read made before an ID is set filters on
        ''' "[LaborerID]=-1".
        ''' </summary>
        Public Sub New()
            Call InitializeClass()
            m_EmployeeProxy = New List(Of Employee)
        End Sub

        Public Sub New(ByVal LaborerID As Integer, ByVal Name As String)
            m_LaborerID = LaborerID
            m_Name = Name
            m_EmployeeProxy = New List(Of Employee)
        End Sub


        Public Sub New(ByVal row As LaborerRow)
            m_LaborerID = row.LaborerID
            m_Name = row.Name
            m_EmployeeProxy = New List(Of Employee)
        End Sub


#End Region

#Region " Properties "

        Public Property LaborerID() As Integer
            Get
                Return m_LaborerID
            End Get
            Set(ByVal Value As Integer)
                m_LaborerID = Value
            End Set
        End Property


        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal Value As String)
                m_Name = Value
            End Set
        End Property

        ' Navigation Property
        Public Property Employees() As List(Of Employee)
            Get
                ' Queries on every read rather than reusing the proxy, so two reads make two
                ' facade calls and can return different lists.
                Dim facade As New EmployeeFacade
                Dim sWhere As String = "[LaborerID]=" & m_LaborerID.ToString
                m_EmployeeProxy = facade.GetEmployeeListWhere(sWhere)

                Return m_EmployeeProxy
            End Get
            Set(ByVal Value As List(Of Employee))
                m_EmployeeProxy = Value
            End Set
        End Property


#End Region

#Region " Events "

        Public Event Create As LaborerEventHandler
        Public Event Remove As LaborerEventHandler
        Public Event Edit As LaborerEventHandler

#End Region

#Region " Dispose Logic "

        Private Sub InitializeClass()
        End Sub

#End Region

#Region " Business Methods "

        ' Retrieves a specific list of Employees from the DB based on sort directives
        Public Function OrderEmployeesBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Employee)
            Dim facade As New EmployeeFacade
            Dim sWhere As String = ""
            ' For LaborerID 4 and ("Name", "Desc"), this builds "[LaborerID]=4 ORDER BY [Name]
            ' DESC".
            sWhere = "[LaborerID]=" & m_LaborerID.ToString & " ORDER BY " & SafeOrderBy(ColumnName, ASC)
            m_EmployeeProxy = facade.GetEmployeeListWhere(sWhere)

            Return m_EmployeeProxy
        End Function

        ' Quotes the column name and restricts the direction to ASC or DESC
        Private Shared Function SafeOrderBy(ByVal ColumnName As String, ByVal ASC As String) As String
            ' Trims the name, removes leading '[' and trailing ']' characters, and doubles any
            ' inner ']', so "a]b" ends up as "[a]]b]".
            Dim col As String = If(ColumnName, "").Trim().TrimStart("["c).TrimEnd("]"c).Replace("]", "]]")
            ' Anything other than DESC, ignoring letter case and surrounding spaces, falls back to
            ' ASC, and so does Nothing.
            Dim dir As String = If(String.Equals(If(ASC, "").Trim(), "DESC", StringComparison.OrdinalIgnoreCase), "DESC", "ASC")
            Return "[" & col & "] " & dir
        End Function


        Public Sub Save()
            RaiseEvent Create(Me, New LaborerEventArgs(Me))
        End Sub


        Public Sub Delete()
            RaiseEvent Remove(Me, New LaborerEventArgs(Me))
        End Sub

        Public Sub Update()
            RaiseEvent Edit(Me, New LaborerEventArgs(Me))
        End Sub


#End Region

#Region " Cascade CRUD Methods "

        ''' <summary>
        ''' Its signature fits an event handler. It inserts the employee carried by the event args
        ''' and does not add it to the proxy.
        ''' </summary>
        Public Sub CreateEmployee(ByVal sender As Object, ByVal e As EmployeeEventArgs)
            Dim facade As New EmployeeFacade
            facade.InsertEmployee(e.Employee)
        End Sub

        Public Sub RemoveEmployee(ByVal o As Employee)
            Dim facade As New EmployeeFacade
            facade.DeleteEmployee(o.EmployeeID)
        End Sub


        Public Sub RemoveAllEmployees()
            ' Works only on the cached proxy: if Employees was never read, this loops over an
            ' empty list and deletes nothing.
            m_EmployeeProxy.ForEach(AddressOf RemoveEmployee)
        End Sub


        Public Sub UpdateEmployee(ByVal o As Employee)
            Dim facade As New EmployeeFacade
            facade.UpdateEmployee(o)
        End Sub


        Public Sub UpdateAllEmployees()
            m_EmployeeProxy.ForEach(AddressOf UpdateEmployee)
        End Sub


#End Region

#Region " ToString "

        Public Overrides Function ToString() As String

            Try
                Dim str As New System.Text.StringBuilder

                str.Append("LaborerID=" + LaborerID.ToString + "::")
                ' If Name is Nothing, this line throws and the Catch returns an empty string
                ' instead of partial text.
                str.Append("Name=" + Name.ToString + "::")

                Return str.ToString

            Catch ex As Exception
                Return ""
            End Try

        End Function


#End Region

    End Class

End Namespace
