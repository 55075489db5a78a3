' Typed row for a PermissionTable with an integer key, a name and five Boolean flags for create,
' delete, reports, retrieve and update. Every property reads or writes through the base DataRow
' indexer, using column objects from the table cached in the constructor. Each column has a DBNull
' test and a DBNull writer. A getter on a DBNull cell throws, so a flag has three states in
' storage but only two through its property.
Namespace Schema

<System.Diagnostics.DebuggerStepThrough()> _
Public Class PermissionRow
    Inherits DataRow

    Private m_PermissionTable As PermissionTable

    Friend Sub New(ByVal rb As DataRowBuilder)
        MyBase.New(rb)

        ' The table is cast once here, so the many accessors below need no per-call conversion of
        ' Table.
        Me.m_PermissionTable = CType(Me.Table, PermissionTable)

    End Sub

    Public Property PermissionID() As Integer
        Get
            Return CType(Me(Me.m_PermissionTable.PermissionIDColumn), Integer)
        End Get

        Set(ByVal Value As Integer)
            Me(Me.m_PermissionTable.PermissionIDColumn) = value
        End Set
    End Property

    Public Property AllowCreate() As Boolean
        Get
            ' A DBNull AllowCreate does not read as False, because CType throws
            ' InvalidCastException. A caller wanting a default for a missing flag has to call
            ' IsAllowCreateColumnNull first.
            Return CType(Me(Me.m_PermissionTable.AllowCreateColumn), Boolean)
        End Get

        Set(ByVal Value As Boolean)
            Me(Me.m_PermissionTable.AllowCreateColumn) = value
        End Set
    End Property

    Public Property AllowDelete() As Boolean
        Get
            Return CType(Me(Me.m_PermissionTable.AllowDeleteColumn), Boolean)
        End Get

        Set(ByVal Value As Boolean)
            ' Each flag is its own column, so setting AllowDelete does not change any other flag.
            Me(Me.m_PermissionTable.AllowDeleteColumn) = value
        End Set
    End Property

    Public Property AllowReports() As Boolean
        Get
            Return CType(Me(Me.m_PermissionTable.AllowReportsColumn), Boolean)
        End Get

        Set(ByVal Value As Boolean)
            Me(Me.m_PermissionTable.AllowReportsColumn) = value
        End Set
    End Property

    Public Property AllowRetrieve() As Boolean
        Get
            Return CType(Me(Me.m_PermissionTable.AllowRetrieveColumn), Boolean)
        End Get

        Set(ByVal Value As Boolean)
            Me(Me.m_PermissionTable.AllowRetrieveColumn) = value
        End Set
    End Property

    Public Property AllowUpdate() As Boolean
        Get
            Return CType(Me(Me.m_PermissionTable.AllowUpdateColumn), Boolean)
        End Get

        Set(ByVal Value As Boolean)
            Me(Me.m_PermissionTable.AllowUpdateColumn) = value
        End Set
    End Property

    Public Property Name() As String
        Get
            ' Throws on DBNull like the flag getters, so guard with IsNameColumnNull.
            Return CType(Me(Me.m_PermissionTable.NameColumn), String)
        End Get

        Set(ByVal Value As String)
            Me(Me.m_PermissionTable.NameColumn) = value
        End Set
    End Property

    Public Function IsPermissionIDColumnNull() As Boolean
        ' Returns True for DBNull, which lets a caller learn without an exception whether
        ' PermissionID can be read.
        Return Me.IsNull(Me.m_PermissionTable.PermissionIDColumn)
    End Function

    Public Function IsAllowCreateColumnNull() As Boolean
        Return Me.IsNull(Me.m_PermissionTable.AllowCreateColumn)
    End Function

    Public Function IsAllowDeleteColumnNull() As Boolean
        Return Me.IsNull(Me.m_PermissionTable.AllowDeleteColumn)
    End Function

    Public Function IsAllowReportsColumnNull() As Boolean
        Return Me.IsNull(Me.m_PermissionTable.AllowReportsColumn)
    End Function

    Public Function IsAllowRetrieveColumnNull() As Boolean
        Return Me.IsNull(Me.m_PermissionTable.AllowRetrieveColumn)
    End Function

    Public Function IsAllowUpdateColumnNull() As Boolean
        Return Me.IsNull(Me.m_PermissionTable.AllowUpdateColumn)
    End Function

    Public Function IsNameColumnNull() As Boolean
        Return Me.IsNull(Me.m_PermissionTable.NameColumn)
    End Function

    Public Sub SetPermissionIDColumnNull()
        Me(Me.m_PermissionTable.PermissionIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetAllowCreateColumnNull()
        ' Puts the flag into its third, unset state. The AllowCreate getter then throws until True
        ' or False is assigned again.
        Me(Me.m_PermissionTable.AllowCreateColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetAllowDeleteColumnNull()
        Me(Me.m_PermissionTable.AllowDeleteColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetAllowReportsColumnNull()
        Me(Me.m_PermissionTable.AllowReportsColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetAllowRetrieveColumnNull()
        Me(Me.m_PermissionTable.AllowRetrieveColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetAllowUpdateColumnNull()
        Me(Me.m_PermissionTable.AllowUpdateColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetNameColumnNull()
        ' Stores System.Convert.DBNull. If the column disallows nulls, the base row rejects the
        ' value.
        Me(Me.m_PermissionTable.NameColumn) = System.Convert.DBNull
    End Sub

End Class
End Namespace
