' Stand-in for the Microsoft Jet (Access) OLE DB connection (OleDbConnection with
' Provider=Microsoft.Jet.OLEDB.4.0), which Mono does not have. It keeps the data in an SQLite file
' through Mono.Data.Sqlite. Of the Jet connection string only "Data Source" is read; Provider and
' the other keys are ignored. A data file that does not exist yet is created from the schema
' script Schema.sql that sits beside it.
Public Class JetConnection
	Inherits DbConnection

	''' <summary>
	''' The script, in the data file's folder, that creates every table of a new data file.
	''' </summary>
	Public Const SchemaScriptName As String = "Schema.sql"

	Private ReadOnly m_Inner As New SqliteConnection()
	Private m_ConnectionString As String = ""
	Private m_FilePath As String = ""

	Friend ReadOnly Property Inner() As SqliteConnection
		Get
			Return m_Inner
		End Get
	End Property

	Public Overrides Property ConnectionString() As String
		Get
			Return m_ConnectionString
		End Get
		Set(ByVal value As String)
			m_ConnectionString = value
			Dim jet As New DbConnectionStringBuilder()
			jet.ConnectionString = value
			m_FilePath = ""
			If jet.ContainsKey("Data Source") Then
				' Jet paths are Windows paths; SQLite opens the file itself, out of MONO_IOMAP's reach.
				m_FilePath = CStr(jet("Data Source")).Replace("\"c, Path.DirectorySeparatorChar)
			End If
			Dim sqlite As New SqliteConnectionStringBuilder()
			sqlite.DataSource = m_FilePath
			m_Inner.ConnectionString = sqlite.ConnectionString
		End Set
	End Property

	Public Overrides Sub Open()
		Dim isNew As Boolean = Not File.Exists(m_FilePath)
		m_Inner.Open()
		Dim script As String = Path.Combine(Path.GetDirectoryName(Path.GetFullPath(m_FilePath)), SchemaScriptName)
		If isNew AndAlso File.Exists(script) Then
			Using cmd As SqliteCommand = m_Inner.CreateCommand()
				cmd.CommandText = File.ReadAllText(script)
				cmd.ExecuteNonQuery()
			End Using
		End If
	End Sub

	Public Overrides Sub Close()
		m_Inner.Close()
	End Sub

	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then m_Inner.Dispose()
		MyBase.Dispose(disposing)
	End Sub

	Public Overrides ReadOnly Property State() As ConnectionState
		Get
			Return m_Inner.State
		End Get
	End Property

	Public Overrides ReadOnly Property Database() As String
		Get
			Return m_Inner.Database
		End Get
	End Property

	Public Overrides ReadOnly Property DataSource() As String
		Get
			Return m_FilePath
		End Get
	End Property

	Public Overrides ReadOnly Property ServerVersion() As String
		Get
			Return m_Inner.ServerVersion
		End Get
	End Property

	Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
		m_Inner.ChangeDatabase(databaseName)
	End Sub

	Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
		Return m_Inner.BeginTransaction(isolationLevel)
	End Function

	Protected Overrides Function CreateDbCommand() As DbCommand
		Dim cmd As New JetCommand()
		cmd.Connection = Me
		Return cmd
	End Function

End Class
