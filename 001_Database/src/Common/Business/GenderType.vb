' Maps one row of the [GenderType] table to an ID and a name, and reaches the applicants and
' employees that carry that ID through ApplicantFacade and EmployeeFacade. The Applicants and
' Employees getters and the two OrderBy methods each run a fresh query with a "[GenderTypeID]=n"
' filter and store the result in a proxy list. RemoveAll and UpdateAll walk whatever that proxy
' holds at the time, so one of those reads must come first. Save, Delete and Update only raise the
' Create, Remove and Edit events, and do nothing else when no handler is attached.
Imports Database
Imports Schema

Namespace Common.Business


    ' Represents the Types of "Gender" stored in the [GenderType] Table.  
    ' Each Applicant will be assigned a Gender and each Employee assigned a Gender as well
    <Serializable()> _
    Public Class GenderType
        'Represents the PK of Table
        Private m_GenderTypeID As Integer = -1
        Private m_Name As String = "--"
        ''' <summary>
        ''' Holds the last applicant list read or assigned. Every constructor starts it as an empty
        ''' list, so RemoveAllApplicants does nothing until Applicants or OrderApplicantsBy has run.
        ''' </summary>
        Private m_ApplicantProxy As List(Of Applicant) = Nothing
        Private m_EmployeeProxy As List(Of Employee) = Nothing

#Region " Constructors "

        ''' <summary>
        ''' InitializeClass is empty, so the ID stays at -1 and the name at "--". A navigation read
        ''' made before an ID is set then filters on "[GenderTypeID]=-1".
        ''' </summary>
        Public Sub New()
            Call InitializeClass()
            m_ApplicantProxy = New List(Of Applicant)
            m_EmployeeProxy = New List(Of Employee)
        End Sub

        Public Sub New(ByVal GenderTypeID As Integer, ByVal Name As String)
            m_GenderTypeID = GenderTypeID
            m_Name = Name
            m_ApplicantProxy = New List(Of Applicant)
            m_EmployeeProxy = New List(Of Employee)
        End Sub


        ''' <summary>
        ''' Copies only the ID and name from the GenderTypeRow. The proxies start empty and are not
        ''' filled from the row.
        ''' </summary>
        Public Sub New(ByVal row As GenderTypeRow)
            m_GenderTypeID = row.GenderTypeID
            m_Name = row.Name
            m_ApplicantProxy = New List(Of Applicant)
            m_EmployeeProxy = New List(Of Employee)
        End Sub


#End Region

#Region " Properties "

        Public Property GenderTypeID() As Integer
            Get
                Return m_GenderTypeID
            End Get
            Set(ByVal Value As Integer)
                m_GenderTypeID = Value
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
        Public Property Applicants() As List(Of Applicant)
            Get
                ' Every read queries again and replaces the proxy, so a list given to the setter
                ' is kept only until the next read. With GenderTypeID 2 the filter is
                ' "[GenderTypeID]=2".
                Dim facade As New ApplicantFacade
                Dim sWhere As String = "[GenderTypeID]=" & m_GenderTypeID.ToString
                m_ApplicantProxy = facade.GetApplicantListWhere(sWhere)

                Return m_ApplicantProxy
            End Get
            Set(ByVal Value As List(Of Applicant))
                ' Assigning Nothing here makes RemoveAllApplicants and UpdateAllApplicants throw,
                ' since both call ForEach on this field.
                m_ApplicantProxy = Value
            End Set
        End Property

        ' Navigation Property
        Public Property Employees() As List(Of Employee)
            Get
                Dim facade As New EmployeeFacade
                Dim sWhere As String = "[GenderTypeID]=" & m_GenderTypeID.ToString
                m_EmployeeProxy = facade.GetEmployeeListWhere(sWhere)

                Return m_EmployeeProxy
            End Get
            Set(ByVal Value As List(Of Employee))
                m_EmployeeProxy = Value
            End Set
        End Property


#End Region

#Region " Events "

        Public Event Create As GenderTypeEventHandler
        Public Event Remove As GenderTypeEventHandler
        Public Event Edit As GenderTypeEventHandler

#End Region

#Region " Dispose Logic "

        Private Sub InitializeClass()
        End Sub

#End Region

#Region " Business Methods "
        ' Retrieves a specific list of Applicants from the DB based on sort directives
        Public Function OrderApplicantsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Applicant)
            Dim facade As New ApplicantFacade
            Dim sWhere As String = ""
            ' The filter and the ORDER BY clause travel in one string, so ("Name", "desc") with ID
            ' 2 gives "[GenderTypeID]=2 ORDER BY [Name] DESC". The result also becomes the proxy
            ' that the cascade methods use.
            sWhere = "[GenderTypeID]=" & m_GenderTypeID.ToString & " ORDER BY " & SafeOrderBy(ColumnName, ASC)
            m_ApplicantProxy = facade.GetApplicantListWhere(sWhere)

            Return m_ApplicantProxy
        End Function


        ' Retrieves a specific list of Employees from the DB based on sort directives
        Public Function OrderEmployeesBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Employee)
            Dim facade As New EmployeeFacade
            Dim sWhere As String = ""
            sWhere = "[GenderTypeID]=" & m_GenderTypeID.ToString & " ORDER BY " & SafeOrderBy(ColumnName, ASC)
            m_EmployeeProxy = facade.GetEmployeeListWhere(sWhere)

            Return m_EmployeeProxy
        End Function

        ' Quotes the column name and restricts the direction to ASC or DESC
        Private Shared Function SafeOrderBy(ByVal ColumnName As String, ByVal ASC As String) As String
            ' Trims spaces, strips leading '[' and trailing ']' characters, then doubles any inner
            ' ']'. For example, " [Last]Name] " becomes "Last]]Name", and Nothing becomes an empty
            ' name, giving "[]".
            Dim col As String = If(ColumnName, "").Trim().TrimStart("["c).TrimEnd("]"c).Replace("]", "]]")
            ' Only text equal to DESC after trimming, in any letter case, yields DESC. Nothing,
            ' blanks and any other text yield ASC.
            Dim dir As String = If(String.Equals(If(ASC, "").Trim(), "DESC", StringComparison.OrdinalIgnoreCase), "DESC", "ASC")
            Return "[" & col & "] " & dir
        End Function


        Public Sub Save()
            ' Raising an event with no handler attached does nothing, so Save has no effect unless
            ' a caller has subscribed to Create.
            RaiseEvent Create(Me, New GenderTypeEventArgs(Me))
        End Sub


        Public Sub Delete()
            RaiseEvent Remove(Me, New GenderTypeEventArgs(Me))
        End Sub

        Public Sub Update()
            RaiseEvent Edit(Me, New GenderTypeEventArgs(Me))
        End Sub


#End Region

#Region " Cascade CRUD Methods "

        ''' <summary>
        ''' Its sender-and-event-args signature lets it be attached as an event handler. It inserts
        ''' e.Applicant, the object the event carries, not one from the proxy.
        ''' </summary>
        Public Sub CreateApplicant(ByVal sender As Object, ByVal e As ApplicantEventArgs)
            Dim facade As New ApplicantFacade
            facade.InsertApplicant(e.Applicant)
        End Sub

        Public Sub RemoveApplicant(ByVal o As Applicant)
            Dim facade As New ApplicantFacade
            facade.DeleteApplicant(o.ApplicantID)
        End Sub


        Public Sub RemoveAllApplicants()
            ' Deletes each applicant in the proxy by ApplicantID, one facade call per item. The
            ' proxy itself is not cleared afterwards.
            m_ApplicantProxy.ForEach(AddressOf RemoveApplicant)
        End Sub


        Public Sub UpdateApplicant(ByVal o As Applicant)
            Dim facade As New ApplicantFacade
            facade.UpdateApplicant(o)
        End Sub


        Public Sub UpdateAllApplicants()
            m_ApplicantProxy.ForEach(AddressOf UpdateApplicant)
        End Sub

        ''' <summary>
        ''' Mirrors the applicant cascade: each Employee method creates its own EmployeeFacade and
        ''' works on either EmployeeID or the whole object.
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

                str.Append("GenderTypeID=" + GenderTypeID.ToString + "::")
                ' If Name is Nothing, Name.ToString throws and the Catch turns that into an empty
                ' string. Otherwise the result looks like "GenderTypeID=3::Name=X::".
                str.Append("Name=" + Name.ToString + "::")

                Return str.ToString

            Catch ex As Exception
                Return ""
            End Try

        End Function


#End Region


    End Class

End Namespace
