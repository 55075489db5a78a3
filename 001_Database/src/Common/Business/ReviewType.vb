' Represents one review type, an integer ID and a name, and reaches its reviews through
' Database.ReviewFacade by filtering on ReviewTypeID with the current ID. Save, Delete and Update
' store nothing themselves; they raise Create, Remove and Edit, so whatever handles those events
' does the storing. One list field holds the reviews last loaded or assigned. RemoveAllReviews and
' UpdateAllReviews work on that list, so they only reach rows after Reviews, OrderReviewsBy or the
' setter has filled it.
Imports System.Text
Imports System.Xml.Serialization

Namespace Common.Business
#Region " ReviewType "
<System.Serializable()> Public Class ReviewType

	' **************************************************************************
	' Generated on: 12/15/2008 10:51:17 AM
	' Created Manually on: 1/13/2009
	' **************************************************************************

	' Data Stuff
	Private m_ReviewTypeID As Integer = -1
	''' <summary>
	''' The parameterless constructor keeps these defaults, -1 for the ID above and "--" for the
	''' name.
	''' </summary>
	Private m_Name As string = "--"

	' Lazy Loaded
	Private m_ReviewProxy As List(Of Review) = Nothing

#Region " Constructors "
		Public Sub New()

			' Initialize data
			InitializeClass()

			' Create lazy loads
			m_ReviewProxy = New List(Of Review)

		End Sub

        Public Sub New(ByVal ReviewTypeID As Integer, ByVal Name As String)

			' Recieve values by param
			Me.m_ReviewTypeID = ReviewTypeID
			Me.m_Name = Name

			' Create lazy loads
			m_ReviewProxy = New List(Of Review)

		End Sub

        Public Sub New(ByVal row As Schema.ReviewTypeRow)

            ' Recieve values by row
            Me.m_ReviewTypeID = row.ReviewTypeID
            Me.m_Name = row.Name

			' Create lazy loads
			m_ReviewProxy = New List(Of Review)

		End Sub
#End Region

#Region " Properties "
        Public Property ReviewTypeID() As Integer
            Get
                Return Me.m_ReviewTypeID
            End Get
            Set(ByVal Value As Integer)
                Me.m_ReviewTypeID = Value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.m_Name
            End Get
            Set(ByVal Value As String)
                Me.m_Name = Value
            End Set
        End Property

#End Region

#Region " Lazy Loads "

		''' <summary>
		''' Every read queries again and replaces the held list; nothing is reused. With ID 7 the
		''' filter is "[ReviewTypeID]=7".
		''' </summary>
		Public Property Reviews() As List(Of Review)
			Get

                Dim objReviewFacade As Database.ReviewFacade = New Database.ReviewFacade
                Dim strWhere As String = "[ReviewTypeID]=" & m_ReviewTypeID.ToString()
                m_ReviewProxy = objReviewFacade.GetReviewListWhere(strWhere)
                Return m_ReviewProxy

			End Get
			Set(ByVal Value As List(Of Review))
				m_ReviewProxy = value
			End Set
        End Property

#End Region

#Region " Lazy Load Methods "

#End Region

#Region " Events "

		Public Event Create As ReviewTypeEventHandler
        Public Event Remove As ReviewTypeEventHandler
        Public Event Edit As ReviewTypeEventHandler

#End Region

#Region " Initialize "

		Private Sub InitializeClass()

		End Sub

#End Region

#Region " Order By "

		Public Function OrderReviewsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Review)

            Dim objReviewFacade As Database.ReviewFacade = New Database.ReviewFacade
            Dim strWhere As String = ""
            ' Drops every character that is not a letter, digit, underscore, square bracket or
            ' dot, so "[Name] " becomes "[Name]"; a Nothing column becomes empty.
            Dim strColumn As String = System.Text.RegularExpressions.Regex.Replace(If(ColumnName, ""), "[^\w\[\]\.]", "")
            ' Gives DESC only when the trimmed text equals DESC ignoring case; anything else,
            ' Nothing included, gives ASC. With ID 3, "[Name]" and " desc", the filter reads
            ' "[ReviewTypeID]=3 ORDER BY [Name] DESC".
            Dim strDirection As String = If(String.Equals(If(ASC, "").Trim(), "DESC", StringComparison.OrdinalIgnoreCase), "DESC", "ASC")
            strWhere = "[ReviewTypeID]=" & m_ReviewTypeID.ToString() & " ORDER BY " & strColumn & " " & strDirection

            m_ReviewProxy = objReviewFacade.GetReviewListWhere(strWhere)
            Return m_ReviewProxy

		End Function


#End Region

#Region " CRUDE "

		Public Sub Save()
			RaiseEvent Create(Me, New ReviewTypeEventArgs(Me))
        End Sub
		Public Sub Delete()
			RaiseEvent Remove(Me, New ReviewTypeEventArgs(Me))
		End Sub
		Public Sub Update()
			RaiseEvent Edit(Me, New ReviewTypeEventArgs(Me))
		End Sub

#End Region

#Region " Proxy Stuff "


        ''' <summary>
        ''' The (sender, ReviewEventArgs) signature lets it be attached as an event handler; it
        ''' inserts e.Review through a new facade.
        ''' </summary>
        Public Sub CreateReview(ByVal sender As Object, ByVal e As ReviewEventArgs)

            Dim objReviewFacade As Database.ReviewFacade = New Database.ReviewFacade
            objReviewFacade.InsertReview(e.Review)

        End Sub

        Public Sub RemoveReview(ByVal o As Review)

            Dim objReviewFacade As Database.ReviewFacade = New Database.ReviewFacade
            objReviewFacade.DeleteReview(o.ReviewID)

        End Sub

        Public Sub RemoveAllReviews()
            ' Deletes by ReviewID; the held list itself is left as it was.
            m_ReviewProxy.ForEach(AddressOf RemoveReview)
        End Sub

        Public Sub UpdateReview(ByVal o As Review)

            Dim objReviewFacade As Database.ReviewFacade = New Database.ReviewFacade
            objReviewFacade.UpdateReview(o)

        End Sub

        Public Sub UpdateAllReviews()
            m_ReviewProxy.ForEach(AddressOf UpdateReview)
        End Sub


#End Region

#Region " To String "

        Public Overrides Function ToString() As String

            ' If Name is Nothing, Name.ToString throws and the catch returns an empty string. ID 5
            ' with name "A" gives "ReviewTypeID=5::Name=A::".
            Try
                Dim sb As New System.Text.StringBuilder

                sb.Append("ReviewTypeID=" & Me.ReviewTypeID.ToString & "::")
                sb.Append("Name=" & Me.Name.ToString & "::")

                Return sb.ToString
            Catch ex As Exception
                Return ""
            End Try

        End Function

#End Region

End Class
#End Region
End Namespace
