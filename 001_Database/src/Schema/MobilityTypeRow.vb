' Typed row for a MobilityTypeTable holding an integer key and a name. Each is reachable through a
' property, a DBNull test and a DBNull writer that use column objects from the table the
' constructor caches.
Namespace Schema

<System.Diagnostics.DebuggerStepThrough()> _
Public Class MobilityTypeRow
    Inherits DataRow

    Private m_MobilityTypeTable As MobilityTypeTable

    Friend Sub New(ByVal rb As DataRowBuilder)
        MyBase.New(rb)

        ' Throws InvalidCastException unless the row was built for a MobilityTypeTable.
        Me.m_MobilityTypeTable = CType(Me.Table, MobilityTypeTable)

    End Sub

    Public Property MobilityTypeID() As Integer
        Get
            ' A DBNull key throws instead of reading as 0, so check IsMobilityTypeIDColumnNull
            ' first.
            Return CType(Me(Me.m_MobilityTypeTable.MobilityTypeIDColumn), Integer)
        End Get

        Set(ByVal Value As Integer)
            Me(Me.m_MobilityTypeTable.MobilityTypeIDColumn) = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return CType(Me(Me.m_MobilityTypeTable.NameColumn), String)
        End Get

        Set(ByVal Value As String)
            Me(Me.m_MobilityTypeTable.NameColumn) = value
        End Set
    End Property

    Public Function IsMobilityTypeIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_MobilityTypeTable.MobilityTypeIDColumn)
    End Function

    Public Function IsNameColumnNull() As Boolean
        Return Me.IsNull(Me.m_MobilityTypeTable.NameColumn)
    End Function

    Public Sub SetMobilityTypeIDColumnNull()
        Me(Me.m_MobilityTypeTable.MobilityTypeIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetNameColumnNull()
        Me(Me.m_MobilityTypeTable.NameColumn) = System.Convert.DBNull
    End Sub

End Class
End Namespace
