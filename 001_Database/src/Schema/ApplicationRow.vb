' Wraps one row of an ApplicationTable so callers read and write its five columns as typed Integer
' and Date values instead of Object. The constructor caches the owning table, and every accessor
' uses that table's column objects to index the row. The typed getters cannot return DBNull, so
' the Is...Null and Set...Null pairs are how callers test for a missing value and store one.
Imports System.Data

Namespace Schema
''' <summary>
''' The attribute makes the debugger step over these accessors rather than into them.
''' </summary>
<System.Diagnostics.DebuggerStepThrough()> _
Public Class ApplicationRow
	Inherits DataRow

	Private m_ApplicationTable As ApplicationTable

	''' <summary>
	''' Only the DataTable row-building machinery can call this, since it supplies the builder. The
	''' cast throws InvalidCastException if the row belongs to a table of any other type.
	''' </summary>
	Friend Sub New(ByVal rb As DataRowBuilder)
		MyBase.New(rb)

		Me.m_ApplicationTable = CType(Me.Table, ApplicationTable)
	End Sub


	Public Property ApplicationID() As Integer
		Get
			' Reading a column that holds DBNull throws InvalidCastException in the conversion, so
			' check IsApplicationIDColumnNull first.
			Return CType(Me(Me.m_ApplicationTable.ApplicationIDColumn), Integer)
		End Get
		Set(ByVal Value As Integer)
			Me(Me.m_ApplicationTable.ApplicationIDColumn) = Value
		End Set
	End Property

	Public Property ApplicantID() As Integer
		Get
			Return CType(Me(Me.m_ApplicationTable.ApplicantIDColumn), Integer)
		End Get
		Set(ByVal Value As Integer)
			Me(Me.m_ApplicationTable.ApplicantIDColumn) = Value
		End Set
	End Property

	Public Property DateStamp() As Date
		Get
			Return CType(Me(Me.m_ApplicationTable.DateStampColumn), Date)
		End Get
		Set(ByVal Value As Date)
			Me(Me.m_ApplicationTable.DateStampColumn) = Value
		End Set
	End Property

	Public Property DepartmentID() As Integer
		Get
			Return CType(Me(Me.m_ApplicationTable.DepartmentIDColumn), Integer)
		End Get
		Set(ByVal Value As Integer)
			Me(Me.m_ApplicationTable.DepartmentIDColumn) = Value
		End Set
	End Property

	Public Property PositionID() As Integer
		Get
			Return CType(Me(Me.m_ApplicationTable.PositionIDColumn), Integer)
		End Get
		Set(ByVal Value As Integer)
			Me(Me.m_ApplicationTable.PositionIDColumn) = Value
		End Set
	End Property

	Public Function IsApplicationIDColumnNull() As Boolean
		Return Me.IsNull(Me.m_ApplicationTable.ApplicationIDColumn)
	End Function

	Public Function IsApplicantIDColumnNull() As Boolean
		Return Me.IsNull(Me.m_ApplicationTable.ApplicantIDColumn)
	End Function

	Public Function IsDateStampColumnNull() As Boolean
		Return Me.IsNull(Me.m_ApplicationTable.DateStampColumn)
	End Function

	Public Function IsDepartmentIDColumnNull() As Boolean
		Return Me.IsNull(Me.m_ApplicationTable.DepartmentIDColumn)
	End Function

	Public Function IsPositionIDColumnNull() As Boolean
		Return Me.IsNull(Me.m_ApplicationTable.PositionIDColumn)
	End Function

	Public Sub SetApplicationIDColumnNull()
		' DBNull, not Nothing, marks the value as missing; if the column disallows nulls, the
		' DataRow indexer throws.
		Me(Me.m_ApplicationTable.ApplicationIDColumn) = System.Convert.DBNull
	End Sub

	Public Sub SetApplicantIDColumnNull()
		Me(Me.m_ApplicationTable.ApplicantIDColumn) = System.Convert.DBNull
	End Sub

	Public Sub SetDateStampColumnNull()
		Me(Me.m_ApplicationTable.DateStampColumn) = System.Convert.DBNull
	End Sub

	Public Sub SetDepartmentIDColumnNull()
		Me(Me.m_ApplicationTable.DepartmentIDColumn) = System.Convert.DBNull
	End Sub

	Public Sub SetPositionIDColumnNull()
		Me(Me.m_ApplicationTable.PositionIDColumn) = System.Convert.DBNull
	End Sub

End Class
End Namespace
