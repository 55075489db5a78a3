' Gives typed access to one record of a CountyTable. The record holds an Integer ID, an active
' flag, a String name and number, and a Double tax value. Properties convert cells through the
' column objects of the table captured in the constructor, and a DBNull cell throws on read, so
' the IsXColumnNull checks must come first.
Option Strict On
Option Explicit On

Namespace Schema
<System.Diagnostics.DebuggerStepThrough()> _
Public Class CountyRow
    Inherits System.Data.DataRow

    Private m_CountyTable As CountyTable

    Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
        MyBase.New(rb)
        ' Runs after MyBase.New so that Me.Table is set. CType fails for any table that is not a
        ' CountyTable.
        Me.m_CountyTable = CType(Me.Table, CountyTable)
    End Sub

    Public Property CountyID() As Integer
        Get
            Return CType(Me(Me.m_CountyTable.CountyIDColumn), Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_CountyTable.CountyIDColumn) = value
        End Set
    End Property

    Public Property IsActive() As Boolean
        Get
            Return CType(Me(Me.m_CountyTable.IsActiveColumn), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me(Me.m_CountyTable.IsActiveColumn) = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return CType(Me(Me.m_CountyTable.NameColumn), String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_CountyTable.NameColumn) = value
        End Set
    End Property

    Public Property Number() As String
        Get
            Return CType(Me(Me.m_CountyTable.NumberColumn), String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_CountyTable.NumberColumn) = value
        End Set
    End Property

    ''' <summary>
    ''' Tax is read as a Double. A stored 0.065 comes back as 0.065, while a DBNull cell throws
    ''' InvalidCastException rather than returning 0.
    ''' </summary>
    Public Property Tax() As Double
        Get
            Return CType(Me(Me.m_CountyTable.TaxColumn), Double)
        End Get
        Set(ByVal value As Double)
            Me(Me.m_CountyTable.TaxColumn) = value
        End Set
    End Property

    Public Function IsCountyIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_CountyTable.CountyIDColumn)
    End Function

    Public Function IsIsActiveColumnNull() As Boolean
        Return Me.IsNull(Me.m_CountyTable.IsActiveColumn)
    End Function

    Public Function IsNameColumnNull() As Boolean
        Return Me.IsNull(Me.m_CountyTable.NameColumn)
    End Function

    Public Function IsNumberColumnNull() As Boolean
        Return Me.IsNull(Me.m_CountyTable.NumberColumn)
    End Function

    Public Function IsTaxColumnNull() As Boolean
        Return Me.IsNull(Me.m_CountyTable.TaxColumn)
    End Function

    Public Sub SetCountyIDColumnNull()
        Me(Me.m_CountyTable.CountyIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetIsActiveColumnNull()
        Me(Me.m_CountyTable.IsActiveColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetNameColumnNull()
        Me(Me.m_CountyTable.NameColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetNumberColumnNull()
        Me(Me.m_CountyTable.NumberColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' After this call, IsTaxColumnNull returns True. Code that computes with Tax must then skip
    ''' the getter or assign a value first.
    ''' </summary>
    Public Sub SetTaxColumnNull()
        Me(Me.m_CountyTable.TaxColumn) = System.Convert.DBNull
    End Sub
End Class
End Namespace
