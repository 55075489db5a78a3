' Wraps one row of a CategoryTable with typed properties for its seven columns, three strings and
' four integers. The constructor caches the owning table, so each accessor indexes the row by that
' table's column objects rather than by name or position. The getters convert directly to Integer
' or String, so a DBNull value makes them throw. The paired Is...ColumnNull checks therefore must
' come before a read, and the Set...ColumnNull methods are how these members store a missing
' value.
Imports System.Data

Namespace Schema
<System.Diagnostics.DebuggerStepThrough()> _
Public Class CategoryRow
	Inherits DataRow

	Private m_CategoryTable As CategoryTable

	Friend Sub New(ByVal rb As DataRowBuilder)
		MyBase.New(rb)

		' The cast is done once here so the accessors need no per-call cast; a row attached to
		' another table type fails at construction.
		Me.m_CategoryTable = CType(Me.Table, CategoryTable)
	End Sub


	Public Property CategoryID() As Integer
		Get
			Return CType(Me(Me.m_CategoryTable.CategoryIDColumn), Integer)
		End Get
		Set(ByVal Value As Integer)
			' Setters write through the DataRow indexer, so the table's column type and
			' constraints are applied at assignment.
			Me(Me.m_CategoryTable.CategoryIDColumn) = Value
		End Set
	End Property

	Public Property Acronym() As String
		Get
			' Even for String, the conversion throws on DBNull rather than yielding Nothing or an
			' empty string, so test IsAcronymColumnNull first.
			Return CType(Me(Me.m_CategoryTable.AcronymColumn), String)
		End Get
		Set(ByVal Value As String)
			Me(Me.m_CategoryTable.AcronymColumn) = Value
		End Set
	End Property

	Public Property CategoryTypeID() As Integer
		Get
			Return CType(Me(Me.m_CategoryTable.CategoryTypeIDColumn), Integer)
		End Get
		Set(ByVal Value As Integer)
			Me(Me.m_CategoryTable.CategoryTypeIDColumn) = Value
		End Set
	End Property

	Public Property Description() As String
		Get
			Return CType(Me(Me.m_CategoryTable.DescriptionColumn), String)
		End Get
		Set(ByVal Value As String)
			Me(Me.m_CategoryTable.DescriptionColumn) = Value
		End Set
	End Property

	Public Property Name() As String
		Get
			Return CType(Me(Me.m_CategoryTable.NameColumn), String)
		End Get
		Set(ByVal Value As String)
			Me(Me.m_CategoryTable.NameColumn) = Value
		End Set
	End Property

	Public Property ParentID() As Integer
		Get
			' When this column is DBNull the getter throws rather than returning 0, so
			' IsParentIDColumnNull is the way to tell a missing value from an ID of 0.
			Return CType(Me(Me.m_CategoryTable.ParentIDColumn), Integer)
		End Get
		Set(ByVal Value As Integer)
			Me(Me.m_CategoryTable.ParentIDColumn) = Value
		End Set
	End Property

	Public Property Sequence() As Integer
		Get
			Return CType(Me(Me.m_CategoryTable.SequenceColumn), Integer)
		End Get
		Set(ByVal Value As Integer)
			Me(Me.m_CategoryTable.SequenceColumn) = Value
		End Set
	End Property

	Public Function IsCategoryIDColumnNull() As Boolean
		Return Me.IsNull(Me.m_CategoryTable.CategoryIDColumn)
	End Function

	Public Function IsAcronymColumnNull() As Boolean
		Return Me.IsNull(Me.m_CategoryTable.AcronymColumn)
	End Function

	Public Function IsCategoryTypeIDColumnNull() As Boolean
		Return Me.IsNull(Me.m_CategoryTable.CategoryTypeIDColumn)
	End Function

	Public Function IsDescriptionColumnNull() As Boolean
		Return Me.IsNull(Me.m_CategoryTable.DescriptionColumn)
	End Function

	Public Function IsNameColumnNull() As Boolean
		Return Me.IsNull(Me.m_CategoryTable.NameColumn)
	End Function

	Public Function IsParentIDColumnNull() As Boolean
		Return Me.IsNull(Me.m_CategoryTable.ParentIDColumn)
	End Function

	Public Function IsSequenceColumnNull() As Boolean
		Return Me.IsNull(Me.m_CategoryTable.SequenceColumn)
	End Function

	Public Sub SetCategoryIDColumnNull()
		Me(Me.m_CategoryTable.CategoryIDColumn) = System.Convert.DBNull
	End Sub

	Public Sub SetAcronymColumnNull()
		Me(Me.m_CategoryTable.AcronymColumn) = System.Convert.DBNull
	End Sub

	Public Sub SetCategoryTypeIDColumnNull()
		Me(Me.m_CategoryTable.CategoryTypeIDColumn) = System.Convert.DBNull
	End Sub

	Public Sub SetDescriptionColumnNull()
		Me(Me.m_CategoryTable.DescriptionColumn) = System.Convert.DBNull
	End Sub

	Public Sub SetNameColumnNull()
		Me(Me.m_CategoryTable.NameColumn) = System.Convert.DBNull
	End Sub

	Public Sub SetParentIDColumnNull()
		Me(Me.m_CategoryTable.ParentIDColumn) = System.Convert.DBNull
	End Sub

	Public Sub SetSequenceColumnNull()
		Me(Me.m_CategoryTable.SequenceColumn) = System.Convert.DBNull
	End Sub

End Class
End Namespace
