' Exposes one accrual record as typed properties: identifiers, a comment, a timestamp, a start and
' end date, and an amount taken. The constructor caches the owning AccrualTable. Every getter,
' setter, null test and null setter then reads or writes this row through that table's column
' objects. Getters convert the stored value with CInt, CStr, CDate or CDbl, which throw on DBNull,
' so callers test the matching Is...ColumnNull first. The Set...ColumnNull methods store DBNull
' explicitly, since the typed setters take only real values.
Imports System
Imports System.Data

Namespace Schema
	<System.Diagnostics.DebuggerStepThrough()> Public Class AccrualRow
		Inherits DataRow

		''' <summary>
		''' Set once in the constructor and read by every accessor, so each column lookup uses the
		''' column object rather than a name string.
		''' </summary>
		Private m_AccrualTable As AccrualTable

		Friend Sub New(ByVal rb As DataRowBuilder)
			MyBase.New(rb)

			' MyBase.New must run first, since it attaches the row to the table that is read and
			' cast here.
			Me.m_AccrualTable = CType(Me.Table, AccrualTable)
		End Sub

		Public Property [AccrualID]() As Integer
			Get
				Return CInt(Me(Me.m_AccrualTable.AccrualIDColumn))
			End Get
			Set(ByVal Value As Integer)
				Me(Me.m_AccrualTable.AccrualIDColumn) = Value
			End Set
		End Property

		Public Property [AccountID]() As Integer
			Get
				Return CInt(Me(Me.m_AccrualTable.AccountIDColumn))
			End Get
			Set(ByVal Value As Integer)
				Me(Me.m_AccrualTable.AccountIDColumn) = Value
			End Set
		End Property

		Public Property [Comment]() As String
			Get
				Return CStr(Me(Me.m_AccrualTable.CommentColumn))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_AccrualTable.CommentColumn) = Value
			End Set
		End Property

		Public Property [DateStamp]() As Date
			Get
				Return CDate(Me(Me.m_AccrualTable.DateStampColumn))
			End Get
			Set(ByVal Value As Date)
				Me(Me.m_AccrualTable.DateStampColumn) = Value
			End Set
		End Property

		Public Property [EmployeeID]() As Integer
			Get
				Return CInt(Me(Me.m_AccrualTable.EmployeeIDColumn))
			End Get
			Set(ByVal Value As Integer)
				Me(Me.m_AccrualTable.EmployeeIDColumn) = Value
			End Set
		End Property

		Public Property [EndDate]() As Date
			Get
				Return CDate(Me(Me.m_AccrualTable.EndDateColumn))
			End Get
			Set(ByVal Value As Date)
				Me(Me.m_AccrualTable.EndDateColumn) = Value
			End Set
		End Property

		Public Property [StartDate]() As Date
			Get
				Return CDate(Me(Me.m_AccrualTable.StartDateColumn))
			End Get
			Set(ByVal Value As Date)
				Me(Me.m_AccrualTable.StartDateColumn) = Value
			End Set
		End Property

		Public Property [Taken]() As Double
			Get
				' CDbl keeps fractions, so a stored 7.5 reads back as 7.5, while a DBNull here
				' throws InvalidCastException rather than returning 0.
				Return CDbl(Me(Me.m_AccrualTable.TakenColumn))
			End Get
			Set(ByVal Value As Double)
				Me(Me.m_AccrualTable.TakenColumn) = Value
			End Set
		End Property

		Public Function IsAccrualIDColumnNull() As Boolean
			Return Me.IsNull(Me.m_AccrualTable.AccrualIDColumn)
		End Function

		Public Function IsAccountIDColumnNull() As Boolean
			Return Me.IsNull(Me.m_AccrualTable.AccountIDColumn)
		End Function

		Public Function IsCommentColumnNull() As Boolean
			Return Me.IsNull(Me.m_AccrualTable.CommentColumn)
		End Function

		Public Function IsDateStampColumnNull() As Boolean
			Return Me.IsNull(Me.m_AccrualTable.DateStampColumn)
		End Function

		Public Function IsEmployeeIDColumnNull() As Boolean
			Return Me.IsNull(Me.m_AccrualTable.EmployeeIDColumn)
		End Function

		Public Function IsEndDateColumnNull() As Boolean
			Return Me.IsNull(Me.m_AccrualTable.EndDateColumn)
		End Function

		Public Function IsStartDateColumnNull() As Boolean
			Return Me.IsNull(Me.m_AccrualTable.StartDateColumn)
		End Function

		''' <summary>
		''' A zero amount and a null amount differ: after Taken = 0 this returns False, and after
		''' SetTakenColumnNull it returns True.
		''' </summary>
		Public Function IsTakenColumnNull() As Boolean
			Return Me.IsNull(Me.m_AccrualTable.TakenColumn)
		End Function

		Public Sub SetAccrualIDColumnNull()
			' Clearing the ID column succeeds only if the column allows DBNull; otherwise the
			' DataRow indexer throws NoNullAllowedException.
			Me(Me.m_AccrualTable.AccrualIDColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetAccountIDColumnNull()
			Me(Me.m_AccrualTable.AccountIDColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetCommentColumnNull()
			Me(Me.m_AccrualTable.CommentColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetDateStampColumnNull()
			Me(Me.m_AccrualTable.DateStampColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetEmployeeIDColumnNull()
			Me(Me.m_AccrualTable.EmployeeIDColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetEndDateColumnNull()
			Me(Me.m_AccrualTable.EndDateColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetStartDateColumnNull()
			Me(Me.m_AccrualTable.StartDateColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetTakenColumnNull()
			Me(Me.m_AccrualTable.TakenColumn) = System.Convert.DBNull
		End Sub
	End Class
End Namespace
