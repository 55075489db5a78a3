' Typed row wrappers for four System.Data.DataTable subclasses: departments, districts, documents
' and document types. Each row class casts its owning table once in the constructor and keeps it,
' then reads and writes cells through that table's DataColumn objects. Each property getter casts
' the stored cell to a CLR type, so callers are expected to test the matching IsXColumnNull
' function before reading a column that may hold DBNull. The SetXColumnNull subs are the only way
' shown to store a database null, because the typed setters take value types or strings.
Namespace Schema

	''' <summary>
	''' DebuggerStepThrough makes the debugger step over these accessors, so breakpoints inside them
	''' are skipped while stepping.
	''' </summary>
	<System.Diagnostics.DebuggerStepThrough()> _
	Public Class DepartmentRow
		Inherits System.Data.DataRow
		
		''' <summary>
		''' Cached typed table, so every accessor can reach the column objects without casting
		''' Me.Table again on each call.
		''' </summary>
		Private m_DepartmentTable As DepartmentTable
		
		''' <summary>
		''' Friend limits construction to this assembly; the DataRowBuilder ties the new row to its
		''' table, and MyBase.New must run before Me.Table is usable.
		''' </summary>
		Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
			MyBase.New(rb)
			' Throws InvalidCastException if the row belongs to any table other than a
			' DepartmentTable, so this row type is bound to that one table class.
			m_DepartmentTable = CType(Me.Table, DepartmentTable)
		End Sub
		
		Public Property DepartmentID() As Integer
			Get
				' Indexing by the DataColumn object avoids a name lookup; if the cell holds DBNull
				' the Integer cast throws InvalidCastException, so check IsDepartmentIDColumnNull
				' first.
				Return CType(Me(m_DepartmentTable.DepartmentIDColumn), Integer)
			End Get
			Set(ByVal Value As Integer)
				' Writing through the DataRow indexer runs the column's type conversion and
				' constraint checks, and marks an attached Unchanged row as Modified.
				Me(m_DepartmentTable.DepartmentIDColumn) = Value
			End Set
		End Property
		
		Public Property Description() As String
			Get
				' A DBNull cell cannot be cast to String here and raises InvalidCastException
				' rather than returning Nothing.
				Return CType(Me(m_DepartmentTable.DescriptionColumn), String)
			End Get
			Set(ByVal Value As String)
				Me(m_DepartmentTable.DescriptionColumn) = Value
			End Set
		End Property
		
		Public Property LocationID() As Integer
			Get
				Return CType(Me(m_DepartmentTable.LocationIDColumn), Integer)
			End Get
			Set(ByVal Value As Integer)
				Me(m_DepartmentTable.LocationIDColumn) = Value
			End Set
		End Property
		
		Public Property Name() As String
			Get
				Return CType(Me(m_DepartmentTable.NameColumn), String)
			End Get
			Set(ByVal Value As String)
				Me(m_DepartmentTable.NameColumn) = Value
			End Set
		End Property
		
		Public Property ParentID() As Integer
			Get
				Return CType(Me(m_DepartmentTable.ParentIDColumn), Integer)
			End Get
			Set(ByVal Value As Integer)
				Me(m_DepartmentTable.ParentIDColumn) = Value
			End Set
		End Property
		
		''' <summary>
		''' DataRow.IsNull returns True for DBNull, and is the safe test before any getter in this
		''' class.
		''' </summary>
		Public Function IsDepartmentIDColumnNull() As Boolean
			Return Me.IsNull(m_DepartmentTable.DepartmentIDColumn)
		End Function
		
		Public Function IsDescriptionColumnNull() As Boolean
			Return Me.IsNull(m_DepartmentTable.DescriptionColumn)
		End Function
		
		Public Function IsLocationIDColumnNull() As Boolean
			Return Me.IsNull(m_DepartmentTable.LocationIDColumn)
		End Function
		
		Public Function IsNameColumnNull() As Boolean
			Return Me.IsNull(m_DepartmentTable.NameColumn)
		End Function
		
		Public Function IsParentIDColumnNull() As Boolean
			Return Me.IsNull(m_DepartmentTable.ParentIDColumn)
		End Function
		
		Public Sub SetDepartmentIDColumnNull()
			' Stores DBNull.Value; if the column disallows nulls, the DataRow indexer raises
			' NoNullAllowedException instead.
			Me(m_DepartmentTable.DepartmentIDColumn) = System.Convert.DBNull
		End Sub
		
		Public Sub SetDescriptionColumnNull()
			Me(m_DepartmentTable.DescriptionColumn) = System.Convert.DBNull
		End Sub
		
		Public Sub SetLocationIDColumnNull()
			Me(m_DepartmentTable.LocationIDColumn) = System.Convert.DBNull
		End Sub
		
		Public Sub SetNameColumnNull()
			Me(m_DepartmentTable.NameColumn) = System.Convert.DBNull
		End Sub
		
		Public Sub SetParentIDColumnNull()
			Me(m_DepartmentTable.ParentIDColumn) = System.Convert.DBNull
		End Sub
	End Class
	
	''' <summary>
	''' District row wrapper built the same way as DepartmentRow, over a DistrictTable with four
	''' columns.
	''' </summary>
	<System.Diagnostics.DebuggerStepThrough()> _
	Public Class DistrictRow
		Inherits System.Data.DataRow
		
		Private m_DistrictTable As DistrictTable
		
		Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
			MyBase.New(rb)
			' Same one-time cast as in DepartmentRow; a row from any other table type fails here
			' with InvalidCastException.
			m_DistrictTable = CType(Me.Table, DistrictTable)
		End Sub
		
		Public Property DistrictID() As Integer
			Get
				Return CType(Me(m_DistrictTable.DistrictIDColumn), Integer)
			End Get
			Set(ByVal Value As Integer)
				Me(m_DistrictTable.DistrictIDColumn) = Value
			End Set
		End Property
		
		Public Property CountryID() As Integer
			Get
				' Throws InvalidCastException when CountryID is DBNull; test IsCountryIDColumnNull
				' first.
				Return CType(Me(m_DistrictTable.CountryIDColumn), Integer)
			End Get
			Set(ByVal Value As Integer)
				Me(m_DistrictTable.CountryIDColumn) = Value
			End Set
		End Property
		
		Public Property Name() As String
			Get
				Return CType(Me(m_DistrictTable.NameColumn), String)
			End Get
			Set(ByVal Value As String)
				Me(m_DistrictTable.NameColumn) = Value
			End Set
		End Property
		
		Public Property ShortName() As String
			Get
				Return CType(Me(m_DistrictTable.ShortNameColumn), String)
			End Get
			Set(ByVal Value As String)
				Me(m_DistrictTable.ShortNameColumn) = Value
			End Set
		End Property
		
		''' <summary>
		''' Returns True when the DistrictID cell holds DBNull, which is the only state the Integer
		''' getter cannot convert.
		''' </summary>
		Public Function IsDistrictIDColumnNull() As Boolean
			Return Me.IsNull(m_DistrictTable.DistrictIDColumn)
		End Function
		
		Public Function IsCountryIDColumnNull() As Boolean
			Return Me.IsNull(m_DistrictTable.CountryIDColumn)
		End Function
		
		Public Function IsNameColumnNull() As Boolean
			Return Me.IsNull(m_DistrictTable.NameColumn)
		End Function
		
		Public Function IsShortNameColumnNull() As Boolean
			Return Me.IsNull(m_DistrictTable.ShortNameColumn)
		End Function
		
		Public Sub SetDistrictIDColumnNull()
			' Clears DistrictID to DBNull; a primary-key or non-null column rejects this with an
			' exception from the indexer.
			Me(m_DistrictTable.DistrictIDColumn) = System.Convert.DBNull
		End Sub
		
		Public Sub SetCountryIDColumnNull()
			Me(m_DistrictTable.CountryIDColumn) = System.Convert.DBNull
		End Sub
		
		Public Sub SetNameColumnNull()
			Me(m_DistrictTable.NameColumn) = System.Convert.DBNull
		End Sub
		
		Public Sub SetShortNameColumnNull()
			Me(m_DistrictTable.ShortNameColumn) = System.Convert.DBNull
		End Sub
	End Class
	
	''' <summary>
	''' Document row wrapper with eleven typed columns mixing integers, strings, dates and booleans;
	''' every getter fails on DBNull like the other rows.
	''' </summary>
	<System.Diagnostics.DebuggerStepThrough()> _
	Public Class DocumentRow
		Inherits System.Data.DataRow
		
		Private m_DocumentTable As DocumentTable
		
		Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
			MyBase.New(rb)
			' Binds this row to its DocumentTable once, so all eleven accessors share the cached
			' column objects.
			m_DocumentTable = CType(Me.Table, DocumentTable)
		End Sub
		
		Public Property DocumentID() As Integer
			Get
				Return CType(Me(m_DocumentTable.DocumentIDColumn), Integer)
			End Get
			Set(ByVal Value As Integer)
				Me(m_DocumentTable.DocumentIDColumn) = Value
			End Set
		End Property
		
		Public Property Comments() As String
			Get
				Return CType(Me(m_DocumentTable.CommentsColumn), String)
			End Get
			Set(ByVal Value As String)
				Me(m_DocumentTable.CommentsColumn) = Value
			End Set
		End Property
		
		Public Property DateStamp() As Date
			Get
				' Unboxes the stored value as Date; a DBNull DateStamp throws, so
				' IsDateStampColumnNull is the guard.
				Return CType(Me(m_DocumentTable.DateStampColumn), Date)
			End Get
			Set(ByVal Value As Date)
				Me(m_DocumentTable.DateStampColumn) = Value
			End Set
		End Property
		
		Public Property DocumentTypeID() As Integer
			Get
				Return CType(Me(m_DocumentTable.DocumentTypeIDColumn), Integer)
			End Get
			Set(ByVal Value As Integer)
				Me(m_DocumentTable.DocumentTypeIDColumn) = Value
			End Set
		End Property
		
		Public Property EmployeeID() As Integer
			Get
				Return CType(Me(m_DocumentTable.EmployeeIDColumn), Integer)
			End Get
			Set(ByVal Value As Integer)
				Me(m_DocumentTable.EmployeeIDColumn) = Value
			End Set
		End Property
		
		Public Property ExpirationDate() As Date
			Get
				' ExpirationDate has no nullable form here, so an unset expiration is represented
				' only by DBNull and detected with IsExpirationDateColumnNull.
				Return CType(Me(m_DocumentTable.ExpirationDateColumn), Date)
			End Get
			Set(ByVal Value As Date)
				Me(m_DocumentTable.ExpirationDateColumn) = Value
			End Set
		End Property
		
		Public Property FileURL() As String
			Get
				Return CType(Me(m_DocumentTable.FileURLColumn), String)
			End Get
			Set(ByVal Value As String)
				Me(m_DocumentTable.FileURLColumn) = Value
			End Set
		End Property
		
		Public Property IsValid() As Boolean
			Get
				' Boolean flags also fail on DBNull; a row whose IsValid cell was never set cannot
				' be read until a value is stored or the column supplies a default.
				Return CType(Me(m_DocumentTable.IsValidColumn), Boolean)
			End Get
			Set(ByVal Value As Boolean)
				Me(m_DocumentTable.IsValidColumn) = Value
			End Set
		End Property
		
		Public Property IsVoid() As Boolean
			Get
				' Same DBNull rule as IsValid; the separate IsIsVoidColumnNull check tells an
				' unset flag apart from False.
				Return CType(Me(m_DocumentTable.IsVoidColumn), Boolean)
			End Get
			Set(ByVal Value As Boolean)
				Me(m_DocumentTable.IsVoidColumn) = Value
			End Set
		End Property
		
		Public Property Name() As String
			Get
				Return CType(Me(m_DocumentTable.NameColumn), String)
			End Get
			Set(ByVal Value As String)
				Me(m_DocumentTable.NameColumn) = Value
			End Set
		End Property
		
		Public Property Number() As String
			Get
				Return CType(Me(m_DocumentTable.NumberColumn), String)
			End Get
			Set(ByVal Value As String)
				Me(m_DocumentTable.NumberColumn) = Value
			End Set
		End Property
		
		''' <summary>
		''' True when DocumentID holds DBNull, for example on a new row before any value or default
		''' has been assigned.
		''' </summary>
		Public Function IsDocumentIDColumnNull() As Boolean
			Return Me.IsNull(m_DocumentTable.DocumentIDColumn)
		End Function
		
		Public Function IsCommentsColumnNull() As Boolean
			Return Me.IsNull(m_DocumentTable.CommentsColumn)
		End Function
		
		Public Function IsDateStampColumnNull() As Boolean
			Return Me.IsNull(m_DocumentTable.DateStampColumn)
		End Function
		
		Public Function IsDocumentTypeIDColumnNull() As Boolean
			Return Me.IsNull(m_DocumentTable.DocumentTypeIDColumn)
		End Function
		
		Public Function IsEmployeeIDColumnNull() As Boolean
			Return Me.IsNull(m_DocumentTable.EmployeeIDColumn)
		End Function
		
		Public Function IsExpirationDateColumnNull() As Boolean
			Return Me.IsNull(m_DocumentTable.ExpirationDateColumn)
		End Function
		
		Public Function IsFileURLColumnNull() As Boolean
			Return Me.IsNull(m_DocumentTable.FileURLColumn)
		End Function
		
		Public Function IsIsValidColumnNull() As Boolean
			Return Me.IsNull(m_DocumentTable.IsValidColumn)
		End Function
		
		Public Function IsIsVoidColumnNull() As Boolean
			Return Me.IsNull(m_DocumentTable.IsVoidColumn)
		End Function
		
		Public Function IsNameColumnNull() As Boolean
			Return Me.IsNull(m_DocumentTable.NameColumn)
		End Function
		
		Public Function IsNumberColumnNull() As Boolean
			Return Me.IsNull(m_DocumentTable.NumberColumn)
		End Function
		
		Public Sub SetDocumentIDColumnNull()
			' Writes DBNull.Value into DocumentID; whether this succeeds depends on the column's
			' AllowDBNull setting, enforced by the indexer.
			Me(m_DocumentTable.DocumentIDColumn) = System.Convert.DBNull
		End Sub
		
		Public Sub SetCommentsColumnNull()
			Me(m_DocumentTable.CommentsColumn) = System.Convert.DBNull
		End Sub
		
		Public Sub SetDateStampColumnNull()
			Me(m_DocumentTable.DateStampColumn) = System.Convert.DBNull
		End Sub
		
		Public Sub SetDocumentTypeIDColumnNull()
			Me(m_DocumentTable.DocumentTypeIDColumn) = System.Convert.DBNull
		End Sub
		
		Public Sub SetEmployeeIDColumnNull()
			Me(m_DocumentTable.EmployeeIDColumn) = System.Convert.DBNull
		End Sub
		
		Public Sub SetExpirationDateColumnNull()
			Me(m_DocumentTable.ExpirationDateColumn) = System.Convert.DBNull
		End Sub
		
		''' <summary>
		''' Stores DBNull for FileURL; afterwards the FileURL getter throws until a string is
		''' written back.
		''' </summary>
		Public Sub SetFileURLColumnNull()
			Me(m_DocumentTable.FileURLColumn) = System.Convert.DBNull
		End Sub
		
		Public Sub SetIsValidColumnNull()
			Me(m_DocumentTable.IsValidColumn) = System.Convert.DBNull
		End Sub
		
		Public Sub SetIsVoidColumnNull()
			Me(m_DocumentTable.IsVoidColumn) = System.Convert.DBNull
		End Sub
		
		Public Sub SetNameColumnNull()
			Me(m_DocumentTable.NameColumn) = System.Convert.DBNull
		End Sub
		
		Public Sub SetNumberColumnNull()
			Me(m_DocumentTable.NumberColumn) = System.Convert.DBNull
		End Sub
	End Class
	
	''' <summary>
	''' Document type row wrapper with an integer key and two string columns, following the same
	''' cast-once pattern as the other rows.
	''' </summary>
	<System.Diagnostics.DebuggerStepThrough()> _
	Public Class DocumentTypeRow
		Inherits System.Data.DataRow
		
		Private m_DocumentTypeTable As DocumentTypeTable
		
		Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
			MyBase.New(rb)
			' Cast fails with InvalidCastException unless this row was built for a
			' DocumentTypeTable.
			m_DocumentTypeTable = CType(Me.Table, DocumentTypeTable)
		End Sub
		
		Public Property DocumentTypeID() As Integer
			Get
				' Reading a DBNull DocumentTypeID throws, so test IsDocumentTypeIDColumnNull
				' before reading.
				Return CType(Me(m_DocumentTypeTable.DocumentTypeIDColumn), Integer)
			End Get
			Set(ByVal Value As Integer)
				Me(m_DocumentTypeTable.DocumentTypeIDColumn) = Value
			End Set
		End Property
		
		Public Property Description() As String
			Get
				Return CType(Me(m_DocumentTypeTable.DescriptionColumn), String)
			End Get
			Set(ByVal Value As String)
				Me(m_DocumentTypeTable.DescriptionColumn) = Value
			End Set
		End Property
		
		Public Property Name() As String
			Get
				Return CType(Me(m_DocumentTypeTable.NameColumn), String)
			End Get
			Set(ByVal Value As String)
				Me(m_DocumentTypeTable.NameColumn) = Value
			End Set
		End Property
		
		''' <summary>
		''' Returns the DataRow null state of the key column without converting it, so it never
		''' throws on DBNull.
		''' </summary>
		Public Function IsDocumentTypeIDColumnNull() As Boolean
			Return Me.IsNull(m_DocumentTypeTable.DocumentTypeIDColumn)
		End Function
		
		Public Function IsDescriptionColumnNull() As Boolean
			Return Me.IsNull(m_DocumentTypeTable.DescriptionColumn)
		End Function
		
		Public Function IsNameColumnNull() As Boolean
			Return Me.IsNull(m_DocumentTypeTable.NameColumn)
		End Function
		
		Public Sub SetDocumentTypeIDColumnNull()
			' Sets the key cell to DBNull; the indexer rejects this if the column forbids nulls.
			Me(m_DocumentTypeTable.DocumentTypeIDColumn) = System.Convert.DBNull
		End Sub
		
		Public Sub SetDescriptionColumnNull()
			Me(m_DocumentTypeTable.DescriptionColumn) = System.Convert.DBNull
		End Sub
		
		Public Sub SetNameColumnNull()
			' After this call the Name getter throws InvalidCastException until a string is
			' written back.
			Me(m_DocumentTypeTable.NameColumn) = System.Convert.DBNull
		End Sub
	End Class
	
End Namespace
