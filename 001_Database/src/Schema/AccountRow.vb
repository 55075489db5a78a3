
Namespace Schema
	''' <summary>
	''' Typed row over an AccountTable. Reads cast the stored cell, so a DBNull cell must be
	''' checked with its Is...ColumnNull method first.
	''' </summary>
	<System.Diagnostics.DebuggerStepThrough()> Public Class AccountRow
		Inherits DataRow

		''' <summary>
		''' Set once in the constructor and never reassigned; every property and null helper below
		''' finds its column through it, so the columns used always belong to this row's own table.
		''' </summary>
		Private m_AccountTable As AccountTable

		''' <summary>
		''' Friend, so code in other assemblies cannot call it; ADO.NET passes the DataRowBuilder
		''' when the owning table creates a row, for example through NewRow.
		''' </summary>
		Friend Sub New(ByVal rb As DataRowBuilder)
			MyBase.New(rb)

			' The typed table is cached once so accessors skip a cast. A row built for any other
			' table type fails here with InvalidCastException.
			Me.m_AccountTable = CType(Me.Table, AccountTable)
		End Sub

		Public Property [AccountID]() As Integer
			Get
				' The stored cell is boxed, and CInt unboxes it. A DBNull cell makes CInt throw
				' InvalidCastException, which is why IsAccountIDColumnNull exists.
				Return CInt(Me(Me.m_AccountTable.AccountIDColumn))
			End Get
			Set(ByVal Value As Integer)
				' Assigning through the DataRow indexer lets the column check and convert the
				' value. It also marks an unchanged row as Modified, so a later update treats it
				' as changed.
				Me(Me.m_AccountTable.AccountIDColumn) = Value
			End Set
		End Property

		Public Property [AccountTypeID]() As Integer
			Get
				Return CInt(Me(Me.m_AccountTable.AccountTypeIDColumn))
			End Get
			Set(ByVal Value As Integer)
				Me(Me.m_AccountTable.AccountTypeIDColumn) = Value
			End Set
		End Property

		Public Property [Active]() As Boolean
			Get
				' CBool on a DBNull cell throws instead of returning False, so a missing flag
				' cannot be told apart from False without IsActiveColumnNull.
				Return CBool(Me(Me.m_AccountTable.ActiveColumn))
			End Get
			Set(ByVal Value As Boolean)
				Me(Me.m_AccountTable.ActiveColumn) = Value
			End Set
		End Property

		Public Property [AlphaPart]() As String
			Get
				' CStr does not turn a DBNull cell into Nothing or an empty string; it throws, so
				' check IsAlphaPartColumnNull before reading.
				Return CStr(Me(Me.m_AccountTable.AlphaPartColumn))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_AccountTable.AlphaPartColumn) = Value
			End Set
		End Property

		Public Property [DateStamp]() As Date
			Get
				' CDate returns the stored Date as it is. Formatting it for display is left to
				' callers, for example with the shared long-date pattern.
				Return CDate(Me(Me.m_AccountTable.DateStampColumn))
			End Get
			Set(ByVal Value As Date)
				Me(Me.m_AccountTable.DateStampColumn) = Value
			End Set
		End Property

		Public Property [IntegerPart]() As Double
			Get
				' The cell is read back as a Double, so 12.75 stored here returns 12.75 with no
				' rounding.
				Return CDbl(Me(Me.m_AccountTable.IntegerPartColumn))
			End Get
			Set(ByVal Value As Double)
				Me(Me.m_AccountTable.IntegerPartColumn) = Value
			End Set
		End Property

		Public Property [IsValid]() As Boolean
			Get
				Return CBool(Me(Me.m_AccountTable.IsValidColumn))
			End Get
			Set(ByVal Value As Boolean)
				Me(Me.m_AccountTable.IsValidColumn) = Value
			End Set
		End Property

		Public Property [LastModified]() As Date
			Get
				' Like DateStamp, this throws on a DBNull cell, so null-check rows built from
				' partial data first.
				Return CDate(Me(Me.m_AccountTable.LastModifiedColumn))
			End Get
			Set(ByVal Value As Date)
				Me(Me.m_AccountTable.LastModifiedColumn) = Value
			End Set
		End Property

		Public Property [ModifiedByUserID]() As Integer
			Get
				Return CInt(Me(Me.m_AccountTable.ModifiedByUserIDColumn))
			End Get
			Set(ByVal Value As Integer)
				Me(Me.m_AccountTable.ModifiedByUserIDColumn) = Value
			End Set
		End Property

		Public Property [Name]() As String
			Get
				' Name and Number are both read with CStr, so a null in either cell fails in the
				' same way.
				Return CStr(Me(Me.m_AccountTable.NameColumn))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_AccountTable.NameColumn) = Value
			End Set
		End Property

		Public Property [Number]() As String
			Get
				Return CStr(Me(Me.m_AccountTable.NumberColumn))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_AccountTable.NumberColumn) = Value
			End Set
		End Property

		Public Property [OpeningBalance]() As Double
			Get
				' CDbl keeps a negative balance as it is; -250.5 stored here reads back as -250.5.
				Return CDbl(Me(Me.m_AccountTable.OpeningBalanceColumn))
			End Get
			Set(ByVal Value As Double)
				Me(Me.m_AccountTable.OpeningBalanceColumn) = Value
			End Set
		End Property

		Public Function IsAccountIDColumnNull() As Boolean
			' DataRow.IsNull compares the cell with DBNull. Calling this first is the only shown
			' way to avoid the cast exception in the matching getter.
			Return Me.IsNull(Me.m_AccountTable.AccountIDColumn)
		End Function

		Public Function IsAccountTypeIDColumnNull() As Boolean
			Return Me.IsNull(Me.m_AccountTable.AccountTypeIDColumn)
		End Function

		Public Function IsActiveColumnNull() As Boolean
			Return Me.IsNull(Me.m_AccountTable.ActiveColumn)
		End Function

		Public Function IsAlphaPartColumnNull() As Boolean
			Return Me.IsNull(Me.m_AccountTable.AlphaPartColumn)
		End Function

		Public Function IsDateStampColumnNull() As Boolean
			Return Me.IsNull(Me.m_AccountTable.DateStampColumn)
		End Function

		Public Function IsIntegerPartColumnNull() As Boolean
			Return Me.IsNull(Me.m_AccountTable.IntegerPartColumn)
		End Function

		Public Function IsIsValidColumnNull() As Boolean
			' The doubled "Is" is the column name IsValid plus the helper prefix. It checks the
			' IsValid cell, not row validity.
			Return Me.IsNull(Me.m_AccountTable.IsValidColumn)
		End Function

		Public Function IsLastModifiedColumnNull() As Boolean
			Return Me.IsNull(Me.m_AccountTable.LastModifiedColumn)
		End Function

		Public Function IsModifiedByUserIDColumnNull() As Boolean
			Return Me.IsNull(Me.m_AccountTable.ModifiedByUserIDColumn)
		End Function

		Public Function IsNameColumnNull() As Boolean
			Return Me.IsNull(Me.m_AccountTable.NameColumn)
		End Function

		Public Function IsNumberColumnNull() As Boolean
			Return Me.IsNull(Me.m_AccountTable.NumberColumn)
		End Function

		Public Function IsOpeningBalanceColumnNull() As Boolean
			Return Me.IsNull(Me.m_AccountTable.OpeningBalanceColumn)
		End Function

		Public Sub SetAccountIDColumnNull()
			' This writes DBNull instead of Nothing, so the typed setters cannot clear a cell.
			' After this call, IsAccountIDColumnNull returns True and AccountID throws on read.
			Me(Me.m_AccountTable.AccountIDColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetAccountTypeIDColumnNull()
			Me(Me.m_AccountTable.AccountTypeIDColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetActiveColumnNull()
			' The column's AllowDBNull setting still applies, so a column that forbids nulls
			' rejects this write.
			Me(Me.m_AccountTable.ActiveColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetAlphaPartColumnNull()
			Me(Me.m_AccountTable.AlphaPartColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetDateStampColumnNull()
			Me(Me.m_AccountTable.DateStampColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetIntegerPartColumnNull()
			Me(Me.m_AccountTable.IntegerPartColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetIsValidColumnNull()
			Me(Me.m_AccountTable.IsValidColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetLastModifiedColumnNull()
			Me(Me.m_AccountTable.LastModifiedColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetModifiedByUserIDColumnNull()
			Me(Me.m_AccountTable.ModifiedByUserIDColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetNameColumnNull()
			Me(Me.m_AccountTable.NameColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetNumberColumnNull()
			Me(Me.m_AccountTable.NumberColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetOpeningBalanceColumnNull()
			' Every Set...ColumnNull method, including this last one, changes the row state the
			' same way a normal setter does.
			Me(Me.m_AccountTable.OpeningBalanceColumn) = System.Convert.DBNull
		End Sub
	End Class
End Namespace
