' Holds one category record and reaches related data through the Database facades. CategoryType
' and Parent are fetched by ID on first read. Scores and OrderScoresBy rerun a where-clause query
' on every call and store the result in m_ScoreProxy. RemoveAllScores and UpdateAllScores walk
' that stored list, so they act on whatever was last loaded or assigned, which is an empty list on
' a new instance. Save, Delete and Update only raise events carrying this instance; anything that
' stores the category itself happens in the attached handlers.
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports Database


Namespace Common.Business
	<Serializable()> _
	Public Class Category
	    
#Region " Private Members "	
	    
		''' <summary>
		''' -1 is the default for an unassigned ID, and the Scores filter uses it as written, giving
		''' [CategoryID]=-1.
		''' </summary>
		Private m_CategoryID As Integer = -1
		Private m_Acronym As String = "--"
		Private m_CategoryTypeID As Integer = 0
		Private m_Description As String = "--"
		Private m_Name As String = "--"
		''' <summary>
		''' The default of -1 means no parent, because LazyLoadParent only queries when this value
		''' is above zero.
		''' </summary>
		Private m_ParentID As Integer = -1
		Private m_Sequence As Integer = 0
		Private m_CategoryType As CategoryType
		Private m_Parent As Category
		''' <summary>
		''' Holds the last score list that was read or assigned; the bulk remove and update methods
		''' work on this list, not on a fresh query.
		''' </summary>
		Private m_ScoreProxy As List(Of Score) = Nothing
	
#End Region


#Region " Public Properties "
    
		Public Property CategoryID() As Integer
			Get
				Return m_CategoryID
			End Get
			Set(ByVal value As Integer)
				m_CategoryID = value
			End Set
		End Property
		Public Property Acronym() As String
			Get
				Return m_Acronym
			End Get
			Set(ByVal value As String)
				m_Acronym = value
			End Set
		End Property
		Public Property CategoryTypeID() As Integer
			Get
				Return m_CategoryTypeID
			End Get
			Set(ByVal value As Integer)
				m_CategoryTypeID = value
			End Set
		End Property
		Public Property Description() As String
			Get
				Return m_Description
			End Get
			Set(ByVal value As String)
				m_Description = value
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
		Public Property ParentID() As Integer
			Get
				Return m_ParentID
			End Get
			Set(ByVal value As Integer)
				m_ParentID = value
			End Set
		End Property
		Public Property Sequence() As Integer
			Get
				Return m_Sequence
			End Get
			Set(ByVal value As Integer)
				m_Sequence = value
			End Set
		End Property
		Public Property CategoryType() As CategoryType
			Get
				' The load is retried on every read while the field is Nothing, so a type ID that
				' matches no row returns Nothing each time and repeats the query.
				If m_CategoryType Is Nothing Then
					LazyLoadCategoryType()
				End If
				Return m_CategoryType
			End Get
			Set(ByVal value As CategoryType)
				m_CategoryType = value
			End Set
		End Property
		Public Property Parent() As Category
			Get
				If m_Parent Is Nothing Then
					LazyLoadParent()
				End If
				Return m_Parent
			End Get
			Set(ByVal value As Category)
				m_Parent = value
			End Set
		End Property
		Public Property Scores() As List(Of Score)
			Get
				' Every read queries again and replaces the stored list; for example, CategoryID 5
				' gives the filter [CategoryID]=5.
				Dim dao As New Database.ScoreFacade
				Dim wc As String = "[CategoryID]=" + m_CategoryID.ToString
				m_ScoreProxy = dao.GetScoreListWhere(wc)
				Return m_ScoreProxy
			End Get
			Set(ByVal value As List(Of Score))
				m_ScoreProxy = value
			End Set
		End Property
#End Region


#Region " Constructors "
    
		Public Sub New()
			InitializeClass()
			m_ScoreProxy = New List(Of Score)
		End Sub

		Public Sub New(ByVal CategoryID As Integer, ByVal Acronym As String, ByVal CategoryTypeID As Integer, ByVal Description As String, ByVal Name As String, ByVal ParentID As Integer, ByVal Sequence As Integer)
			m_CategoryID = CategoryID
			m_Acronym = Acronym
			m_CategoryTypeID = CategoryTypeID
			m_Description = Description
			m_Name = Name
			m_ParentID = ParentID
			m_Sequence = Sequence
			m_ScoreProxy = New List(Of Score)
		End Sub

        Public Sub New(ByVal row As Schema.CategoryRow)
            m_CategoryID = row.CategoryID
            m_Acronym = row.Acronym
            m_CategoryTypeID = row.CategoryTypeID
            m_Description = row.Description
            m_Name = row.Name
            m_ParentID = row.ParentID
            m_Sequence = row.Sequence
            m_ScoreProxy = New List(Of Score)
        End Sub
#End Region


#Region " Public Methods "
		''' <summary>
		''' Empty, and only the parameterless constructor calls it, so that instance keeps the field
		''' defaults.
		''' </summary>
		Private Sub InitializeClass()
		End Sub

		Public Function OrderScoresBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Score)
			Dim dao As New Database.ScoreFacade
			Dim wc As String = ""
			' For ID 5, ColumnName "[Sequence]" and ASC " desc ", the filter becomes
			' [CategoryID]=5 ORDER BY [Sequence] DESC; a rejected column adds nothing.
			wc = "[CategoryID]=" + m_CategoryID.ToString + OrderByClause(ColumnName, ASC)
			m_ScoreProxy = dao.GetScoreListWhere(wc)
			Return m_ScoreProxy
		End Function
		Public Event Create As CategoryEventHandler
		Public Event Remove As CategoryEventHandler
		Public Event Edit As CategoryEventHandler

		''' <summary>
		''' Only raises Create; when no handler is subscribed, nothing happens.
		''' </summary>
		Public Sub Save()
			RaiseEvent Create(Me, New CategoryEventArgs(Me))
		End Sub
		Public Sub Delete()
			RaiseEvent Remove(Me, New CategoryEventArgs(Me))
		End Sub
		Public Sub Update()
			RaiseEvent Edit(Me, New CategoryEventArgs(Me))
		End Sub

		''' <summary>
		''' Its signature fits a handler for events carrying ScoreEventArgs, and it inserts the
		''' score held in the args.
		''' </summary>
		Public Sub CreateScore(ByVal sender As Object, ByVal e As ScoreEventArgs)
			Dim dao As New Database.ScoreFacade
			dao.InsertScore(e.Score)
		End Sub
		Public Sub RemoveScore(ByVal o As Score)
			Dim dao As New Database.ScoreFacade
			dao.DeleteScore(o.ScoreID)
		End Sub
		Public Sub RemoveAllScores()
			' Deletes each stored score by its ScoreID; on a new instance the list is empty until
			' Scores or OrderScoresBy has run.
			m_ScoreProxy.ForEach(AddressOf RemoveScore)
		End Sub
		Public Sub UpdateScore(ByVal o As Score)
			Dim dao As New Database.ScoreFacade
			dao.UpdateScore(o)
		End Sub
		Public Sub UpdateAllScores()
			m_ScoreProxy.ForEach(AddressOf UpdateScore)
		End Sub

#End Region


#Region " Private Methods "
    
		Private Sub LazyLoadCategoryType()
			' An ID of zero or less skips the query and leaves the field Nothing.
			If m_CategoryTypeID > 0 Then
				Dim dao As New Database.CategoryTypeFacade
				Dim wc As String = "[CategoryTypeID]=" + m_CategoryTypeID.ToString
				' Takes the first match; an ID with no row gives Nothing.
				m_CategoryType = System.Linq.Enumerable.FirstOrDefault(dao.GetCategoryTypeListWhere(wc))
			End If
		End Sub

		Private Sub LazyLoadParent()
			If m_ParentID > 0 Then
				Dim dao As New Database.CategoryFacade
				Dim wc As String = "[CategoryID]=" + m_ParentID.ToString
				m_Parent = System.Linq.Enumerable.FirstOrDefault(dao.GetCategoryListWhere(wc))
			End If
		End Sub

		Private Shared Function OrderByClause(ByVal ColumnName As String, ByVal ASC As String) As String
			' The column must be one identifier, with or without brackets, such as Name or [Name];
			' anything else, including null, returns an empty string, so no ORDER BY is appended.
			If ColumnName Is Nothing OrElse Not Regex.IsMatch(ColumnName, "^\[?[A-Za-z_][A-Za-z0-9_]*\]?$") Then Return ""
			' A null direction becomes empty, and " asc " becomes ASC.
			Dim direction As String = If(ASC, "").Trim().ToUpperInvariant()
			' Any other word is dropped, which leaves " ORDER BY Name " with no direction.
			If direction <> "ASC" AndAlso direction <> "DESC" Then direction = ""
			Return " ORDER BY " + ColumnName + " " + direction
		End Function
#End Region


#Region " Standard Methods "
    
		Public Overrides Function ToString() As String
			Try
				Dim str As New System.Text.StringBuilder

				' A string property set to Nothing makes its ToString throw; the Catch then
				' returns an empty string instead of a partial result.
				str.Append("CategoryID=" + CategoryID.ToString + "::")
				str.Append("Acronym=" + Acronym.ToString + "::")
				str.Append("CategoryTypeID=" + CategoryTypeID.ToString + "::")
				str.Append("Description=" + Description.ToString + "::")
				str.Append("Name=" + Name.ToString + "::")
				str.Append("ParentID=" + ParentID.ToString + "::")
				str.Append("Sequence=" + Sequence.ToString + "::")

				Return str.ToString
			Catch oException As Exception
				Return ""
			End Try
			
		End Function
#End Region


	End Class '/Category
End Namespace '/Common.Business
