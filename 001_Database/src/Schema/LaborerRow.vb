' Typed row for a LaborerTable with an integer key and a name, each reachable through a property,
' a DBNull test and a DBNull setter. The constructor caches the owning table for the column
' lookups the accessors make.
Namespace Schema

<System.Diagnostics.DebuggerStepThrough()> _
Public Class LaborerRow
    Inherits DataRow

    Private m_LaborerTable As LaborerTable

    Friend Sub New(ByVal rb As DataRowBuilder)
        MyBase.New(rb)

        ' The cast fails unless the builder came from a LaborerTable.
        Me.m_LaborerTable = CType(Me.Table, LaborerTable)

    End Sub

    Public Property LaborerID() As Integer
        Get
            Return CType(Me(Me.m_LaborerTable.LaborerIDColumn), Integer)
        End Get

        Set(ByVal Value As Integer)
            Me(Me.m_LaborerTable.LaborerIDColumn) = value
        End Set
    End Property

    Public Property Name() As String
        Get
            ' Throws InvalidCastException on a DBNull name instead of returning Nothing, so check
            ' IsNameColumnNull first.
            Return CType(Me(Me.m_LaborerTable.NameColumn), String)
        End Get

        Set(ByVal Value As String)
            Me(Me.m_LaborerTable.NameColumn) = value
        End Set
    End Property

    Public Function IsLaborerIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_LaborerTable.LaborerIDColumn)
    End Function

    Public Function IsNameColumnNull() As Boolean
        Return Me.IsNull(Me.m_LaborerTable.NameColumn)
    End Function

    Public Sub SetLaborerIDColumnNull()
        Me(Me.m_LaborerTable.LaborerIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetNameColumnNull()
        Me(Me.m_LaborerTable.NameColumn) = System.Convert.DBNull
    End Sub

End Class
End Namespace
