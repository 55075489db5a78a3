' Gives typed access to one annual record: its IDs, a timestamp, and two Double amounts, a value
' and a residual. Each accessor goes through the AnnualTable cached by the constructor and indexes
' the row by that table's column objects. Typed getters fail on DBNull, so each column has a
' paired null test and a setter that stores DBNull explicitly.
Imports System
Imports System.Data

Namespace Schema
	<System.Diagnostics.DebuggerStepThrough()> Public Class AnnualRow
		Inherits DataRow

		''' <summary>
		''' Typed view of Me.Table, filled in the constructor; all accessors depend on it being set.
		''' </summary>
		Private m_AnnualTable As AnnualTable

		Friend Sub New(ByVal rb As DataRowBuilder)
			MyBase.New(rb)

			Me.m_AnnualTable = CType(Me.Table, AnnualTable)
		End Sub

		Public Property [AnnualID]() As Integer
			Get
				Return CInt(Me(Me.m_AnnualTable.AnnualIDColumn))
			End Get
			Set(ByVal Value As Integer)
				Me(Me.m_AnnualTable.AnnualIDColumn) = Value
			End Set
		End Property

		Public Property [AccountID]() As Integer
			Get
				Return CInt(Me(Me.m_AnnualTable.AccountIDColumn))
			End Get
			Set(ByVal Value As Integer)
				Me(Me.m_AnnualTable.AccountIDColumn) = Value
			End Set
		End Property

		Public Property [DateStamp]() As Date
			Get
				Return CDate(Me(Me.m_AnnualTable.DateStampColumn))
			End Get
			Set(ByVal Value As Date)
				Me(Me.m_AnnualTable.DateStampColumn) = Value
			End Set
		End Property

		Public Property [EmployeeID]() As Integer
			Get
				Return CInt(Me(Me.m_AnnualTable.EmployeeIDColumn))
			End Get
			Set(ByVal Value As Integer)
				Me(Me.m_AnnualTable.EmployeeIDColumn) = Value
			End Set
		End Property

		Public Property [Residual]() As Double
			Get
				' A DBNull residual throws InvalidCastException from CDbl instead of reading as 0,
				' so check IsResidualColumnNull first.
				Return CDbl(Me(Me.m_AnnualTable.ResidualColumn))
			End Get
			Set(ByVal Value As Double)
				Me(Me.m_AnnualTable.ResidualColumn) = Value
			End Set
		End Property

		Public Property [Value]() As Double
			Get
				Return CDbl(Me(Me.m_AnnualTable.ValueColumn))
			End Get
			Set(ByVal Value As Double)
				' Inside this setter, Value names the parameter, which shadows the property of the
				' same name, so this line stores the incoming number rather than reading the
				' column.
				Me(Me.m_AnnualTable.ValueColumn) = Value
			End Set
		End Property

		Public Function IsAnnualIDColumnNull() As Boolean
			Return Me.IsNull(Me.m_AnnualTable.AnnualIDColumn)
		End Function

		Public Function IsAccountIDColumnNull() As Boolean
			Return Me.IsNull(Me.m_AnnualTable.AccountIDColumn)
		End Function

		Public Function IsDateStampColumnNull() As Boolean
			Return Me.IsNull(Me.m_AnnualTable.DateStampColumn)
		End Function

		Public Function IsEmployeeIDColumnNull() As Boolean
			Return Me.IsNull(Me.m_AnnualTable.EmployeeIDColumn)
		End Function

		Public Function IsResidualColumnNull() As Boolean
			Return Me.IsNull(Me.m_AnnualTable.ResidualColumn)
		End Function

		Public Function IsValueColumnNull() As Boolean
			' Tells an unset value from a stored zero: after Value = 0 it returns False, and after
			' SetValueColumnNull it returns True.
			Return Me.IsNull(Me.m_AnnualTable.ValueColumn)
		End Function

		Public Sub SetAnnualIDColumnNull()
			Me(Me.m_AnnualTable.AnnualIDColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetAccountIDColumnNull()
			Me(Me.m_AnnualTable.AccountIDColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetDateStampColumnNull()
			Me(Me.m_AnnualTable.DateStampColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetEmployeeIDColumnNull()
			Me(Me.m_AnnualTable.EmployeeIDColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetResidualColumnNull()
			Me(Me.m_AnnualTable.ResidualColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetValueColumnNull()
			Me(Me.m_AnnualTable.ValueColumn) = System.Convert.DBNull
		End Sub
	End Class
End Namespace
