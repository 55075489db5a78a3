' Holds one category type and lists the categories that point to it through the Database
' CategoryFacade, filtering on [CategoryTypeID]. Categories and OrderCategoriesBy query on every
' call and store the result in m_CategoryProxy. RemoveAllCategories and UpdateAllCategories walk
' that stored list, so one of the query members must run first for them to act on stored rows.
' Save, Delete and Update only raise events for subscribers.
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports Database


Namespace Common.Business
	<Serializable()> _
	Public Class CategoryType
	    
#Region " Private Members "
    
		''' <summary>
		''' -1 until set, so a category query made with this default filters on [CategoryTypeID]=-1.
		''' </summary>
		Private m_CategoryTypeID As Integer = -1
		Private m_Name As String = "--"
		Private m_CategoryProxy As List(Of Category) = Nothing
	
#End Region


#Region " Public Properties "
    
		Public Property CategoryTypeID() As Integer
			Get
				Return m_CategoryTypeID
			End Get
			Set(ByVal value As Integer)
				m_CategoryTypeID = value
			End Set
		End Property
		Public Property Name() As String
			Get
				Return m_Name
			End Get
			Set(ByVal value As String)
				m_Name = value
			End Set
		End Property
		Public Property Categories() As List(Of Category)
			Get
				' Nothing is kept between reads: every access runs the query and overwrites
				' m_CategoryProxy.
				Dim dao As New Database.CategoryFacade
				Dim wc As String = "[CategoryTypeID]=" + m_CategoryTypeID.ToString
				m_CategoryProxy = dao.GetCategoryListWhere(wc)
				Return m_CategoryProxy
			End Get
			Set(ByVal value As List(Of Category))
				m_CategoryProxy = value
			End Set
		End Property
#End Region


#Region " Constructors "

		Public Sub New()
			InitializeClass()
			m_CategoryProxy = New List(Of Category)
		End Sub

		Public Sub New(ByVal CategoryTypeID As Integer, ByVal Name As String)
			m_CategoryTypeID = CategoryTypeID
			m_Name = Name
			m_CategoryProxy = New List(Of Category)
		End Sub

		Public Sub New(ByVal row As Schema.CategoryTypeRow)
			m_CategoryTypeID = row.CategoryTypeID
			m_Name = row.Name
			m_CategoryProxy = New List(Of Category)
		End Sub
#End Region


#Region " Public Methods "
    
		Private Sub InitializeClass()
		End Sub

		Public Function OrderCategoriesBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Category)
			Dim dao As New Database.CategoryFacade
			Dim wc As String = ""
			' For type 2, column "Name" and ASC "asc", the filter is [CategoryTypeID]=2 ORDER BY
			' Name ASC.
			wc = "[CategoryTypeID]=" + m_CategoryTypeID.ToString + OrderByClause(ColumnName, ASC)
			m_CategoryProxy = dao.GetCategoryListWhere(wc)
			Return m_CategoryProxy
		End Function

		Public Event Create As CategoryTypeEventHandler
		Public Event Remove As CategoryTypeEventHandler
		Public Event Edit As CategoryTypeEventHandler

		Public Sub Save()
			RaiseEvent Create(Me, New CategoryTypeEventArgs(Me))
		End Sub
		Public Sub Delete()
			RaiseEvent Remove(Me, New CategoryTypeEventArgs(Me))
		End Sub
		Public Sub Update()
			RaiseEvent Edit(Me, New CategoryTypeEventArgs(Me))
		End Sub

		''' <summary>
		''' Shaped as a handler, so it can be subscribed to an event carrying CategoryEventArgs; it
		''' inserts the category from the args.
		''' </summary>
		Public Sub CreateCategory(ByVal sender As Object, ByVal e As CategoryEventArgs)
			Dim dao As New Database.CategoryFacade
			dao.InsertCategory(e.Category)
		End Sub
		Public Sub RemoveCategory(ByVal o As Category)
			Dim dao As New Database.CategoryFacade
			' Deletes by CategoryID alone; the other fields of o are not used.
			dao.DeleteCategory(o.CategoryID)
		End Sub
		Public Sub RemoveAllCategories()
			' Uses the stored list, and after a bulk delete that list still holds the removed
			' items until the next query.
			m_CategoryProxy.ForEach(AddressOf RemoveCategory)
		End Sub
		Public Sub UpdateCategory(ByVal o As Category)
			Dim dao As New Database.CategoryFacade
			dao.UpdateCategory(o)
		End Sub
		Public Sub UpdateAllCategories()
			m_CategoryProxy.ForEach(AddressOf UpdateCategory)
		End Sub

#End Region


#Region " Private Methods "

		Private Shared Function OrderByClause(ByVal ColumnName As String, ByVal ASC As String) As String
			' Only a bare or bracketed identifier gets an ORDER BY, and the direction is kept only
			' when it is ASC or DESC.
			If ColumnName Is Nothing OrElse Not Regex.IsMatch(ColumnName, "^\[?[A-Za-z_][A-Za-z0-9_]*\]?$") Then Return ""
			Dim direction As String = If(ASC, "").Trim().ToUpperInvariant()
			If direction <> "ASC" AndAlso direction <> "DESC" Then direction = ""
			Return " ORDER BY " + ColumnName + " " + direction
		End Function
#End Region


#Region " Standard Methods "
    
		Public Overrides Function ToString() As String
			Try
				Dim str As New System.Text.StringBuilder

				' Name set to Nothing makes this line throw, and the Catch returns an empty
				' string.
				str.Append("CategoryTypeID=" + CategoryTypeID.ToString + "::")
				str.Append("Name=" + Name.ToString + "::")

				Return str.ToString
			Catch oException As Exception
				Return ""
			End Try
			
		End Function
#End Region


	End Class '/CategoryType
End Namespace '/Common.Business
