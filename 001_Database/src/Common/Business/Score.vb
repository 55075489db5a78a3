' Represents one score: a numeric value linked to a category and a review by integer IDs, with a
' date stamp. The linked Category and Review objects are fetched on first read through their
' facades, using the stored IDs, and then kept in reference fields. Setting an ID later does not
' clear a fetched object, and assigning an object does not change the ID, so the two can disagree.
' The score saves, deletes and updates itself only by raising events for outside handlers.
Imports System.Text
Imports System.Xml.Serialization

Namespace Common.Business
#Region " Score "
<System.Serializable()> Public Class Score

	' **************************************************************************
	' Generated on: 12/15/2008 10:51:17 AM
	' Created Manually on: 1/13/2009
	' **************************************************************************

	' Data Stuff
	Private m_ScoreID As Integer = -1
	''' <summary>
	''' Zero for a linked ID means no link; the lazy loaders skip any ID that is not above zero.
	''' </summary>
	Private m_CategoryID As Integer = 0
	''' <summary>
	''' This fixed default date is kept only by the parameterless constructor.
	''' </summary>
	Private m_DateStamp As DateTime = #1/1/2007#
	Private m_ReviewID As Integer = 0
	Private m_Value As Double = 0.0

	' Reference
	Private m_Category As Category
	Private m_Review As Review


#Region " Constructors "
		Public Sub New()

			' Initialize data
			InitializeClass()

		End Sub

        ''' <summary>
        ''' Copies all five values; there are no list fields here, so nothing else is set up.
        ''' </summary>
        Public Sub New(ByVal ScoreID As Integer, ByVal CategoryID As Integer, ByVal DateStamp As DateTime, ByVal ReviewID As Integer, ByVal Value As Double)

			' Recieve values by param
			Me.m_ScoreID = ScoreID
			Me.m_CategoryID = CategoryID
			Me.m_DateStamp = DateStamp
			Me.m_ReviewID = ReviewID
			Me.m_Value = Value

		End Sub

        Public Sub New(ByVal row As Schema.ScoreRow)

            ' Recieve values by row
            Me.m_ScoreID = row.ScoreID
            Me.m_CategoryID = row.CategoryID
            Me.m_DateStamp = row.DateStamp
            Me.m_ReviewID = row.ReviewID
            Me.m_Value = row.Value

		End Sub
#End Region

#Region " Properties "
        Public Property ScoreID() As Integer
            Get
                Return Me.m_ScoreID
            End Get
            Set(ByVal Value As Integer)
                Me.m_ScoreID = Value
            End Set
        End Property

        Public Property CategoryID() As Integer
            Get
                Return Me.m_CategoryID
            End Get
            Set(ByVal Value As Integer)
                Me.m_CategoryID = Value
            End Set
        End Property

        Public Property DateStamp() As DateTime
            Get
                Return Me.m_DateStamp
            End Get
            Set(ByVal Value As DateTime)
                Me.m_DateStamp = Value
            End Set
        End Property

        Public Property ReviewID() As Integer
            Get
                Return Me.m_ReviewID
            End Get
            Set(ByVal Value As Integer)
                Me.m_ReviewID = Value
            End Set
        End Property

        Public Property Value() As Double
            Get
                Return Me.m_Value
            End Get
            Set(ByVal Value As Double)
                Me.m_Value = Value
            End Set
        End Property

#End Region

#Region " Lazy Loads "

	Public Property Category() As Category
		Get

			' Fetches only while the field is Nothing. If the ID is 0 or no row matches, the field
			' stays Nothing, the getter returns Nothing, and the next read tries again.
			If m_Category Is Nothing Then
				LazyLoadCategory()
			End If
			Return m_Category

		End Get
		Set(ByVal Value As Category)
			' Assigns the object without touching CategoryID, so ToString still shows the old ID.
			m_Category = value
		End Set
	End Property

	Public Property Review() As Review
		Get

			If m_Review Is Nothing Then
				LazyLoadReview()
			End If
			Return m_Review

		End Get
		Set(ByVal Value As Review)
			m_Review = value
		End Set
	End Property

#End Region

#Region " Lazy Load Methods "

#End Region

#Region " Events "

        Public Event Create As ScoreEventHandler
        Public Event Remove As ScoreEventHandler
        Public Event Edit As ScoreEventHandler

#End Region

#Region " Initialize "

		Private Sub InitializeClass()

		End Sub

#End Region

#Region " CRUDE "

		Public Sub Save()
			RaiseEvent Create(Me, New ScoreEventArgs(Me))
        End Sub
		Public Sub Delete()
			RaiseEvent Remove(Me, New ScoreEventArgs(Me))
		End Sub
		Public Sub Update()
			RaiseEvent Edit(Me, New ScoreEventArgs(Me))
		End Sub

#End Region

#Region " Lazy Loaders "

        Private Sub LazyLoadCategory()

           If m_CategoryID > 0 Then

                Dim objCategoryFacade As Database.CategoryFacade = New Database.CategoryFacade
                Dim strWhere As String = "[CategoryID]=" & m_CategoryID.ToString()
                ' FirstOrDefault takes the first matching category, or Nothing for an empty list.
                ' With CategoryID 4 the filter is "[CategoryID]=4".
                m_Category = System.Linq.Enumerable.FirstOrDefault(objCategoryFacade.GetCategoryListWhere(strWhere))

            End If
        End Sub

        Private Sub LazyLoadReview()

           ' Zero or negative IDs make no database call and leave the field Nothing.
           If m_ReviewID > 0 Then

                Dim objReviewFacade As Database.ReviewFacade = New Database.ReviewFacade
                Dim strWhere As String = "[ReviewID]=" & m_ReviewID.ToString()
                ' Keeps only the first review returned for "[ReviewID]=n"; any further rows are
                ' ignored.
                m_Review = System.Linq.Enumerable.FirstOrDefault(objReviewFacade.GetReviewListWhere(strWhere))

            End If
        End Sub

#End Region


#Region " To String "

        Public Overrides Function ToString() As String

            Try
                Dim sb As New System.Text.StringBuilder

                sb.Append("ScoreID=" & Me.ScoreID.ToString & "::")
                sb.Append("CategoryID=" & Me.CategoryID.ToString & "::")
                ' DateStamp.ToString uses the current culture's format, so this text can differ
                ' between machines.
                sb.Append("DateStamp=" & Me.DateStamp.ToString & "::")
                sb.Append("ReviewID=" & Me.ReviewID.ToString & "::")
                sb.Append("Value=" & Me.Value.ToString & "::")

                Return sb.ToString
            Catch ex As Exception
                Return ""
            End Try

        End Function

#End Region

End Class
#End Region
End Namespace
