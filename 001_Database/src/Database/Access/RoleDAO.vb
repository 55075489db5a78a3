Imports System
Imports System.Text
Imports Common

Namespace Database.Access
''' <summary>
''' Reads and writes the Roles table, handled here as a RoleID key plus a Name, and lists the users
''' assigned to a role, with the same string-built SQL as the other DAO classes.
''' </summary>
Public Class RoleDAO
    Public Sub New()
        InitializeClass()
    End Sub

#Region "Standard Stuff"
    Private Sub InitializeClass()
    End Sub

    ''' <summary>
    ''' Assumes the role exists: when no row matches, dt.Rows(0) throws IndexOutOfRangeException
    ''' instead of returning Nothing.
    ''' </summary>
    Public Function GetByPrimaryKey(ByVal RoleID As Integer) As Business.Role
        Dim qry As New StringBuilder

        qry.Append("SELECT * FROM [Roles] WHERE ")
        qry.Append(" [RoleID]=" & RoleID.ToString)

        Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)
        Dim dr As DataRow = Nothing

        dr = dt.Rows(0)
        Dim biz As New Business.Role

        biz.RoleID = dbUtility.NullToZero(dr.Item("RoleID"))
        biz.Name = dbUtility.NullToString(dr.Item("Name"))

        Return biz
    End Function

    ''' <summary>
    ''' WhereSQL must be a full condition, for example "[Name]='Admin'", because it is appended
    ''' unaltered after "WHERE "; when no rows match, the list is empty.
    ''' </summary>
    Public Function GetRolesWhere(ByVal WhereSQL As String) As List(Of Business.Role)
        Dim qry As New StringBuilder

        qry.Append("SELECT * FROM [Roles] WHERE ")
        qry.Append(WhereSQL)

        Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)
        Dim dr As DataRow = Nothing
        Dim i As Integer

        Dim list As New List(Of Business.Role)

        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)

            Dim biz As New Business.Role

            biz.RoleID = dbUtility.NullToZero(dr.Item("RoleID"))
            biz.Name = dbUtility.NullToString(dr.Item("Name"))
            list.Add(biz)
        Next

        Return list
    End Function

    Public Function GetRoleTableWhere(ByVal WhereSQL As String) As Schema.RoleTable
        Dim qry As New StringBuilder

        qry.Append("SELECT * FROM [Roles] WHERE ")
        qry.Append(WhereSQL)

        Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)
        Dim dr As DataRow = Nothing
        Dim i As Integer

        Dim table As New Schema.RoleTable
        Dim row As Schema.RoleRow = Nothing

        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            ' NewRoleRow gives a detached row that only becomes part of the table through
            ' AddRoleRow.
            row = table.NewRoleRow

            row.RoleID = dbUtility.NullToZero(dr.Item("RoleID"))
            row.Name = dbUtility.NullToString(dr.Item("Name"))
            table.AddRoleRow(row)
        Next

        Return table
    End Function

    ''' <summary>
    ''' Unfiltered read of every role; an empty table gives an empty list.
    ''' </summary>
    Public Function GetAllRoles() As List(Of Business.Role)
        Dim qry As New StringBuilder

        qry.Append("SELECT * FROM [Roles]")

        Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)
        Dim dr As DataRow = Nothing
        Dim i As Integer

        Dim list As New List(Of Business.Role)

        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)

            Dim biz As New Business.Role

            biz.RoleID = dbUtility.NullToZero(dr.Item("RoleID"))
            biz.Name = dbUtility.NullToString(dr.Item("Name"))
            list.Add(biz)
        Next

        Return list
    End Function

    ''' <summary>
    ''' Inserts Name only; RoleID is not supplied, and the Integer returned is whatever
    ''' AccessDb.Insert reports.
    ''' </summary>
    Public Function Insert(ByVal biz As Business.Role) As Integer
        Dim qry As New StringBuilder

        qry.Append("INSERT INTO [Roles] ( ")
        qry.Append("[Name] ")
        qry.Append(") VALUES ( ")
        qry.Append(Chr(34) & Replace(biz.Name.ToString, Chr(34), Chr(34) & Chr(34)) & Chr(34))
        qry.Append(")")

        Return AccessDb.Insert(qry.ToString, True)
    End Function

    Public Sub Update(ByVal biz As Business.Role)
        Dim qry As New StringBuilder
        qry.Append("UPDATE [Roles] ")
        qry.Append(" SET ")
        ' Embedded double quotes are doubled, the same escaping Insert uses, so both statements
        ' store identical text for the same Name. Only rows whose RoleID equals biz.RoleID are
        ' changed.
        qry.Append(" [Name]=" & Chr(34) & Replace(biz.Name.ToString, Chr(34), Chr(34) & Chr(34)) & Chr(34) & " ")
        qry.Append(" WHERE [RoleID]=" & biz.RoleID.ToString)

        AccessDb.Update(qry.ToString)
    End Sub

    Public Sub Delete(ByVal RoleID As Integer)
        Try
            Dim qry As New StringBuilder

            qry.Append("DELETE * FROM [Roles] WHERE ")
            qry.Append(" [RoleID]=" & RoleID.ToString)

            Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub DeleteWhere(ByVal WhereSQL As String)

        Dim qry As New StringBuilder

        qry.Append("DELETE * FROM [Roles] WHERE ")
        qry.Append(WhereSQL)

        Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)

    End Sub

    ''' <summary>
    ''' Finds users by matching [Users].[RoleID] to biz.RoleID, the only field of biz that is read.
    ''' Each row is mapped through the six-argument Business.User constructor in the order UserID,
    ''' DateStamp, IsDisabled, Name, PermissionID, RoleID, so that order must follow the
    ''' constructor's parameters.
    ''' </summary>
    Public Function GetUsers(ByVal biz As Business.Role) As List(Of Business.User)
        Dim qry As New StringBuilder

        qry.Append("SELECT * FROM [Users] ")
        qry.Append(" WHERE ")
        qry.Append(" [Users].[RoleID]=" & biz.RoleID.ToString)

        Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)
        Dim i As Integer

        Dim list As New List(Of Business.User)

        For i = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(i)

            Dim UserID As Integer = dbUtility.NullToZero(dr.Item("UserID"))
            Dim DateStamp As DateTime = dbUtility.NullToDate(dr.Item("DateStamp"))
            Dim IsDisabled As Boolean = dbUtility.NullToBool(dr.Item("IsDisabled"))
            Dim Name As String = dbUtility.NullToString(dr.Item("Name"))
            Dim PermissionID As Integer = dbUtility.NullToZero(dr.Item("PermissionID"))
            Dim RoleID As Integer = dbUtility.NullToZero(dr.Item("RoleID"))
            list.Add(New Business.User(UserID, DateStamp, IsDisabled, Name, PermissionID, RoleID))
        Next

        Return list
    End Function

    ''' <summary>
    ''' Counts roles by loading the full table and reading Rows.Count.
    ''' </summary>
    Public Function Count() As Integer
        Dim qry As New StringBuilder
        qry.Append("SELECT * FROM [Roles]")

        Dim dt As DataTable = AccessDb.GetDataTable(qry.ToString)
        Return dt.Rows.Count
    End Function

#End Region

End Class
End Namespace
