' Holds one reference record and reaches the applicant and employee rows that carry its
' ReferenceID through database facades. The constructors fill the three scalar fields from
' arguments or from a typed schema row and start both related lists empty. Reading Applicants or
' Employees requeries by the current id and replaces the cached list, while the bulk remove and
' update methods walk whichever list was cached last. Save, Delete and Update only raise events
' for attached handlers.
Option Explicit On
Option Strict On


Namespace Common.Business
	<Serializable()> _
	Public Class Reference
    ' Class level variables
        Private m_ReferenceID As Integer = -1
        ''' <summary>
        ''' "--" defaults let ToString format a fresh instance; the id default of -1 is used
        ''' unchanged in related-row queries.
        ''' </summary>
        Private m_Name As String = "--"
        Private m_Notes As String = "--"


        ' Array Proxy class level variables
        Private m_ApplicantProxy As List(Of Applicant) = Nothing
        ''' <summary>
        ''' Holds whatever was last loaded or assigned; RemoveAllEmployees and UpdateAllEmployees
        ''' act on this list without requerying.
        ''' </summary>
        Private m_EmployeeProxy As List(Of Employee) = Nothing


        ''' <summary>
        ''' After initializers and the empty InitializeClass hook, both lists become empty, so bulk
        ''' methods on a new instance do nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            InitializeClass()


            ' For proxy, instantiate List to empty list
            m_ApplicantProxy = New List(Of Applicant)
            m_EmployeeProxy = New List(Of Employee)

        End Sub

        ''' <summary>
        ''' Overwrites all three fields and skips InitializeClass; a Nothing Name or Notes makes
        ''' ToString return "".
        ''' </summary>
        Public Sub New( _
         ByVal ReferenceID As Integer, _
         ByVal Name As String, _
         ByVal Notes As String _
         )

            ' Assign values to class level variables
            m_ReferenceID = ReferenceID
            m_Name = Name
            m_Notes = Notes


            ' For proxy, instantiate List to empty list
            m_ApplicantProxy = New List(Of Applicant)
            m_EmployeeProxy = New List(Of Employee)

        End Sub

        ''' <summary>
        ''' Copies the row's three columns into the fields; the row itself is not kept.
        ''' </summary>
        Public Sub New(ByVal row As Schema.ReferenceRow)
            MyBase.New()

            ' Assign values to class level variables from DataBase.Row
            m_ReferenceID = row.ReferenceID
            m_Name = row.Name
            m_Notes = row.Notes


            ' For proxy, instantiate List to empty list
            m_ApplicantProxy = New List(Of Applicant)
            m_EmployeeProxy = New List(Of Employee)

        End Sub

        ' Public properties
        Public Property ReferenceID() As Integer
            Get
                Return m_ReferenceID
            End Get
            Set(ByVal Value As Integer)
                m_ReferenceID = Value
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

        Public Property Notes() As String
            Get
                Return m_Notes
            End Get
            Set(ByVal Value As String)
                m_Notes = Value
            End Set
        End Property


        ' Array proxy property
        Public Property Applicants() As List(Of Applicant)
            Get
                ' Each read queries afresh, for id 7 "[ReferenceID]=7", and replaces the cache
                ' with the result.
                Dim dbProxyLoadArrayObj As Database.ApplicantFacade = New Database.ApplicantFacade
                Dim where As String = "[ReferenceID]=" & m_ReferenceID.ToString
                m_ApplicantProxy = dbProxyLoadArrayObj.GetApplicantListWhere(where)
                Return m_ApplicantProxy
            End Get
            Set(ByVal Value As List(Of Applicant))
                ' Replaces only the cache; the database is untouched.
                m_ApplicantProxy = Value
            End Set
        End Property
        Public Property Employees() As List(Of Employee)
            Get
                ' Same load-and-replace pattern against the employee facade.
                Dim dbProxyLoadArrayObj As Database.EmployeeFacade = New Database.EmployeeFacade
                Dim where As String = "[ReferenceID]=" & m_ReferenceID.ToString
                m_EmployeeProxy = dbProxyLoadArrayObj.GetEmployeeListWhere(where)
                Return m_EmployeeProxy
            End Get
            Set(ByVal Value As List(Of Employee))
                m_EmployeeProxy = Value
            End Set
        End Property


        ' Event handler property
        Public Event Create As ReferenceEventHandler
        Public Event Remove As ReferenceEventHandler
        Public Event Edit As ReferenceEventHandler

        ' Implementation

        Private Sub InitializeClass()
        End Sub

        ' Builds an ORDER BY clause with a quoted column name and a fixed direction
        Private Shared Function OrderByClause(ByVal ColumnName As String, ByVal ASC As String) As String
            ' Brackets are removed and one pair is added back, so a column name always sits inside
            ' a single pair of brackets.
            Dim column As String = If(ColumnName, "").Replace("[", "").Replace("]", "")
            ' DESC only when the trimmed value equals DESC ignoring case; every other value,
            ' Nothing included, falls back to ASC.
            Dim direction As String = If(String.Equals(Trim(ASC), "DESC", StringComparison.OrdinalIgnoreCase), "DESC", "ASC")
            Return " ORDER BY [" & column & "] " & direction
        End Function

        ' ArrayProxy OrderBy implementation
        Public Function OrderApplicantsBy( _
                        ByVal ColumnName As String, _
                        ByVal ASC As String) As List(Of Applicant)

            ' For proxy list, return loaded List in specific order
            Dim dbProxyLoadArrayObj As Database.ApplicantFacade = New Database.ApplicantFacade
            Dim where As String = ""
            ' For id 7, column Name and "desc" the facade gets "[ReferenceID]=7 ORDER BY [Name]
            ' DESC", and the ordered list becomes the cache.
            where = "[ReferenceID]=" & m_ReferenceID.ToString & OrderByClause(ColumnName, ASC)
            m_ApplicantProxy = dbProxyLoadArrayObj.GetApplicantListWhere(where)
            Return m_ApplicantProxy
        End Function
        Public Function OrderEmployeesBy( _
                        ByVal ColumnName As String, _
                        ByVal ASC As String) As List(Of Employee)

            ' For proxy list, return loaded List in specific order
            Dim dbProxyLoadArrayObj As Database.EmployeeFacade = New Database.EmployeeFacade
            Dim where As String = ""
            ' Same ordered query for employees, also replacing the cache.
            where = "[ReferenceID]=" & m_ReferenceID.ToString & OrderByClause(ColumnName, ASC)
            m_EmployeeProxy = dbProxyLoadArrayObj.GetEmployeeListWhere(where)
            Return m_EmployeeProxy
        End Function


        ' Event handler raise code
        Public Sub Save()
            ' With no Create handler attached this does nothing; storing the record depends on the
            ' subscriber.
            RaiseEvent Create(Me, New ReferenceEventArgs(Me))
        End Sub
        Public Sub Delete()
            RaiseEvent Remove(Me, New ReferenceEventArgs(Me))
        End Sub
        Public Sub Update()
            RaiseEvent Edit(Me, New ReferenceEventArgs(Me))
        End Sub


        ' Event handler public methods
        Public Sub CreateApplicant(ByVal sender As System.Object, ByVal e As ApplicantEventArgs)
            Dim dbProxyAddToArrayObj As Database.ApplicantFacade = New Database.ApplicantFacade
            ' Inserts the applicant carried in the event arguments; the cached list is not
            ' updated.
            dbProxyAddToArrayObj.InsertApplicant(e.Applicant)
        End Sub
        Public Sub RemoveApplicant(ByVal o As Applicant)
            Dim dbProxyRemoveFromArrayObj As Database.ApplicantFacade = New Database.ApplicantFacade
            ' Deletes by ApplicantID only; the item stays cached.
            dbProxyRemoveFromArrayObj.DeleteApplicant(o.ApplicantID)
        End Sub
        Public Sub RemoveAllApplicants()
            ' Runs RemoveApplicant for each cached applicant, one facade per item.
            m_ApplicantProxy.ForEach(AddressOf RemoveApplicant)
        End Sub
        Public Sub UpdateApplicant(ByVal o As Applicant)
            Dim dbProxyLoadArrayObj As Database.ApplicantFacade = New Database.ApplicantFacade
            dbProxyLoadArrayObj.UpdateApplicant(o)
        End Sub
        Public Sub UpdateAllApplicants()
            ' Writes each cached applicant back, so load Applicants first if the cache must
            ' reflect stored rows.
            m_ApplicantProxy.ForEach(AddressOf UpdateApplicant)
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
            ' Deletes every cached employee by id; the list itself is not cleared.
            m_EmployeeProxy.ForEach(AddressOf RemoveEmployee)
        End Sub
        Public Sub UpdateEmployee(ByVal o As Employee)
            Dim dbProxyLoadArrayObj As Database.EmployeeFacade = New Database.EmployeeFacade
            dbProxyLoadArrayObj.UpdateEmployee(o)
        End Sub
        Public Sub UpdateAllEmployees()
            m_EmployeeProxy.ForEach(AddressOf UpdateEmployee)
        End Sub

        ' Overridden ToString implementation
        Public Overrides Function ToString() As String
            ' A Nothing Name or Notes throws inside and is caught, giving ""; otherwise fields are
            ' joined as Name=value with "::" after each.
            Try
                Dim sb As New System.Text.StringBuilder
                sb.Append("ReferenceID=" & ReferenceID.ToString & "::")
                sb.Append("Name=" & Name.ToString & "::")
                sb.Append("Notes=" & Notes.ToString & "::")

                Return sb.ToString
            Catch ex As Exception
                Return ""
            End Try
        End Function

    End Class
End Namespace
