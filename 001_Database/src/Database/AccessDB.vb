' Runs SQL text against a single Access database file through shared methods. The shared
' constructor builds the Jet OLE DB connection string and takes the factory singleton. Each call
' then creates its own connection and command from that factory, runs the statement and closes the
' connection. GetScalar's Object result suits the dbUtility NullTo helpers.
Imports System.Data.Common
Imports System.Data.OleDb

Namespace Database
Public NotInheritable Class AccessDb
	Public Shared Property ConnectionString() As String
		Get
			Return m_ConnectionString
		End Get
		Set(ByVal Value As String)
			m_ConnectionString = value
		End Set
	End Property
	''' <summary>
	''' Field initializers run before the shared constructor body, so InitializeClass overwrites
	''' this field before any caller reads it.
	''' </summary>
	Private Shared m_ConnectionString As String = ""
	Private Shared factory As DbSingletonFactoryOleDb = Nothing

	Shared Sub New()

		InitializeClass()

	End Sub

	Private Shared Sub InitializeClass()

		Dim appDir As New System.IO.DirectoryInfo(Application.StartupPath)
		' A startup folder of ...\App\bin resolves to ...\App\Data\dbResource.mdb. At a drive
		' root, Parent is Nothing and the class fails to initialize.
		Dim FilePath As String = System.IO.Path.Combine(appDir.Parent.FullName, "Data", "dbResource.mdb")

		'Create Connection String
		Dim connBuilder As New System.Data.Common.DbConnectionStringBuilder
		connBuilder.ConnectionString = "Data Source=" & FilePath
		connBuilder.Add("Provider", "Microsoft.Jet.Oledb.4.0")
		m_ConnectionString = connBuilder.ConnectionString

		'Create Factory Object
		factory = DbSingletonFactoryOleDb.Instance

	End Sub

	Public Shared Function Update(ByVal sql As String) As Integer

		Dim conn As IDbConnection = factory.CreateConnection()
		conn.ConnectionString = ConnectionString

		Dim cmd As IDbCommand = factory.CreateCommand()
		cmd.Connection = conn
		cmd.CommandText = sql

		Dim success As Integer
		Try
			conn.Open()
			' Returns the affected-row count. The Finally still closes the connection when Open or
			' the statement throws, and the exception still reaches the caller.
			success = cmd.ExecuteNonQuery()
		Finally
			conn.Close()
			conn.Dispose()
		End Try

		Return success

	End Function

	Public Shared Sub Insert(ByVal sql As String)

		Insert(sql, False)

	End Sub

	Public Shared Function Insert(ByVal sql As String, ByVal GetID As Boolean) As Long

		' Stays -1 when GetID is False, which is the value the one-argument Insert discards.
		Dim newID As Long = -1
		Dim conn As IDbConnection = factory.CreateConnection()
		conn.ConnectionString = ConnectionString

		Dim cmd As IDbCommand = factory.CreateCommand()
		cmd.Connection = conn
		cmd.CommandText = sql

		Try
			conn.Open()
			cmd.ExecuteNonQuery()
			If GetID Then
				' Reuses the same open connection because Jet's @@IDENTITY reports the last
				' AutoNumber generated on that connection; run after Close, it would not see this
				' insert.
				cmd.CommandText = "SELECT @@IDENTITY"
				newID = CLng(cmd.ExecuteScalar())
			End If
		Finally
			conn.Close()
			conn.Dispose()
		End Try

		Return newID

	End Function

	Public Shared Function GetDataSet(ByVal sql As String) As DataSet

		Dim conn As IDbConnection = factory.CreateConnection()
		conn.ConnectionString = ConnectionString

		Dim cmd As IDbCommand = factory.CreateCommand()
		cmd.Connection = conn
		cmd.CommandText = sql

		Dim da As IDbDataAdapter = factory.CreateDataAdapter()
		da.SelectCommand = cmd

		Dim ds As New DataSet()
		da.Fill(ds)

		conn.Close()
		conn.Dispose()

		Return ds

	End Function

	Public Shared Function GetDataTable(ByVal sql As String) As DataTable

		Dim ds As DataSet = GetDataSet(sql)
		' A DELETE fills none, so an empty table is returned for it.
		If ds.Tables.Count = 0 Then Return New DataTable()
		Return ds.Tables(0)

	End Function

	Public Shared Function GetDataRow(ByVal sql As String) As DataRow

		Dim dt As DataTable = GetDataTable(sql)
		If dt.Rows.Count > 0 Then
			Return dt.Rows(0)
		End If
		' Nothing also covers a statement that filled no table, since GetDataTable turns that case
		' into an empty table.
		Return Nothing

	End Function

	Public Shared Function GetScalar(ByVal sql As String) As Object

		Dim conn As IDbConnection = factory.CreateConnection()
		conn.ConnectionString = ConnectionString

		Dim cmd As IDbCommand = factory.CreateCommand()
		cmd.Connection = conn
		cmd.CommandText = sql

		Dim value As Object = Nothing
		Try
			conn.Open()
			value = cmd.ExecuteScalar()
		Finally
			conn.Close()
			conn.Dispose()
		End Try

		Return value

	End Function

End Class
End Namespace
