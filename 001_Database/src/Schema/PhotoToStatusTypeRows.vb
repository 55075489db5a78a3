' Defines typed DataRow classes, each bound to a typed table of matching name, that turn column
' reads and writes into properties of the right .NET type. All the classes follow one pattern. The
' Friend constructor, reached through the table's row builder, casts the owning table once and
' keeps it. Each property, null test and null setter then goes through that cached table's column
' accessors. Getters cast the stored value directly, so reading a column that holds DBNull throws;
' callers test with the matching Is...ColumnNull method first and store DBNull with
' Set...ColumnNull. DebuggerStepThrough on each class makes the debugger step over these members.
Namespace Schema

    ''' <summary>
    ''' Typed row for PhotoTable, with an integer PhotoID, an integer EmployeeID and a FileURL
    ''' string. Nothing in this class checks that EmployeeID matches any employee row.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class PhotoRow
        Inherits System.Data.DataRow

        ''' <summary>
        ''' Owner table, cast once at construction and kept for the row's life. Every member reaches
        ''' its column through this field's accessors rather than by name.
        ''' </summary>
        Private m_PhotoTable As PhotoTable

        ''' <summary>
        ''' Friend, so rows come from the table's NewRow, whose builder is passed here. The cast
        ''' below succeeds only when the builder's table is a PhotoTable; otherwise it throws
        ''' InvalidCastException.
        ''' </summary>
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)

            Me.m_PhotoTable = CType(Me.Table, PhotoTable)

        End Sub

        Public Property PhotoID() As Integer
            Get
                ' CType on DBNull throws InvalidCastException, so call IsPhotoIDColumnNull first
                ' whenever the value may be missing.
                Return CType(Me(Me.m_PhotoTable.PhotoIDColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                ' For a row already in its table, writing through the indexer raises the table's
                ' column and row change events. The value is also checked against the column's
                ' type and constraints.
                Me(Me.m_PhotoTable.PhotoIDColumn) = Value

            End Set
        End Property

        Public Property EmployeeID() As Integer
            Get
                ' The integer read succeeds only when a value is stored; an unset or nulled
                ' EmployeeID throws here rather than returning 0.
                Return CType(Me(Me.m_PhotoTable.EmployeeIDColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_PhotoTable.EmployeeIDColumn) = Value

            End Set
        End Property

        Public Property FileURL() As String
            Get
                ' String read. A DBNull here also throws rather than returning Nothing or an empty
                ' string.
                Return CType(Me(Me.m_PhotoTable.FileURLColumn), String)

            End Get
            Set(ByVal Value As String)
                Me(Me.m_PhotoTable.FileURLColumn) = Value

            End Set
        End Property

        ''' <summary>
        ''' Returns True for DBNull only. An empty string or 0 counts as a value, so this is the one
        ''' reliable guard before a getter.
        ''' </summary>
        Public Function IsPhotoIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_PhotoTable.PhotoIDColumn)

        End Function

        Public Function IsEmployeeIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_PhotoTable.EmployeeIDColumn)

        End Function

        Public Function IsFileURLColumnNull() As Boolean
            Return Me.IsNull(Me.m_PhotoTable.FileURLColumn)

        End Function

        ''' <summary>
        ''' Stores DBNull in place of a value. Whether that is accepted depends on the column's
        ''' AllowDBNull in PhotoTable. Afterwards the PhotoID getter throws until a value is written
        ''' again.
        ''' </summary>
        Public Sub SetPhotoIDColumnNull()
            Me(Me.m_PhotoTable.PhotoIDColumn) = Convert.DBNull

        End Sub

        Public Sub SetEmployeeIDColumnNull()
            Me(Me.m_PhotoTable.EmployeeIDColumn) = Convert.DBNull

        End Sub

        Public Sub SetFileURLColumnNull()
            Me(Me.m_PhotoTable.FileURLColumn) = Convert.DBNull

        End Sub

    End Class

    ''' <summary>
    ''' Typed row for PlanTable with an integer ID and a Name, following the same cached-table
    ''' pattern as PhotoRow.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class PlanRow
        Inherits System.Data.DataRow

        Private m_PlanTable As PlanTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)

            ' Throws InvalidCastException if the builder's table is not a PlanTable.
            Me.m_PlanTable = CType(Me.Table, PlanTable)

        End Sub

        Public Property PlanID() As Integer
            Get
                Return CType(Me(Me.m_PlanTable.PlanIDColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_PlanTable.PlanIDColumn) = Value

            End Set
        End Property

        Public Property Name() As String
            Get
                ' Throws on DBNull like every getter here; IsNameColumnNull is the guard for a
                ' plan whose name may be unset.
                Return CType(Me(Me.m_PlanTable.NameColumn), String)

            End Get
            Set(ByVal Value As String)
                Me(Me.m_PlanTable.NameColumn) = Value

            End Set
        End Property

        Public Function IsPlanIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_PlanTable.PlanIDColumn)

        End Function

        Public Function IsNameColumnNull() As Boolean
            Return Me.IsNull(Me.m_PlanTable.NameColumn)

        End Function

        ''' <summary>
        ''' After this call, PlanID reads throw and IsPlanIDColumnNull reports True until a value is
        ''' set again.
        ''' </summary>
        Public Sub SetPlanIDColumnNull()
            Me(Me.m_PlanTable.PlanIDColumn) = Convert.DBNull

        End Sub

        Public Sub SetNameColumnNull()
            Me(Me.m_PlanTable.NameColumn) = Convert.DBNull

        End Sub

    End Class

    ''' <summary>
    ''' Typed row for PositionTable, mixing integer, Double, Date and String columns. The getters
    ''' differ only in the type they cast the stored value to.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class PositionRow
        Inherits System.Data.DataRow

        Private m_PositionTable As PositionTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)

            ' Caches the owner as a PositionTable. The seven properties below all depend on this
            ' cast having succeeded.
            Me.m_PositionTable = CType(Me.Table, PositionTable)

        End Sub

        Public Property PositionID() As Integer
            Get
                Return CType(Me(Me.m_PositionTable.PositionIDColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_PositionTable.PositionIDColumn) = Value

            End Set
        End Property

        Public Property BaseSalary() As Double
            Get
                ' Cast to Double. A DBNull, or a stored value that cannot convert to Double,
                ' throws InvalidCastException.
                Return CType(Me(Me.m_PositionTable.BaseSalaryColumn), Double)

            End Get
            Set(ByVal Value As Double)
                Me(Me.m_PositionTable.BaseSalaryColumn) = Value

            End Set
        End Property

        Public Property DateStamp() As Date
            Get
                ' VB Date is System.DateTime, so a stored DateTime comes back unchanged when
                ' present.
                Return CType(Me(Me.m_PositionTable.DateStampColumn), Date)

            End Get
            Set(ByVal Value As Date)
                Me(Me.m_PositionTable.DateStampColumn) = Value

            End Set
        End Property

        Public Property Description() As String
            Get
                Return CType(Me(Me.m_PositionTable.DescriptionColumn), String)

            End Get
            Set(ByVal Value As String)
                Me(Me.m_PositionTable.DescriptionColumn) = Value

            End Set
        End Property

        ''' <summary>
        ''' Grade and Points are separate integer columns. This class neither relates them nor
        ''' limits their range.
        ''' </summary>
        Public Property Grade() As Integer
            Get
                Return CType(Me(Me.m_PositionTable.GradeColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_PositionTable.GradeColumn) = Value

            End Set
        End Property

        Public Property Name() As String
            Get
                Return CType(Me(Me.m_PositionTable.NameColumn), String)

            End Get
            Set(ByVal Value As String)
                Me(Me.m_PositionTable.NameColumn) = Value

            End Set
        End Property

        Public Property Points() As Integer
            Get
                Return CType(Me(Me.m_PositionTable.PointsColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_PositionTable.PointsColumn) = Value

            End Set
        End Property

        ''' <summary>
        ''' Seven null tests follow, one per property, each guarding the getter of the same name.
        ''' </summary>
        Public Function IsPositionIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_PositionTable.PositionIDColumn)

        End Function

        Public Function IsBaseSalaryColumnNull() As Boolean
            Return Me.IsNull(Me.m_PositionTable.BaseSalaryColumn)

        End Function

        Public Function IsDateStampColumnNull() As Boolean
            Return Me.IsNull(Me.m_PositionTable.DateStampColumn)

        End Function

        Public Function IsDescriptionColumnNull() As Boolean
            Return Me.IsNull(Me.m_PositionTable.DescriptionColumn)

        End Function

        Public Function IsGradeColumnNull() As Boolean
            Return Me.IsNull(Me.m_PositionTable.GradeColumn)

        End Function

        Public Function IsNameColumnNull() As Boolean
            Return Me.IsNull(Me.m_PositionTable.NameColumn)

        End Function

        Public Function IsPointsColumnNull() As Boolean
            Return Me.IsNull(Me.m_PositionTable.PointsColumn)

        End Function

        Public Sub SetPositionIDColumnNull()
            Me(Me.m_PositionTable.PositionIDColumn) = Convert.DBNull

        End Sub

        Public Sub SetBaseSalaryColumnNull()
            Me(Me.m_PositionTable.BaseSalaryColumn) = Convert.DBNull

        End Sub

        ''' <summary>
        ''' Clearing DateStamp leaves the other columns untouched; only the DateStamp getter starts
        ''' throwing.
        ''' </summary>
        Public Sub SetDateStampColumnNull()
            Me(Me.m_PositionTable.DateStampColumn) = Convert.DBNull

        End Sub

        Public Sub SetDescriptionColumnNull()
            Me(Me.m_PositionTable.DescriptionColumn) = Convert.DBNull

        End Sub

        Public Sub SetGradeColumnNull()
            Me(Me.m_PositionTable.GradeColumn) = Convert.DBNull

        End Sub

        Public Sub SetNameColumnNull()
            Me(Me.m_PositionTable.NameColumn) = Convert.DBNull

        End Sub

        Public Sub SetPointsColumnNull()
            Me(Me.m_PositionTable.PointsColumn) = Convert.DBNull

        End Sub

    End Class

    ''' <summary>
    ''' Typed row for ReferenceTable with an integer ID, a Name and free-text Notes.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class ReferenceRow
        Inherits System.Data.DataRow

        Private m_ReferenceTable As ReferenceTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)

            Me.m_ReferenceTable = CType(Me.Table, ReferenceTable)

        End Sub

        Public Property ReferenceID() As Integer
            Get
                Return CType(Me(Me.m_ReferenceTable.ReferenceIDColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_ReferenceTable.ReferenceIDColumn) = Value

            End Set
        End Property

        Public Property Name() As String
            Get
                Return CType(Me(Me.m_ReferenceTable.NameColumn), String)

            End Get
            Set(ByVal Value As String)
                Me(Me.m_ReferenceTable.NameColumn) = Value

            End Set
        End Property

        Public Property Notes() As String
            Get
                ' Like every String getter here, this throws on DBNull rather than yielding an
                ' empty string. Test IsNotesColumnNull first for optional text.
                Return CType(Me(Me.m_ReferenceTable.NotesColumn), String)

            End Get
            Set(ByVal Value As String)
                Me(Me.m_ReferenceTable.NotesColumn) = Value

            End Set
        End Property

        Public Function IsReferenceIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_ReferenceTable.ReferenceIDColumn)

        End Function

        Public Function IsNameColumnNull() As Boolean
            Return Me.IsNull(Me.m_ReferenceTable.NameColumn)

        End Function

        Public Function IsNotesColumnNull() As Boolean
            Return Me.IsNull(Me.m_ReferenceTable.NotesColumn)

        End Function

        Public Sub SetReferenceIDColumnNull()
            Me(Me.m_ReferenceTable.ReferenceIDColumn) = Convert.DBNull

        End Sub

        Public Sub SetNameColumnNull()
            Me(Me.m_ReferenceTable.NameColumn) = Convert.DBNull

        End Sub

        ''' <summary>
        ''' Marks the notes as absent with DBNull. This is distinct from writing an empty string,
        ''' which IsNotesColumnNull reports as False.
        ''' </summary>
        Public Sub SetNotesColumnNull()
            Me(Me.m_ReferenceTable.NotesColumn) = Convert.DBNull

        End Sub

    End Class

    ''' <summary>
    ''' Typed row for ReviewTable, the widest class in this file with nine columns, each having a
    ''' property, a null test and a null setter.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class ReviewRow
        Inherits System.Data.DataRow

        Private m_ReviewTable As ReviewTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)

            Me.m_ReviewTable = CType(Me.Table, ReviewTable)

        End Sub

        Public Property ReviewID() As Integer
            Get
                Return CType(Me(Me.m_ReviewTable.ReviewIDColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_ReviewTable.ReviewIDColumn) = Value

            End Set
        End Property

        Public Property Comments() As String
            Get
                Return CType(Me(Me.m_ReviewTable.CommentsColumn), String)

            End Get
            Set(ByVal Value As String)
                Me(Me.m_ReviewTable.CommentsColumn) = Value

            End Set
        End Property

        Public Property DateStamp() As Date
            Get
                Return CType(Me(Me.m_ReviewTable.DateStampColumn), Date)

            End Get
            Set(ByVal Value As Date)
                Me(Me.m_ReviewTable.DateStampColumn) = Value

            End Set
        End Property

        ''' <summary>
        ''' EmployeeID and ReviewTypeID hold integer IDs. This class does no lookup of the rows they
        ''' name, so any integer is stored as given.
        ''' </summary>
        Public Property EmployeeID() As Integer
            Get
                Return CType(Me(Me.m_ReviewTable.EmployeeIDColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_ReviewTable.EmployeeIDColumn) = Value

            End Set
        End Property

        Public Property IsCompleted() As Boolean
            Get
                ' Boolean cast. DBNull throws, so an unset IsCompleted is never read as False;
                ' check IsIsCompletedColumnNull first.
                Return CType(Me(Me.m_ReviewTable.IsCompletedColumn), Boolean)

            End Get
            Set(ByVal Value As Boolean)
                Me(Me.m_ReviewTable.IsCompletedColumn) = Value

            End Set
        End Property

        Public Property Name() As String
            Get
                Return CType(Me(Me.m_ReviewTable.NameColumn), String)

            End Get
            Set(ByVal Value As String)
                Me(Me.m_ReviewTable.NameColumn) = Value

            End Set
        End Property

        ''' <summary>
        ''' ReviewDate and DateStamp are two independent Date columns. Setting one never changes the
        ''' other.
        ''' </summary>
        Public Property ReviewDate() As Date
            Get
                Return CType(Me(Me.m_ReviewTable.ReviewDateColumn), Date)

            End Get
            Set(ByVal Value As Date)
                Me(Me.m_ReviewTable.ReviewDateColumn) = Value

            End Set
        End Property

        Public Property ReviewTypeID() As Integer
            Get
                Return CType(Me(Me.m_ReviewTable.ReviewTypeIDColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_ReviewTable.ReviewTypeIDColumn) = Value

            End Set
        End Property

        ''' <summary>
        ''' Integer Score column of this row. It is a plain value, unrelated in this class to the
        ''' ScoreRow type below.
        ''' </summary>
        Public Property Score() As Integer
            Get
                Return CType(Me(Me.m_ReviewTable.ScoreColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_ReviewTable.ScoreColumn) = Value

            End Set
        End Property

        ''' <summary>
        ''' Returns True only when ReviewID holds DBNull, as it does after SetReviewIDColumnNull.
        ''' </summary>
        Public Function IsReviewIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_ReviewTable.ReviewIDColumn)

        End Function

        Public Function IsCommentsColumnNull() As Boolean
            Return Me.IsNull(Me.m_ReviewTable.CommentsColumn)

        End Function

        Public Function IsDateStampColumnNull() As Boolean
            Return Me.IsNull(Me.m_ReviewTable.DateStampColumn)

        End Function

        Public Function IsEmployeeIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_ReviewTable.EmployeeIDColumn)

        End Function

        Public Function IsIsCompletedColumnNull() As Boolean
            Return Me.IsNull(Me.m_ReviewTable.IsCompletedColumn)

        End Function

        Public Function IsNameColumnNull() As Boolean
            Return Me.IsNull(Me.m_ReviewTable.NameColumn)

        End Function

        Public Function IsReviewDateColumnNull() As Boolean
            Return Me.IsNull(Me.m_ReviewTable.ReviewDateColumn)

        End Function

        Public Function IsReviewTypeIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_ReviewTable.ReviewTypeIDColumn)

        End Function

        Public Function IsScoreColumnNull() As Boolean
            Return Me.IsNull(Me.m_ReviewTable.ScoreColumn)

        End Function

        Public Sub SetReviewIDColumnNull()
            Me(Me.m_ReviewTable.ReviewIDColumn) = Convert.DBNull

        End Sub

        Public Sub SetCommentsColumnNull()
            Me(Me.m_ReviewTable.CommentsColumn) = Convert.DBNull

        End Sub

        Public Sub SetDateStampColumnNull()
            Me(Me.m_ReviewTable.DateStampColumn) = Convert.DBNull

        End Sub

        Public Sub SetEmployeeIDColumnNull()
            Me(Me.m_ReviewTable.EmployeeIDColumn) = Convert.DBNull

        End Sub

        ''' <summary>
        ''' After this, IsCompleted reads throw, giving a third state besides True and False that
        ''' only IsIsCompletedColumnNull reveals.
        ''' </summary>
        Public Sub SetIsCompletedColumnNull()
            Me(Me.m_ReviewTable.IsCompletedColumn) = Convert.DBNull

        End Sub

        Public Sub SetNameColumnNull()
            Me(Me.m_ReviewTable.NameColumn) = Convert.DBNull

        End Sub

        Public Sub SetReviewDateColumnNull()
            Me(Me.m_ReviewTable.ReviewDateColumn) = Convert.DBNull

        End Sub

        Public Sub SetReviewTypeIDColumnNull()
            Me(Me.m_ReviewTable.ReviewTypeIDColumn) = Convert.DBNull

        End Sub

        Public Sub SetScoreColumnNull()
            Me(Me.m_ReviewTable.ScoreColumn) = Convert.DBNull

        End Sub

    End Class

    ''' <summary>
    ''' Typed row for ReviewTypeTable with an integer ID and a Name.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class ReviewTypeRow
        Inherits System.Data.DataRow

        Private m_ReviewTypeTable As ReviewTypeTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)

            ' Throws InvalidCastException if the builder's table is not a ReviewTypeTable.
            Me.m_ReviewTypeTable = CType(Me.Table, ReviewTypeTable)

        End Sub

        Public Property ReviewTypeID() As Integer
            Get
                ' Read as Integer; throws on DBNull, so a new row whose table gives this column no
                ' default must be assigned before reading.
                Return CType(Me(Me.m_ReviewTypeTable.ReviewTypeIDColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_ReviewTypeTable.ReviewTypeIDColumn) = Value

            End Set
        End Property

        Public Property Name() As String
            Get
                Return CType(Me(Me.m_ReviewTypeTable.NameColumn), String)

            End Get
            Set(ByVal Value As String)
                Me(Me.m_ReviewTypeTable.NameColumn) = Value

            End Set
        End Property

        Public Function IsReviewTypeIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_ReviewTypeTable.ReviewTypeIDColumn)

        End Function

        Public Function IsNameColumnNull() As Boolean
            Return Me.IsNull(Me.m_ReviewTypeTable.NameColumn)

        End Function

        Public Sub SetReviewTypeIDColumnNull()
            Me(Me.m_ReviewTypeTable.ReviewTypeIDColumn) = Convert.DBNull

        End Sub

        Public Sub SetNameColumnNull()
            Me(Me.m_ReviewTypeTable.NameColumn) = Convert.DBNull

        End Sub

    End Class

    ''' <summary>
    ''' Typed row for RoleTable with an integer ID and a Name, following the same pattern.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class RoleRow
        Inherits System.Data.DataRow

        Private m_RoleTable As RoleTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)

            Me.m_RoleTable = CType(Me.Table, RoleTable)

        End Sub

        Public Property RoleID() As Integer
            Get
                Return CType(Me(Me.m_RoleTable.RoleIDColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_RoleTable.RoleIDColumn) = Value

            End Set
        End Property

        Public Property Name() As String
            Get
                ' Name read; DBNull throws, so guard with IsNameColumnNull when a role may have no
                ' name.
                Return CType(Me(Me.m_RoleTable.NameColumn), String)

            End Get
            Set(ByVal Value As String)
                Me(Me.m_RoleTable.NameColumn) = Value

            End Set
        End Property

        Public Function IsRoleIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_RoleTable.RoleIDColumn)

        End Function

        Public Function IsNameColumnNull() As Boolean
            Return Me.IsNull(Me.m_RoleTable.NameColumn)

        End Function

        Public Sub SetRoleIDColumnNull()
            Me(Me.m_RoleTable.RoleIDColumn) = Convert.DBNull

        End Sub

        Public Sub SetNameColumnNull()
            Me(Me.m_RoleTable.NameColumn) = Convert.DBNull

        End Sub

    End Class

    ''' <summary>
    ''' Typed row for ScoreTable. ReviewID and CategoryID hold integer IDs and Value holds a Double;
    ''' no link to ReviewRow is enforced here.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class ScoreRow
        Inherits System.Data.DataRow

        Private m_ScoreTable As ScoreTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)

            Me.m_ScoreTable = CType(Me.Table, ScoreTable)

        End Sub

        Public Property ScoreID() As Integer
            Get
                Return CType(Me(Me.m_ScoreTable.ScoreIDColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_ScoreTable.ScoreIDColumn) = Value

            End Set
        End Property

        Public Property CategoryID() As Integer
            Get
                Return CType(Me(Me.m_ScoreTable.CategoryIDColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_ScoreTable.CategoryIDColumn) = Value

            End Set
        End Property

        Public Property DateStamp() As Date
            Get
                Return CType(Me(Me.m_ScoreTable.DateStampColumn), Date)

            End Get
            Set(ByVal Value As Date)
                Me(Me.m_ScoreTable.DateStampColumn) = Value

            End Set
        End Property

        Public Property ReviewID() As Integer
            Get
                ' Integer ID read with no lookup. An ID naming no review is returned as is.
                Return CType(Me(Me.m_ScoreTable.ReviewIDColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_ScoreTable.ReviewIDColumn) = Value

            End Set
        End Property

        ''' <summary>
        ''' The property is named Value, and inside the setter Value names the parameter, so the
        ''' assignment stores the incoming Double rather than calling the property again.
        ''' </summary>
        Public Property Value() As Double
            Get
                ' The stored value is cast to Double, so an Integer in the column is widened,
                ' while DBNull throws.
                Return CType(Me(Me.m_ScoreTable.ValueColumn), Double)

            End Get
            Set(ByVal Value As Double)
                Me(Me.m_ScoreTable.ValueColumn) = Value

            End Set
        End Property

        Public Function IsScoreIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_ScoreTable.ScoreIDColumn)

        End Function

        Public Function IsCategoryIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_ScoreTable.CategoryIDColumn)

        End Function

        Public Function IsDateStampColumnNull() As Boolean
            Return Me.IsNull(Me.m_ScoreTable.DateStampColumn)

        End Function

        Public Function IsReviewIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_ScoreTable.ReviewIDColumn)

        End Function

        Public Function IsValueColumnNull() As Boolean
            Return Me.IsNull(Me.m_ScoreTable.ValueColumn)

        End Function

        Public Sub SetScoreIDColumnNull()
            Me(Me.m_ScoreTable.ScoreIDColumn) = Convert.DBNull

        End Sub

        Public Sub SetCategoryIDColumnNull()
            Me(Me.m_ScoreTable.CategoryIDColumn) = Convert.DBNull

        End Sub

        Public Sub SetDateStampColumnNull()
            Me(Me.m_ScoreTable.DateStampColumn) = Convert.DBNull

        End Sub

        Public Sub SetReviewIDColumnNull()
            Me(Me.m_ScoreTable.ReviewIDColumn) = Convert.DBNull

        End Sub

        ''' <summary>
        ''' Stores DBNull, after which IsValueColumnNull reports True and the Value getter throws.
        ''' </summary>
        Public Sub SetValueColumnNull()
            Me(Me.m_ScoreTable.ValueColumn) = Convert.DBNull

        End Sub

    End Class

    ''' <summary>
    ''' Typed row for StatusTable with Red, Green and Blue integer columns plus Name and
    ''' StatusTypeID. The setters enforce no range on the three integers, so any Int32 is accepted.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class StatusRow
        Inherits System.Data.DataRow

        Private m_StatusTable As StatusTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)

            Me.m_StatusTable = CType(Me.Table, StatusTable)

        End Sub

        Public Property StatusID() As Integer
            Get
                Return CType(Me(Me.m_StatusTable.StatusIDColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_StatusTable.StatusIDColumn) = Value

            End Set
        End Property

        ''' <summary>
        ''' Blue, Green and Red are independent columns, each read and written on its own. Updating
        ''' one leaves the other two as they were.
        ''' </summary>
        Public Property Blue() As Integer
            Get
                Return CType(Me(Me.m_StatusTable.BlueColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_StatusTable.BlueColumn) = Value

            End Set
        End Property

        Public Property Green() As Integer
            Get
                Return CType(Me(Me.m_StatusTable.GreenColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_StatusTable.GreenColumn) = Value

            End Set
        End Property

        Public Property Name() As String
            Get
                Return CType(Me(Me.m_StatusTable.NameColumn), String)

            End Get
            Set(ByVal Value As String)
                Me(Me.m_StatusTable.NameColumn) = Value

            End Set
        End Property

        Public Property Red() As Integer
            Get
                Return CType(Me(Me.m_StatusTable.RedColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_StatusTable.RedColumn) = Value

            End Set
        End Property

        ''' <summary>
        ''' Integer ID with no lookup here; StatusTypeRow holds the same kind of value, but neither
        ''' class checks the link.
        ''' </summary>
        Public Property StatusTypeID() As Integer
            Get
                Return CType(Me(Me.m_StatusTable.StatusTypeIDColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_StatusTable.StatusTypeIDColumn) = Value

            End Set
        End Property

        Public Function IsStatusIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_StatusTable.StatusIDColumn)

        End Function

        ''' <summary>
        ''' Each of the three integer columns has its own null test, so a row can have some of them
        ''' set and others DBNull.
        ''' </summary>
        Public Function IsBlueColumnNull() As Boolean
            Return Me.IsNull(Me.m_StatusTable.BlueColumn)

        End Function

        Public Function IsGreenColumnNull() As Boolean
            Return Me.IsNull(Me.m_StatusTable.GreenColumn)

        End Function

        Public Function IsNameColumnNull() As Boolean
            Return Me.IsNull(Me.m_StatusTable.NameColumn)

        End Function

        Public Function IsRedColumnNull() As Boolean
            Return Me.IsNull(Me.m_StatusTable.RedColumn)

        End Function

        Public Function IsStatusTypeIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_StatusTable.StatusTypeIDColumn)

        End Function

        Public Sub SetStatusIDColumnNull()
            Me(Me.m_StatusTable.StatusIDColumn) = Convert.DBNull

        End Sub

        Public Sub SetBlueColumnNull()
            Me(Me.m_StatusTable.BlueColumn) = Convert.DBNull

        End Sub

        Public Sub SetGreenColumnNull()
            Me(Me.m_StatusTable.GreenColumn) = Convert.DBNull

        End Sub

        Public Sub SetNameColumnNull()
            Me(Me.m_StatusTable.NameColumn) = Convert.DBNull

        End Sub

        Public Sub SetRedColumnNull()
            Me(Me.m_StatusTable.RedColumn) = Convert.DBNull

        End Sub

        Public Sub SetStatusTypeIDColumnNull()
            Me(Me.m_StatusTable.StatusTypeIDColumn) = Convert.DBNull

        End Sub

    End Class

    ''' <summary>
    ''' Typed row for StatusTypeTable with an integer ID and a Name.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class StatusTypeRow
        Inherits System.Data.DataRow

        Private m_StatusTypeTable As StatusTypeTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)

            ' Throws InvalidCastException if the builder's table is not a StatusTypeTable.
            Me.m_StatusTypeTable = CType(Me.Table, StatusTypeTable)

        End Sub

        Public Property StatusTypeID() As Integer
            Get
                Return CType(Me(Me.m_StatusTypeTable.StatusTypeIDColumn), Integer)

            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_StatusTypeTable.StatusTypeIDColumn) = Value

            End Set
        End Property

        Public Property Name() As String
            Get
                Return CType(Me(Me.m_StatusTypeTable.NameColumn), String)

            End Get
            Set(ByVal Value As String)
                Me(Me.m_StatusTypeTable.NameColumn) = Value

            End Set
        End Property

        Public Function IsStatusTypeIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_StatusTypeTable.StatusTypeIDColumn)

        End Function

        Public Function IsNameColumnNull() As Boolean
            Return Me.IsNull(Me.m_StatusTypeTable.NameColumn)

        End Function

        ''' <summary>
        ''' Clears the ID to DBNull. Whether StatusTypeTable allows that is decided by that column's
        ''' AllowDBNull, and ID reads throw until it is set again.
        ''' </summary>
        Public Sub SetStatusTypeIDColumnNull()
            Me(Me.m_StatusTypeTable.StatusTypeIDColumn) = Convert.DBNull

        End Sub

        Public Sub SetNameColumnNull()
            Me(Me.m_StatusTypeTable.NameColumn) = Convert.DBNull

        End Sub

    End Class

End Namespace
