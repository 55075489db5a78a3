' Exposes a CityTable row's five columns as typed Integer, Boolean, String and Double properties.
' Each one reads and writes through the DataRow indexer, using the column objects of the table
' cached at construction. The getters convert the stored Object directly, so DBNull in any column
' makes them throw. Callers pair each read with its Is...ColumnNull check and clear values through
' the Set...ColumnNull methods.
Imports System.Data

Namespace Schema
<System.Diagnostics.DebuggerStepThrough()> _
Public Class CityRow
	Inherits DataRow

	Private m_CityTable As CityTable

	Friend Sub New(ByVal rb As DataRowBuilder)
		MyBase.New(rb)

		Me.m_CityTable = CType(Me.Table, CityTable)
	End Sub


	Public Property CityID() As Integer
		Get
			Return CType(Me(Me.m_CityTable.CityIDColumn), Integer)
		End Get
		Set(ByVal Value As Integer)
			Me(Me.m_CityTable.CityIDColumn) = Value
		End Set
	End Property

	Public Property IsActive() As Boolean
		Get
			' DBNull here throws instead of reading as False, so an unset flag can only be
			' detected through IsIsActiveColumnNull.
			Return CType(Me(Me.m_CityTable.IsActiveColumn), Boolean)
		End Get
		Set(ByVal Value As Boolean)
			Me(Me.m_CityTable.IsActiveColumn) = Value
		End Set
	End Property

	Public Property Name() As String
		Get
			Return CType(Me(Me.m_CityTable.NameColumn), String)
		End Get
		Set(ByVal Value As String)
			Me(Me.m_CityTable.NameColumn) = Value
		End Set
	End Property

	Public Property Number() As String
		Get
			' Number is kept as a String, so values with leading zeros or non-digit characters
			' come back unchanged.
			Return CType(Me(Me.m_CityTable.NumberColumn), String)
		End Get
		Set(ByVal Value As String)
			Me(Me.m_CityTable.NumberColumn) = Value
		End Set
	End Property

	Public Property Tax() As Double
		Get
			' The boxed value is converted to Double on read, so DBNull throws
			' InvalidCastException; test IsTaxColumnNull first.
			Return CType(Me(Me.m_CityTable.TaxColumn), Double)
		End Get
		Set(ByVal Value As Double)
			Me(Me.m_CityTable.TaxColumn) = Value
		End Set
	End Property

	Public Function IsCityIDColumnNull() As Boolean
		Return Me.IsNull(Me.m_CityTable.CityIDColumn)
	End Function

	Public Function IsIsActiveColumnNull() As Boolean
		Return Me.IsNull(Me.m_CityTable.IsActiveColumn)
	End Function

	Public Function IsNameColumnNull() As Boolean
		Return Me.IsNull(Me.m_CityTable.NameColumn)
	End Function

	Public Function IsNumberColumnNull() As Boolean
		Return Me.IsNull(Me.m_CityTable.NumberColumn)
	End Function

	Public Function IsTaxColumnNull() As Boolean
		Return Me.IsNull(Me.m_CityTable.TaxColumn)
	End Function

	Public Sub SetCityIDColumnNull()
		Me(Me.m_CityTable.CityIDColumn) = System.Convert.DBNull
	End Sub

	Public Sub SetIsActiveColumnNull()
		Me(Me.m_CityTable.IsActiveColumn) = System.Convert.DBNull
	End Sub

	Public Sub SetNameColumnNull()
		Me(Me.m_CityTable.NameColumn) = System.Convert.DBNull
	End Sub

	Public Sub SetNumberColumnNull()
		Me(Me.m_CityTable.NumberColumn) = System.Convert.DBNull
	End Sub

	Public Sub SetTaxColumnNull()
		Me(Me.m_CityTable.TaxColumn) = System.Convert.DBNull
	End Sub

End Class
End Namespace
