' Stand-in for the Microsoft Jet (Access) OLE DB command (OleDbCommand). It runs the Access SQL it
' is given on SQLite, translating only what SQLite reads differently:
'   "text" with "" inside     -> 'text' (a string, even when it equals a column name)
'   'number' / 'date' text    -> the invariant number / yyyy-MM-dd HH:mm:ss, so numbers and dates
'                                written in the current culture store, sort and compare as such
'   #m/d/yyyy#                -> 'yyyy-MM-dd HH:mm:ss'
'   DELETE * FROM             -> DELETE FROM
'   @@IDENTITY                -> last_insert_rowid() (per connection, as in Jet)
'   True / False              -> 1 / 0
'   IsNull(x, y)              -> IfNull(x, y)
'   Year(x), GetDate()        -> strftime('%Y', x) (the year as text), datetime('now', 'localtime')
' [Names] and [Table].[Column] SQLite reads as Jet does. Its data reader is SQLite's: columns
' declared DATETIME, DOUBLE, INTEGER and BOOLEAN in the schema read back as DateTime, Double, Long
' and Boolean.
Public Class JetCommand
	Inherits DbCommand

	Private Shared ReadOnly AccessTokens As New Regex( _
		"""(?:[^""]|"""")*""|'(?:[^']|'')*'|\[[^\]]*\]|#[^#]*#|\bDELETE\s+\*|@@IDENTITY|\b(?:TRUE|FALSE)\b|\b(?:ISNULL|YEAR)\s*\(|\bGETDATE\s*\(\s*\)", _
		RegexOptions.IgnoreCase)

	Private ReadOnly m_Inner As New SqliteCommand()
	Private m_Connection As JetConnection
	Private m_CommandText As String = ""

	Public Overrides Property CommandText() As String
		Get
			Return m_CommandText
		End Get
		Set(ByVal value As String)
			m_CommandText = value
		End Set
	End Property

	Protected Overrides Property DbConnection() As DbConnection
		Get
			Return m_Connection
		End Get
		Set(ByVal value As DbConnection)
			m_Connection = CType(value, JetConnection)
			m_Inner.Connection = If(m_Connection Is Nothing, Nothing, m_Connection.Inner)
		End Set
	End Property

	Public Overrides Function ExecuteNonQuery() As Integer
		m_Inner.CommandText = Translate(m_CommandText)
		Return m_Inner.ExecuteNonQuery()
	End Function

	Public Overrides Function ExecuteScalar() As Object
		m_Inner.CommandText = Translate(m_CommandText)
		Return m_Inner.ExecuteScalar()
	End Function

	Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
		m_Inner.CommandText = Translate(m_CommandText)
		Return m_Inner.ExecuteReader(behavior)
	End Function

	Public Shared Function Translate(ByVal sql As String) As String
		Return AccessTokens.Replace(sql, AddressOf TranslateToken)
	End Function

	Private Shared Function TranslateToken(ByVal m As Match) As String
		Dim token As String = m.Value
		Dim inside As String = If(token.Length > 1, token.Substring(1, token.Length - 2), "")
		Select Case token(0)
			Case """"c
				Return Quote(inside.Replace("""""", """"))
			Case "'"c
				Return Quote(NumberOrDate(inside.Replace("''", "'")))
			Case "#"c
				Return Quote(Date.Parse(inside, CultureInfo.InvariantCulture).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture))
			Case "["c
				Return token
		End Select
		Select Case Regex.Replace(token, "\s", "").ToUpperInvariant()
			Case "ISNULL("
				Return "IFNULL("
			Case "YEAR("
				Return "STRFTIME('%Y', "
			Case "GETDATE()"
				Return "DATETIME('now', 'localtime')"
			Case "TRUE"
				Return "1"
			Case "FALSE"
				Return "0"
			Case "@@IDENTITY"
				Return "last_insert_rowid()"
			Case Else
				Return "DELETE"
		End Select
	End Function

	Private Shared Function NumberOrDate(ByVal text As String) As String
		Dim number As Double
		Dim value As Date
		If Double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, number) Then Return text
		If Double.TryParse(text, NumberStyles.Float, CultureInfo.CurrentCulture, number) Then Return number.ToString("R", CultureInfo.InvariantCulture)
		If Date.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.None, value) Then Return value.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
		Return text
	End Function

	Private Shared Function Quote(ByVal text As String) As String
		Return "'" & text.Replace("'", "''") & "'"
	End Function

#Region "Passed to SQLite"

	Public Overrides Property CommandTimeout() As Integer
		Get
			Return m_Inner.CommandTimeout
		End Get
		Set(ByVal value As Integer)
			m_Inner.CommandTimeout = value
		End Set
	End Property

	Public Overrides Property CommandType() As CommandType
		Get
			Return m_Inner.CommandType
		End Get
		Set(ByVal value As CommandType)
			m_Inner.CommandType = value
		End Set
	End Property

	Public Overrides Property DesignTimeVisible() As Boolean
		Get
			Return m_Inner.DesignTimeVisible
		End Get
		Set(ByVal value As Boolean)
			m_Inner.DesignTimeVisible = value
		End Set
	End Property

	Public Overrides Property UpdatedRowSource() As UpdateRowSource
		Get
			Return m_Inner.UpdatedRowSource
		End Get
		Set(ByVal value As UpdateRowSource)
			m_Inner.UpdatedRowSource = value
		End Set
	End Property

	Protected Overrides ReadOnly Property DbParameterCollection() As DbParameterCollection
		Get
			Return m_Inner.Parameters
		End Get
	End Property

	Protected Overrides Property DbTransaction() As DbTransaction
		Get
			Return m_Inner.Transaction
		End Get
		Set(ByVal value As DbTransaction)
			m_Inner.Transaction = CType(value, SqliteTransaction)
		End Set
	End Property

	Public Overrides Sub Cancel()
		m_Inner.Cancel()
	End Sub

	Protected Overrides Function CreateDbParameter() As DbParameter
		Return m_Inner.CreateParameter()
	End Function

	Public Overrides Sub Prepare()
		m_Inner.Prepare()
	End Sub

	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then m_Inner.Dispose()
		MyBase.Dispose(disposing)
	End Sub

#End Region

End Class
