' Typed access to a row of a LogTable, whose columns hold a key, a timestamp, a name and
' description, and the integer IDs of a log type, a document and a user. Properties read and write
' the cells through the base DataRow indexer, using column objects from the table the constructor
' caches. Each column has a DBNull test and a DBNull writer, and any getter throws on DBNull.
Namespace Schema

<System.Diagnostics.DebuggerStepThrough()> _
Public Class LogRow
    Inherits DataRow

    Private m_LogTable As LogTable

    Friend Sub New(ByVal rb As DataRowBuilder)
        MyBase.New(rb)

        ' The cast ties every accessor to LogTable columns, so a row from any other table fails
        ' here with InvalidCastException.
        Me.m_LogTable = CType(Me.Table, LogTable)

    End Sub

    Public Property LogID() As Integer
        Get
            Return CType(Me(Me.m_LogTable.LogIDColumn), Integer)
        End Get

        Set(ByVal Value As Integer)
            Me(Me.m_LogTable.LogIDColumn) = value
        End Set
    End Property

    Public Property DateStamp() As DateTime
        Get
            ' CType unboxes the stored DateTime. A DBNull stamp does not read as DateTime.MinValue
            ' but throws, so check IsDateStampColumnNull first.
            Return CType(Me(Me.m_LogTable.DateStampColumn), DateTime)
        End Get

        Set(ByVal Value As DateTime)
            Me(Me.m_LogTable.DateStampColumn) = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return CType(Me(Me.m_LogTable.DescriptionColumn), String)
        End Get

        Set(ByVal Value As String)
            Me(Me.m_LogTable.DescriptionColumn) = value
        End Set
    End Property

    Public Property DocumentID() As Integer
        Get
            ' DocumentID, LogTypeID and UserID return only the stored number; no row of another
            ' table is looked up.
            Return CType(Me(Me.m_LogTable.DocumentIDColumn), Integer)
        End Get

        Set(ByVal Value As Integer)
            Me(Me.m_LogTable.DocumentIDColumn) = value
        End Set
    End Property

    Public Property LogTypeID() As Integer
        Get
            Return CType(Me(Me.m_LogTable.LogTypeIDColumn), Integer)
        End Get

        Set(ByVal Value As Integer)
            ' The assignment raises the table's column change events and, inside BeginEdit, alters
            ' only the proposed version.
            Me(Me.m_LogTable.LogTypeIDColumn) = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return CType(Me(Me.m_LogTable.NameColumn), String)
        End Get

        Set(ByVal Value As String)
            Me(Me.m_LogTable.NameColumn) = value
        End Set
    End Property

    Public Property UserID() As Integer
        Get
            Return CType(Me(Me.m_LogTable.UserIDColumn), Integer)
        End Get

        Set(ByVal Value As Integer)
            Me(Me.m_LogTable.UserIDColumn) = value
        End Set
    End Property

    Public Function IsLogIDColumnNull() As Boolean
        ' Returns True for DBNull; call it before any getter whose column may be empty.
        Return Me.IsNull(Me.m_LogTable.LogIDColumn)
    End Function

    Public Function IsDateStampColumnNull() As Boolean
        Return Me.IsNull(Me.m_LogTable.DateStampColumn)
    End Function

    Public Function IsDescriptionColumnNull() As Boolean
        Return Me.IsNull(Me.m_LogTable.DescriptionColumn)
    End Function

    Public Function IsDocumentIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_LogTable.DocumentIDColumn)
    End Function

    Public Function IsLogTypeIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_LogTable.LogTypeIDColumn)
    End Function

    Public Function IsNameColumnNull() As Boolean
        Return Me.IsNull(Me.m_LogTable.NameColumn)
    End Function

    Public Function IsUserIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_LogTable.UserIDColumn)
    End Function

    Public Sub SetLogIDColumnNull()
        ' Stores System.Convert.DBNull. A column that disallows nulls makes the base row reject
        ' the value.
        Me(Me.m_LogTable.LogIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetDateStampColumnNull()
        Me(Me.m_LogTable.DateStampColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetDescriptionColumnNull()
        Me(Me.m_LogTable.DescriptionColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetDocumentIDColumnNull()
        Me(Me.m_LogTable.DocumentIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetLogTypeIDColumnNull()
        Me(Me.m_LogTable.LogTypeIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetNameColumnNull()
        Me(Me.m_LogTable.NameColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetUserIDColumnNull()
        ' Afterwards UserID throws on read until a new integer is assigned.
        Me(Me.m_LogTable.UserIDColumn) = System.Convert.DBNull
    End Sub

End Class
End Namespace
