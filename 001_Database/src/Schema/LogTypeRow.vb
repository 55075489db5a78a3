' Typed row for a LogTypeTable holding an integer key and a name. The constructor caches the
' owning table, and each column has a property, a DBNull test and a DBNull writer.
Namespace Schema

<System.Diagnostics.DebuggerStepThrough()> _
Public Class LogTypeRow
    Inherits DataRow

    Private m_LogTypeTable As LogTypeTable

    Friend Sub New(ByVal rb As DataRowBuilder)
        MyBase.New(rb)

        Me.m_LogTypeTable = CType(Me.Table, LogTypeTable)

    End Sub

    Public Property LogTypeID() As Integer
        Get
            Return CType(Me(Me.m_LogTypeTable.LogTypeIDColumn), Integer)
        End Get

        Set(ByVal Value As Integer)
            Me(Me.m_LogTypeTable.LogTypeIDColumn) = value
        End Set
    End Property

    Public Property Name() As String
        Get
            ' Throws InvalidCastException on DBNull rather than returning Nothing, so guard with
            ' IsNameColumnNull.
            Return CType(Me(Me.m_LogTypeTable.NameColumn), String)
        End Get

        Set(ByVal Value As String)
            Me(Me.m_LogTypeTable.NameColumn) = value
        End Set
    End Property

    Public Function IsLogTypeIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_LogTypeTable.LogTypeIDColumn)
    End Function

    Public Function IsNameColumnNull() As Boolean
        Return Me.IsNull(Me.m_LogTypeTable.NameColumn)
    End Function

    Public Sub SetLogTypeIDColumnNull()
        ' Afterwards the LogTypeID getter throws until a value is assigned.
        Me(Me.m_LogTypeTable.LogTypeIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetNameColumnNull()
        Me(Me.m_LogTypeTable.NameColumn) = System.Convert.DBNull
    End Sub

End Class
End Namespace
