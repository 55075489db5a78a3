' Holds one position record in memory and reaches its related application, employee and succession
' rows through database facades. Fields start with sentinel defaults. Each of the three
' constructors fills them either from arguments or from a typed schema row, then sets the three
' related lists to empty. Reading a related-list property always requeries by the current
' PositionID and replaces the cached list, and the bulk update and remove methods then work on
' whatever list was cached last. Save, Delete and Update only raise events, so storing the
' position itself is left to whatever handlers are attached.
Option Explicit On
Option Strict On

Imports System.ComponentModel

Namespace Common.Business
	<Serializable()> _
	Public Class Position
    ' Class level variables
        Private m_PositionID As Integer = -1
        Private m_BaseSalary As Double = 0
        ''' <summary>
        ''' Taken from the clock when the instance is built, so an instance made with the
        ''' parameterless constructor carries its creation time until another value is assigned.
        ''' </summary>
        Private m_DateStamp As DateTime = Now()
        ''' <summary>
        ''' "--" instead of Nothing lets ToString format a fresh instance without hitting a Nothing
        ''' string.
        ''' </summary>
        Private m_Description As String = "--"
        Private m_Grade As Integer = 0
        Private m_Name As String = "--"
        Private m_Points As Integer = 0


        ' Array Proxy class level variables
        Private m_ApplicationProxy As List(Of Application) = Nothing
        ''' <summary>
        ''' These caches hold the list last loaded or assigned. RemoveAll and UpdateAll methods
        ''' iterate them, so they act on that snapshot and not on a fresh query.
        ''' </summary>
        Private m_EmployeeProxy As List(Of Employee) = Nothing
        Private m_SuccessionProxy As List(Of Succession) = Nothing


        ''' <summary>
        ''' Field initializers run first, then the empty InitializeClass hook, then the Nothing list
        ''' fields become empty lists, so bulk methods on a new instance iterate nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            InitializeClass()


            ' For proxy, instantiate List to empty list
            m_ApplicationProxy = New List(Of Application)
            m_EmployeeProxy = New List(Of Employee)
            m_SuccessionProxy = New List(Of Succession)

        End Sub

        ''' <summary>
        ''' Overwrites every scalar default with the arguments and does not call InitializeClass;
        ''' strings are kept as given, so a Nothing Description or Name makes ToString return an
        ''' empty string.
        ''' </summary>
        Public Sub New( _
         ByVal PositionID As Integer, _
         ByVal BaseSalary As Double, _
         ByVal DateStamp As DateTime, _
         ByVal Description As String, _
         ByVal Grade As Integer, _
         ByVal Name As String, _
         ByVal Points As Integer _
         )

            ' Assign values to class level variables
            m_PositionID = PositionID
            m_BaseSalary = BaseSalary
            m_DateStamp = DateStamp
            m_Description = Description
            m_Grade = Grade
            m_Name = Name
            m_Points = Points


            ' For proxy, instantiate List to empty list
            m_ApplicationProxy = New List(Of Application)
            m_EmployeeProxy = New List(Of Employee)
            m_SuccessionProxy = New List(Of Succession)

        End Sub

        ''' <summary>
        ''' Copies each column of the typed row into the matching field, so the instance mirrors the
        ''' stored record; no reference to the row is kept.
        ''' </summary>
        Public Sub New(ByVal row As Schema.PositionRow)
            MyBase.New()

            ' Assign values to class level variables from DataBase.Row
            m_PositionID = row.PositionID
            m_BaseSalary = row.BaseSalary
            m_DateStamp = row.DateStamp
            m_Description = row.Description
            m_Grade = row.Grade
            m_Name = row.Name
            m_Points = row.Points


            ' For proxy, instantiate List to empty list
            m_ApplicationProxy = New List(Of Application)
            m_EmployeeProxy = New List(Of Employee)
            m_SuccessionProxy = New List(Of Succession)

        End Sub

        ' Public properties
        Public Property PositionID() As Integer
            Get
                Return m_PositionID
            End Get
            Set(ByVal Value As Integer)
                m_PositionID = Value
            End Set
        End Property

        Public Property BaseSalary() As Double
            Get
                Return m_BaseSalary
            End Get
            Set(ByVal Value As Double)
                m_BaseSalary = Value
            End Set
        End Property

        Public Property DateStamp() As DateTime
            Get
                Return m_DateStamp
            End Get
            Set(ByVal Value As DateTime)
                m_DateStamp = Value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return m_Description
            End Get
            Set(ByVal Value As String)
                m_Description = Value
            End Set
        End Property

        Public Property Grade() As Integer
            Get
                Return m_Grade
            End Get
            Set(ByVal Value As Integer)
                m_Grade = Value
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

        Public Property Points() As Integer
            Get
                Return m_Points
            End Get
            Set(ByVal Value As Integer)
                m_Points = Value
            End Set
        End Property


        ' Array proxy property
        Public Property Applications() As List(Of Application)
            Get
                ' Every read builds a new facade and queries by the current id, for id 12
                ' "[PositionID]=12", then replaces the cache with the result. Repeated reads
                ' therefore hit the database each time, and a list obtained earlier is no longer
                ' the cached one.
                Dim dbProxyLoadArrayObj As Database.ApplicationFacade = New Database.ApplicationFacade
                Dim where As String = "[PositionID]=" & m_PositionID.ToString
                m_ApplicationProxy = dbProxyLoadArrayObj.GetApplicationListWhere(where)
                Return m_ApplicationProxy
            End Get
            Set(ByVal Value As List(Of Application))
                ' Only swaps the cached list; nothing is written to the database until an
                ' UpdateAll or RemoveAll method walks it.
                m_ApplicationProxy = Value
            End Set
        End Property
        Public Property Employees() As List(Of Employee)
            Get
                ' Same load-and-replace pattern as Applications, against the employee facade.
                Dim dbProxyLoadArrayObj As Database.EmployeeFacade = New Database.EmployeeFacade
                Dim where As String = "[PositionID]=" & m_PositionID.ToString
                m_EmployeeProxy = dbProxyLoadArrayObj.GetEmployeeListWhere(where)
                Return m_EmployeeProxy
            End Get
            Set(ByVal Value As List(Of Employee))
                m_EmployeeProxy = Value
            End Set
        End Property
        Public Property Successions() As List(Of Succession)
            Get
                ' Same load-and-replace pattern, against the succession facade.
                Dim dbProxyLoadArrayObj As Database.SuccessionFacade = New Database.SuccessionFacade
                Dim where As String = "[PositionID]=" & m_PositionID.ToString
                m_SuccessionProxy = dbProxyLoadArrayObj.GetSuccessionListWhere(where)
                Return m_SuccessionProxy
            End Get
            Set(ByVal Value As List(Of Succession))
                m_SuccessionProxy = Value
            End Set
        End Property


        ' Event handler property
        Public Event Create As PositionEventHandler
        Public Event Remove As PositionEventHandler
        Public Event Edit As PositionEventHandler

        ' Implementation

        Private Sub InitializeClass()
        End Sub

        ' Builds an ORDER BY clause with a quoted column name and a fixed direction
        Private Shared Function OrderByClause(ByVal ColumnName As String, ByVal ASC As String) As String
            ' Square brackets are stripped before the name is wrapped in a single pair, so
            ' "Grade]" still ends up as [Grade]; a Nothing name is treated as empty.
            Dim column As String = If(ColumnName, "").Replace("[", "").Replace("]", "")
            ' Only a value that trims to DESC, in any letter case, gives DESC; anything else,
            ' including Nothing, gives ASC, so " desc " with Grade yields " ORDER BY [Grade]
            ' DESC".
            Dim direction As String = If(String.Equals(Trim(ASC), "DESC", StringComparison.OrdinalIgnoreCase), "DESC", "ASC")
            Return " ORDER BY [" & column & "] " & direction
        End Function

        ' ArrayProxy OrderBy implementation
        Public Function OrderApplicationsBy( _
                        ByVal ColumnName As String, _
                        ByVal ASC As String) As List(Of Application)

            ' For proxy list, return loaded List in specific order
            Dim dbProxyLoadArrayObj As Database.ApplicationFacade = New Database.ApplicationFacade
            Dim where As String = ""
            ' The ORDER BY is appended to the filter text itself, so for id 12, column Name and
            ' "ASC" the facade receives "[PositionID]=12 ORDER BY [Name] ASC"; the ordered result
            ' also becomes the new cache.
            where = "[PositionID]=" & m_PositionID.ToString & OrderByClause(ColumnName, ASC)
            m_ApplicationProxy = dbProxyLoadArrayObj.GetApplicationListWhere(where)
            Return m_ApplicationProxy
        End Function
        Public Function OrderEmployeesBy( _
                        ByVal ColumnName As String, _
                        ByVal ASC As String) As List(Of Employee)

            ' For proxy list, return loaded List in specific order
            Dim dbProxyLoadArrayObj As Database.EmployeeFacade = New Database.EmployeeFacade
            Dim where As String = ""
            ' Same construction as for applications, filtered by PositionID against the employee
            ' facade.
            where = "[PositionID]=" & m_PositionID.ToString & OrderByClause(ColumnName, ASC)
            m_EmployeeProxy = dbProxyLoadArrayObj.GetEmployeeListWhere(where)
            Return m_EmployeeProxy
        End Function
        Public Function OrderSuccessionsBy( _
                        ByVal ColumnName As String, _
                        ByVal ASC As String) As List(Of Succession)

            ' For proxy list, return loaded List in specific order
            Dim dbProxyLoadArrayObj As Database.SuccessionFacade = New Database.SuccessionFacade
            Dim where As String = ""
            ' Same construction, against the succession facade.
            where = "[PositionID]=" & m_PositionID.ToString & OrderByClause(ColumnName, ASC)
            m_SuccessionProxy = dbProxyLoadArrayObj.GetSuccessionListWhere(where)
            Return m_SuccessionProxy
        End Function


        ' Event handler raise code
        Public Sub Save()
            ' RaiseEvent with no subscribers does nothing, so Save stores nothing unless a Create
            ' handler is attached; the handler receives this instance inside PositionEventArgs.
            RaiseEvent Create(Me, New PositionEventArgs(Me))
        End Sub
        Public Sub Delete()
            RaiseEvent Remove(Me, New PositionEventArgs(Me))
        End Sub
        Public Sub Update()
            RaiseEvent Edit(Me, New PositionEventArgs(Me))
        End Sub


        ' Event handler public methods
        Public Sub CreateApplication(ByVal sender As System.Object, ByVal e As ApplicationEventArgs)
            ' The (sender, e) signature fits an event-handler slot. It inserts the application
            ' carried in e through a new facade and leaves the cached list unchanged.
            Dim dbProxyAddToArrayObj As Database.ApplicationFacade = New Database.ApplicationFacade
            dbProxyAddToArrayObj.InsertApplication(e.Application)
        End Sub
        Public Sub RemoveApplication(ByVal o As Application)
            Dim dbProxyRemoveFromArrayObj As Database.ApplicationFacade = New Database.ApplicationFacade
            ' Deletes by ApplicationID alone; the item stays in the cached list.
            dbProxyRemoveFromArrayObj.DeleteApplication(o.ApplicationID)
        End Sub
        Public Sub RemoveAllApplications()
            ' Calls RemoveApplication once per cached item, one facade per call; on a new instance
            ' the list is empty and nothing is deleted.
            m_ApplicationProxy.ForEach(AddressOf RemoveApplication)
        End Sub
        Public Sub UpdateApplication(ByVal o As Application)
            Dim dbProxyLoadArrayObj As Database.ApplicationFacade = New Database.ApplicationFacade
            dbProxyLoadArrayObj.UpdateApplication(o)
        End Sub
        Public Sub UpdateAllApplications()
            ' Writes each cached application back in list order, so read Applications or
            ' OrderApplicationsBy first if the cache must match the stored rows.
            m_ApplicationProxy.ForEach(AddressOf UpdateApplication)
        End Sub
        Public Sub CreateEmployee(ByVal sender As System.Object, ByVal e As EmployeeEventArgs)
            Dim dbProxyAddToArrayObj As Database.EmployeeFacade = New Database.EmployeeFacade
            dbProxyAddToArrayObj.InsertEmployee(e.Employee)
        End Sub
        Public Sub RemoveEmployee(ByVal o As Employee)
            Dim dbProxyRemoveFromArrayObj As Database.EmployeeFacade = New Database.EmployeeFacade
            dbProxyRemoveFromArrayObj.DeleteEmployee(o.EmployeeID)
        End Sub
        Public Sub RemoveAllEmployees()
            ' Deletes each cached employee by EmployeeID without emptying the cache.
            m_EmployeeProxy.ForEach(AddressOf RemoveEmployee)
        End Sub
        Public Sub UpdateEmployee(ByVal o As Employee)
            Dim dbProxyLoadArrayObj As Database.EmployeeFacade = New Database.EmployeeFacade
            dbProxyLoadArrayObj.UpdateEmployee(o)
        End Sub
        Public Sub UpdateAllEmployees()
            ' Writes back each employee in the cache, in list order.
            m_EmployeeProxy.ForEach(AddressOf UpdateEmployee)
        End Sub
        Public Sub CreateSuccession(ByVal sender As System.Object, ByVal e As SuccessionEventArgs)
            Dim dbProxyAddToArrayObj As Database.SuccessionFacade = New Database.SuccessionFacade
            dbProxyAddToArrayObj.InsertSuccession(e.Succession)
        End Sub
        Public Sub RemoveSuccession(ByVal o As Succession)
            Dim dbProxyRemoveFromArrayObj As Database.SuccessionFacade = New Database.SuccessionFacade
            dbProxyRemoveFromArrayObj.DeleteSuccession(o.SuccessionID)
        End Sub
        Public Sub RemoveAllSuccessions()
            ' Deletes each cached succession by SuccessionID; the cache keeps the items.
            m_SuccessionProxy.ForEach(AddressOf RemoveSuccession)
        End Sub
        Public Sub UpdateSuccession(ByVal o As Succession)
            Dim dbProxyLoadArrayObj As Database.SuccessionFacade = New Database.SuccessionFacade
            dbProxyLoadArrayObj.UpdateSuccession(o)
        End Sub
        Public Sub UpdateAllSuccessions()
            m_SuccessionProxy.ForEach(AddressOf UpdateSuccession)
        End Sub

        ' Overridden ToString implementation
        Public Overrides Function ToString() As String
            ' Any exception while formatting, such as a Nothing Description or Name, is swallowed
            ' and gives "". Otherwise each field appears as Name=value followed by "::", including
            ' after the last one.
            Try
                Dim sb As New System.Text.StringBuilder
                sb.Append("PositionID=" & PositionID.ToString & "::")
                sb.Append("BaseSalary=" & BaseSalary.ToString & "::")
                sb.Append("DateStamp=" & DateStamp.ToString & "::")
                sb.Append("Description=" & Description.ToString & "::")
                sb.Append("Grade=" & Grade.ToString & "::")
                sb.Append("Name=" & Name.ToString & "::")
                sb.Append("Points=" & Points.ToString & "::")

                Return sb.ToString
            Catch ex As Exception
                Return ""
            End Try
        End Function

    End Class
End Namespace
