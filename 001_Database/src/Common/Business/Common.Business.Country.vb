' Holds one country record and gives access to the districts and locations stored with its
' CountryID. Scalar values come from the parameterless defaults, the field-by-field constructor or
' a Schema.CountryRow. Districts and Locations query their facade on every read and keep the
' result in their proxy lists. OrderDistrictsBy and OrderLocationsBy refill the same lists with a
' sorted query, and the RemoveAll and UpdateAll handlers act on whatever each list last held.
' Save, Delete and Update only raise events for a subscriber.
#Region "Namespace Imports"

Imports System
Imports System.Collections.Generic
Imports System.Text

#End Region

#Region "Common.Business.Country"

Namespace Common.Business

<Serializable()> _
Public Class Country

#Region "Member Variables"

	 ''' <summary>
	 ''' -1 marks an instance not yet tied to a stored country; the collection reads still query
	 ''' with it, as "[CountryID]=-1".
	 ''' </summary>
	 Private m_CountryID As Integer = -1
	 Private m_Code As String = "--"
	 Private m_IsActive As Boolean = False
	 Private m_Name As String = "--"
	 Private m_ShortName As String = "--"
#End Region

#Region "Constructors"

    ''' <summary>
    ''' Both proxy lists start empty in every constructor, so the bulk handlers do nothing until a
    ''' read, an Order call or a setter fills them.
    ''' </summary>
    Public Sub New()

         MyBase.New()

         Me.InitializeClass()
         m_DistrictProxy = New List(Of District)()
         m_LocationProxy = New List(Of Location)()

    End Sub

    Public Sub New( _
		ByVal CountryID As Integer, _
		ByVal Code As String, _
		ByVal IsActive As Boolean, _
		ByVal Name As String, _
		ByVal ShortName As String)

        Me.CountryID = CountryID
        Me.Code = Code
        Me.IsActive = IsActive
        Me.Name = Name
        Me.ShortName = ShortName
        m_DistrictProxy = New List(Of District)()
        m_LocationProxy = New List(Of Location)()

    End Sub

    Public Sub New( _
         ByVal row As Schema.CountryRow)

        Me.CountryID = row.CountryID
        Me.Code = row.Code
        Me.IsActive = row.IsActive
        Me.Name = row.Name
        Me.ShortName = row.ShortName
        m_DistrictProxy = New List(Of District)()
        m_LocationProxy = New List(Of Location)()

    End Sub
#End Region

#Region "Public Properties"

    Public Property CountryID() As Integer
         Get
            Return m_CountryID
         End Get
         Set(ByVal Value As Integer)
            m_CountryID = Value
         End Set
    End Property
    Public Property Code() As String
         Get
            Return m_Code
         End Get
         Set(ByVal Value As String)
            m_Code = Value
         End Set
    End Property
    Public Property IsActive() As Boolean
         Get
            Return m_IsActive
         End Get
         Set(ByVal Value As Boolean)
            m_IsActive = Value
         End Set
    End Property
    Public Property Name() As String
         Get
            Return m_Name
         End Get
         Set(ByVal Value As String)
            m_Name = Value
         End Set
    End Property
    Public Property ShortName() As String
         Get
            Return m_ShortName
         End Get
         Set(ByVal Value As String)
            m_ShortName = Value
         End Set
    End Property
#End Region

#Region "Property Objects"

	''' <summary>
	''' Every Get runs "[CountryID]=&lt;id&gt;" again and overwrites m_DistrictProxy, discarding any
	''' list assigned through Set. Locations below behaves the same way for m_LocationProxy.
	''' </summary>
	Public Property Districts() As List(Of District)
		Get
			Dim db As New Database.DistrictFacade
			Dim sWhere As String = "[CountryID]=" & m_CountryID.ToString
			m_DistrictProxy = db.GetDistrictListWhere(sWhere)
			return m_DistrictProxy
		End Get
		Set(ByVal Value As List(Of District))
			m_DistrictProxy = Value
		End Set
	End Property

	Public Property Locations() As List(Of Location)
		Get
			Dim db As New Database.LocationFacade
			Dim sWhere As String = "[CountryID]=" & m_CountryID.ToString
			m_LocationProxy = db.GetLocationListWhere(sWhere)
			return m_LocationProxy
		End Get
		Set(ByVal Value As List(Of Location))
			m_LocationProxy = Value
		End Set
	End Property

	Private m_DistrictProxy As List(Of District) = Nothing
	Private m_LocationProxy As List(Of Location) = Nothing
#End Region

#Region "Events"

    Public Event Create As CountryEventHandler
    Public Event Remove As CountryEventHandler
    Public Event Edit As CountryEventHandler

#End Region

#Region "InitializeClass"

    Private Sub InitializeClass()

    End Sub

#End Region

#Region "CRUD Methods"

	Private Shared Function CleanOrderColumn(ByVal ColumnName As String) As String
		If ColumnName Is Nothing Then Return String.Empty
		Return System.Text.RegularExpressions.Regex.Replace(ColumnName, "[^\w\[\]\.]", "")
	End Function

	Private Shared Function CleanOrderDirection(ByVal ASC As String) As String
		If ASC Is Nothing Then Return String.Empty
		Dim sDirection As String = ASC.Trim().ToUpperInvariant()
		If sDirection = "ASC" OrElse sDirection = "DESC" Then Return sDirection
		Return String.Empty
	End Function

	''' <summary>
	''' With CountryID 3, ColumnName "Name" and ASC "DESC" the facade receives "[CountryID]=3 ORDER
	''' BY Name DESC". The cleaned column and direction follow the same rules as in CleanOrderColumn
	''' and CleanOrderDirection.
	''' </summary>
	Public Function OrderDistrictsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of District)
		Dim db As New Database.DistrictFacade
		Dim sWhere As String = String.Empty
		sWhere = "[CountryID]=" & m_CountryID.ToString & " ORDER BY " & CleanOrderColumn(ColumnName) & " " & CleanOrderDirection(ASC)
		m_DistrictProxy = db.GetDistrictListWhere(sWhere)
		Return m_DistrictProxy
	End Function
	Public Function OrderLocationsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Location)
		Dim db As New Database.LocationFacade
		Dim sWhere As String = String.Empty
		sWhere = "[CountryID]=" & m_CountryID.ToString & " ORDER BY " & CleanOrderColumn(ColumnName) & " " & CleanOrderDirection(ASC)
		m_LocationProxy = db.GetLocationListWhere(sWhere)
		Return m_LocationProxy
	End Function

    ''' <summary>
    ''' Raises Create only; with no subscriber nothing is stored. Delete and Update work the same
    ''' way with Remove and Edit.
    ''' </summary>
    Public Sub Save()
        RaiseEvent Create(Me, New CountryEventArgs(Me))
    End Sub
    Public Sub Delete()
        RaiseEvent Remove(Me, New CountryEventArgs(Me))
    End Sub
    Public Sub Update()
        RaiseEvent Edit(Me, New CountryEventArgs(Me))
    End Sub
#End Region

#Region "HandleCreateforDistrict"

    ''' <summary>
    ''' Inserts e.District as given, without setting its CountryID from this country.
    ''' </summary>
    Public Sub CreateDistrict(ByVal sender As Object, ByVal e As DistrictEventArgs)

        Dim db As New Database.DistrictFacade
        db.InsertDistrict(e.District)

    End Sub
#End Region

#Region "HandleCreateforLocation"

    Public Sub CreateLocation(ByVal sender As Object, ByVal e As LocationEventArgs)

        Dim db As New Database.LocationFacade
        db.InsertLocation(e.Location)

    End Sub
#End Region

	#Region "CollectionHandlers"
	Public Sub RemoveDistrict(ByVal o As District)

		Dim db As New Database.DistrictFacade
		db.DeleteDistrict(o.DistrictID)
	End Sub
	''' <summary>
	''' Deletes every district in the last loaded or assigned list; RemoveDistrict leaves the list
	''' itself unchanged, so ForEach completes.
	''' </summary>
	Public Sub RemoveAllDistricts()

		m_DistrictProxy.ForEach(AddressOf RemoveDistrict)
	End Sub
	Public Sub UpdateDistrict(ByVal o As District)

		Dim db As New Database.DistrictFacade
		db.UpdateDistrict(o)
	End Sub
	''' <summary>
	''' Writes back the items of m_DistrictProxy as edited in memory, so do not read Districts again
	''' before calling this.
	''' </summary>
	Public Sub UpdateAllDistricts()

		m_DistrictProxy.ForEach(AddressOf UpdateDistrict)
	End Sub
	Public Sub RemoveLocation(ByVal o As Location)

		Dim db As New Database.LocationFacade
		db.DeleteLocation(o.LocationID)
	End Sub
	Public Sub RemoveAllLocations()

		m_LocationProxy.ForEach(AddressOf RemoveLocation)
	End Sub
	Public Sub UpdateLocation(ByVal o As Location)

		Dim db As New Database.LocationFacade
		db.UpdateLocation(o)
	End Sub
	Public Sub UpdateAllLocations()

		m_LocationProxy.ForEach(AddressOf UpdateLocation)
	End Sub
	#End Region


#Region "ToString Method"

    ''' <summary>
    ''' Joins name=value pairs with "::", including a trailing one. A Nothing string property such
    ''' as Code makes the whole result an empty string through the Catch.
    ''' </summary>
    Public Overrides Function ToString() As String
        Try
            Dim objSB As New StringBuilder
            objSB.Append("CountryID=" & Me.CountryID.ToString & "::")
            objSB.Append("Code=" & Me.Code.ToString & "::")
            objSB.Append("IsActive=" & Me.IsActive.ToString & "::")
            objSB.Append("Name=" & Me.Name.ToString & "::")
            objSB.Append("ShortName=" & Me.ShortName.ToString & "::")

            Return objSB.ToString
        Catch ex As Exception
            Return ""
        End Try

    End Function

#End Region

End Class
End Namespace
#End Region
