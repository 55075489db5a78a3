' Gives typed access to one record of a CountryTable. The record holds an Integer ID, String code,
' name and short name, and a Boolean active flag. Each property converts the cell behind it, and
' reading a DBNull cell throws, so reads are guarded by the IsXColumnNull functions.
' SetXColumnNull functions clear cells.
Option Strict On
Option Explicit On

Namespace Schema
<System.Diagnostics.DebuggerStepThrough()> _
Public Class CountryRow
    Inherits System.Data.DataRow

    Private m_CountryTable As CountryTable

    Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
        MyBase.New(rb)
        ' The cast must follow MyBase.New, because the base constructor sets Me.Table. A builder
        ' from any other table type makes CType throw here.
        Me.m_CountryTable = CType(Me.Table, CountryTable)
    End Sub

    Public Property CountryID() As Integer
        Get
            Return CType(Me(Me.m_CountryTable.CountryIDColumn), Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_CountryTable.CountryIDColumn) = value
        End Set
    End Property

    Public Property Code() As String
        Get
            Return CType(Me(Me.m_CountryTable.CodeColumn), String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_CountryTable.CodeColumn) = value
        End Set
    End Property

    ''' <summary>
    ''' A DBNull IsActive cell throws on read rather than counting as False, so test
    ''' IsIsActiveColumnNull when a country's flag may be unset.
    ''' </summary>
    Public Property IsActive() As Boolean
        Get
            Return CType(Me(Me.m_CountryTable.IsActiveColumn), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me(Me.m_CountryTable.IsActiveColumn) = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return CType(Me(Me.m_CountryTable.NameColumn), String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_CountryTable.NameColumn) = value
        End Set
    End Property

    Public Property ShortName() As String
        Get
            Return CType(Me(Me.m_CountryTable.ShortNameColumn), String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_CountryTable.ShortNameColumn) = value
        End Set
    End Property

    Public Function IsCountryIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_CountryTable.CountryIDColumn)
    End Function

    Public Function IsCodeColumnNull() As Boolean
        Return Me.IsNull(Me.m_CountryTable.CodeColumn)
    End Function

    Public Function IsIsActiveColumnNull() As Boolean
        Return Me.IsNull(Me.m_CountryTable.IsActiveColumn)
    End Function

    Public Function IsNameColumnNull() As Boolean
        Return Me.IsNull(Me.m_CountryTable.NameColumn)
    End Function

    Public Function IsShortNameColumnNull() As Boolean
        Return Me.IsNull(Me.m_CountryTable.ShortNameColumn)
    End Function

    ''' <summary>
    ''' Stores DBNull in the ID cell. If the column does not allow nulls, DataRow throws and the
    ''' cell keeps its old value.
    ''' </summary>
    Public Sub SetCountryIDColumnNull()
        Me(Me.m_CountryTable.CountryIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetCodeColumnNull()
        Me(Me.m_CountryTable.CodeColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetIsActiveColumnNull()
        Me(Me.m_CountryTable.IsActiveColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetNameColumnNull()
        Me(Me.m_CountryTable.NameColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetShortNameColumnNull()
        Me(Me.m_CountryTable.ShortNameColumn) = System.Convert.DBNull
    End Sub
End Class
End Namespace
