' Wraps one record of a GrantTable in typed properties. Each property reads or writes a single
' column through the base DataRow indexer, and each column also has an Is...ColumnNull test and a
' Set...ColumnNull writer for DBNull. The constructor caches the owning table, and every accessor
' gets its column objects from that cached reference. Getters convert with CType and throw when
' the cell holds DBNull, so callers check the matching null test before reading.
Namespace Schema

''' <summary>
''' When stepping in the debugger, it passes over the members of this class instead of entering
''' their bodies.
''' </summary>
<System.Diagnostics.DebuggerStepThrough()> _
Public Class GrantRow
    Inherits DataRow

    Private m_GrantTable As GrantTable

    ''' <summary>
    ''' Friend keeps row creation inside this assembly. A DataTable supplies the DataRowBuilder when
    ''' it builds a row, and passing it to MyBase.New binds the row to that table.
    ''' </summary>
    Friend Sub New(ByVal rb As DataRowBuilder)
        MyBase.New(rb)

        ' This must come after MyBase.New, which sets Table. The cast throws InvalidCastException
        ' if the row belongs to a table that is not a GrantTable.
        Me.m_GrantTable = CType(Me.Table, GrantTable)

    End Sub

    Public Property GrantID() As Integer
        Get
            ' A DBNull cell makes CType throw InvalidCastException instead of returning 0, so test
            ' IsGrantIDColumnNull first.
            Return CType(Me(Me.m_GrantTable.GrantIDColumn), Integer)
        End Get

        Set(ByVal Value As Integer)
            ' Outside an explicit BeginEdit the new value becomes the current version at once.
            ' Inside one, only the proposed version changes until EndEdit or CancelEdit.
            Me(Me.m_GrantTable.GrantIDColumn) = value
        End Set
    End Property

    Public Property DateStamp() As DateTime
        Get
            Return CType(Me(Me.m_GrantTable.DateStampColumn), DateTime)
        End Get

        Set(ByVal Value As DateTime)
            Me(Me.m_GrantTable.DateStampColumn) = value
        End Set
    End Property

    Public Property EligibilityDate() As DateTime
        Get
            Return CType(Me(Me.m_GrantTable.EligibilityDateColumn), DateTime)
        End Get

        Set(ByVal Value As DateTime)
            Me(Me.m_GrantTable.EligibilityDateColumn) = value
        End Set
    End Property

    Public Property EmployeeID() As Integer
        Get
            Return CType(Me(Me.m_GrantTable.EmployeeIDColumn), Integer)
        End Get

        Set(ByVal Value As Integer)
            Me(Me.m_GrantTable.EmployeeIDColumn) = value
        End Set
    End Property

    Public Property IsEnrolled() As Boolean
        Get
            Return CType(Me(Me.m_GrantTable.IsEnrolledColumn), Boolean)
        End Get

        Set(ByVal Value As Boolean)
            Me(Me.m_GrantTable.IsEnrolledColumn) = value
        End Set
    End Property

    Public Property Notes() As String
        Get
            Return CType(Me(Me.m_GrantTable.NotesColumn), String)
        End Get

        Set(ByVal Value As String)
            Me(Me.m_GrantTable.NotesColumn) = value
        End Set
    End Property

    Public Property Number() As String
        Get
            Return CType(Me(Me.m_GrantTable.NumberColumn), String)
        End Get

        Set(ByVal Value As String)
            Me(Me.m_GrantTable.NumberColumn) = value
        End Set
    End Property

    Public Property Value() As Double
        Get
            Return CType(Me(Me.m_GrantTable.ValueColumn), Double)
        End Get

        Set(ByVal Value As Double)
            ' Inside this setter, value resolves to the Double parameter, which shadows the Value
            ' property, so the argument is what gets stored.
            Me(Me.m_GrantTable.ValueColumn) = value
        End Set
    End Property

    Public Function IsGrantIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_GrantTable.GrantIDColumn)
    End Function

    Public Function IsDateStampColumnNull() As Boolean
        Return Me.IsNull(Me.m_GrantTable.DateStampColumn)
    End Function

    Public Function IsEligibilityDateColumnNull() As Boolean
        Return Me.IsNull(Me.m_GrantTable.EligibilityDateColumn)
    End Function

    Public Function IsEmployeeIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_GrantTable.EmployeeIDColumn)
    End Function

    Public Function IsIsEnrolledColumnNull() As Boolean
        Return Me.IsNull(Me.m_GrantTable.IsEnrolledColumn)
    End Function

    Public Function IsNotesColumnNull() As Boolean
        Return Me.IsNull(Me.m_GrantTable.NotesColumn)
    End Function

    Public Function IsNumberColumnNull() As Boolean
        Return Me.IsNull(Me.m_GrantTable.NumberColumn)
    End Function

    Public Function IsValueColumnNull() As Boolean
        Return Me.IsNull(Me.m_GrantTable.ValueColumn)
    End Function

    Public Sub SetGrantIDColumnNull()
        ' Stores System.Convert.DBNull, which is the value the Is...ColumnNull tests look for. If
        ' the column disallows nulls, the base row rejects it.
        Me(Me.m_GrantTable.GrantIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetDateStampColumnNull()
        Me(Me.m_GrantTable.DateStampColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetEligibilityDateColumnNull()
        Me(Me.m_GrantTable.EligibilityDateColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetEmployeeIDColumnNull()
        Me(Me.m_GrantTable.EmployeeIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetIsEnrolledColumnNull()
        Me(Me.m_GrantTable.IsEnrolledColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetNotesColumnNull()
        Me(Me.m_GrantTable.NotesColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetNumberColumnNull()
        Me(Me.m_GrantTable.NumberColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetValueColumnNull()
        Me(Me.m_GrantTable.ValueColumn) = System.Convert.DBNull
    End Sub
End Class
End Namespace
