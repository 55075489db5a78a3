' Holds one review record, loads its employee and review type on first access, and reaches its
' score rows through a database facade. The constructors fill the scalar fields from arguments or
' a typed schema row and start the score list empty, while the two single-object references stay
' Nothing until read or assigned. The Employee and ReviewType getters load through the matching
' facade only when the cached object is Nothing and the stored id is positive, and they keep the
' first match. Scores always requeries by ReviewID, and the bulk score methods walk the list
' cached last. Save, Delete and Update only raise events.
Option Explicit On
Option Strict On


Namespace Common.Business
	<Serializable()> _
	Public Class Review
    ' Class level variables
        Private m_ReviewID As Integer = -1
        Private m_Comments As String = "--"
        ''' <summary>
        ''' Set from the clock at construction unless a constructor argument or the setter replaces
        ''' it.
        ''' </summary>
        Private m_DateStamp As DateTime = Now()
        ''' <summary>
        ''' -1 means no employee, and LazyLoadEmployee skips ids of 0 or less, so Employee stays
        ''' Nothing for a new instance.
        ''' </summary>
        Private m_EmployeeID As Integer = -1
        ''' <summary>
        ''' A new instance counts as completed until told otherwise.
        ''' </summary>
        Private m_IsCompleted As Boolean = True
        Private m_Name As String = "--"
        ''' <summary>
        ''' A fixed default review date, kept until a constructor or the setter replaces it.
        ''' </summary>
        Private m_ReviewDate As DateTime = #1/1/2007#
        ''' <summary>
        ''' 0 makes LazyLoadReviewType skip the lookup, so ReviewType returns Nothing until a
        ''' positive id is set.
        ''' </summary>
        Private m_ReviewTypeID As Integer = 0
        Private m_Score As Integer = 0


        ' Lazy Load class level variables
        Private m_Employee As Common.Business.Employee
        ''' <summary>
        ''' Both stay Nothing until first read or assigned; once filled, changing EmployeeID or
        ''' ReviewTypeID does not reload them.
        ''' </summary>
        Private m_ReviewType As Common.Business.ReviewType


        ' Array Proxy class level variables
        Private m_ScoreProxy As List(Of Score) = Nothing


        ''' <summary>
        ''' Only the score list is initialised; the lazily loaded objects are left Nothing on
        ''' purpose so the getters can fill them.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            InitializeClass()


            ' For proxy, instantiate List to empty list
            m_ScoreProxy = New List(Of Score)

        End Sub

        ''' <summary>
        ''' Inside this constructor Score names the argument, so m_Score takes the passed value.
        ''' </summary>
        Public Sub New( _
         ByVal ReviewID As Integer, _
         ByVal Comments As String, _
         ByVal DateStamp As DateTime, _
         ByVal EmployeeID As Integer, _
         ByVal IsCompleted As Boolean, _
         ByVal Name As String, _
         ByVal ReviewDate As DateTime, _
         ByVal ReviewTypeID As Integer, _
         ByVal Score As Integer _
         )

            ' Assign values to class level variables
            m_ReviewID = ReviewID
            m_Comments = Comments
            m_DateStamp = DateStamp
            m_EmployeeID = EmployeeID
            m_IsCompleted = IsCompleted
            m_Name = Name
            m_ReviewDate = ReviewDate
            m_ReviewTypeID = ReviewTypeID
            m_Score = Score


            ' For proxy, instantiate List to empty list
            m_ScoreProxy = New List(Of Score)

        End Sub

        ''' <summary>
        ''' Copies each row column into its field; related objects and scores are not loaded here.
        ''' </summary>
        Public Sub New(ByVal row As Schema.ReviewRow)
            MyBase.New()

            ' Assign values to class level variables from DataBase.Row
            m_ReviewID = row.ReviewID
            m_Comments = row.Comments
            m_DateStamp = row.DateStamp
            m_EmployeeID = row.EmployeeID
            m_IsCompleted = row.IsCompleted
            m_Name = row.Name
            m_ReviewDate = row.ReviewDate
            m_ReviewTypeID = row.ReviewTypeID
            m_Score = row.Score


            ' For proxy, instantiate List to empty list
            m_ScoreProxy = New List(Of Score)

        End Sub

        ' Public properties
        Public Property ReviewID() As Integer
            Get
                Return m_ReviewID
            End Get
            Set(ByVal Value As Integer)
                m_ReviewID = Value
            End Set
        End Property

        Public Property Comments() As String
            Get
                Return m_Comments
            End Get
            Set(ByVal Value As String)
                m_Comments = Value
            End Set
        End Property

        Public Property DateStamp() As DateTime
            Get
                Return m_DateStamp
            End Get
            Set(ByVal Value As DateTime)
                m_DateStamp = Value
            End Set
        End Property

        Public Property EmployeeID() As Integer
            Get
                Return m_EmployeeID
            End Get
            Set(ByVal Value As Integer)
                m_EmployeeID = Value
            End Set
        End Property

        Public Property IsCompleted() As Boolean
            Get
                Return m_IsCompleted
            End Get
            Set(ByVal Value As Boolean)
                m_IsCompleted = Value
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

        Public Property ReviewDate() As DateTime
            Get
                Return m_ReviewDate
            End Get
            Set(ByVal Value As DateTime)
                m_ReviewDate = Value
            End Set
        End Property

        Public Property ReviewTypeID() As Integer
            Get
                Return m_ReviewTypeID
            End Get
            Set(ByVal Value As Integer)
                m_ReviewTypeID = Value
            End Set
        End Property

        Public Property Score() As Integer
            Get
                Return m_Score
            End Get
            Set(ByVal Value As Integer)
                m_Score = Value
            End Set
        End Property


        ' LazyLoad Property
        Public Property Employee() As Common.Business.Employee
            Get
                ' Check to see if the value has been loaded
                If m_Employee Is Nothing Then
                    ' Load object
                    LazyLoadEmployee()
                End If
                ' When the lookup was skipped or found no row, Nothing is returned, and the next
                ' read tries the load again because the field is still Nothing.
                Return m_Employee
            End Get
            Set(ByVal Value As Common.Business.Employee)
                ' Assigning here does not change EmployeeID, and any non-Nothing value stops later
                ' lazy loads.
                m_Employee = Value
            End Set
        End Property
        Public Property ReviewType() As Common.Business.ReviewType
            Get
                ' Check to see if the value has been loaded
                If m_ReviewType Is Nothing Then
                    ' Load object
                    LazyLoadReviewType()
                End If
                ' Same retry behaviour as Employee: Nothing is returned while the id is 0 or less
                ' or matches no row.
                Return m_ReviewType
            End Get
            Set(ByVal Value As Common.Business.ReviewType)
                ' Does not touch ReviewTypeID.
                m_ReviewType = Value
            End Set
        End Property


        ' Array proxy property
        Public Property Scores() As List(Of Score)
            Get
                ' Each read runs a fresh query, for review 4 "[ReviewID]=4", and replaces the
                ' cached score list.
                Dim dbProxyLoadArrayObj As Database.ScoreFacade = New Database.ScoreFacade
                Dim where As String = "[ReviewID]=" & m_ReviewID.ToString
                m_ScoreProxy = dbProxyLoadArrayObj.GetScoreListWhere(where)
                Return m_ScoreProxy
            End Get
            Set(ByVal Value As List(Of Score))
                ' Replaces only the cache; UpdateAllScores or RemoveAllScores then act on this
                ' list.
                m_ScoreProxy = Value
            End Set
        End Property


        ' Event handler property
        Public Event Create As ReviewEventHandler
        Public Event Remove As ReviewEventHandler
        Public Event Edit As ReviewEventHandler

        ' Implementation

        Private Sub InitializeClass()
        End Sub

        ' Builds an ORDER BY clause with a quoted column name and a fixed direction
        Private Shared Function OrderByClause(ByVal ColumnName As String, ByVal ASC As String) As String
            ' Brackets are stripped and one pair is added around the name.
            Dim column As String = If(ColumnName, "").Replace("[", "").Replace("]", "")
            ' Only a trimmed, case-insensitive DESC gives DESC; any other value gives ASC.
            Dim direction As String = If(String.Equals(Trim(ASC), "DESC", StringComparison.OrdinalIgnoreCase), "DESC", "ASC")
            Return " ORDER BY [" & column & "] " & direction
        End Function

        ' ArrayProxy OrderBy implementation
        Public Function OrderScoresBy( _
                        ByVal ColumnName As String, _
                        ByVal ASC As String) As List(Of Score)

            ' For proxy list, return loaded List in specific order
            Dim dbProxyLoadArrayObj As Database.ScoreFacade = New Database.ScoreFacade
            Dim where As String = ""
            ' For review 4, column Score and "DESC" the facade gets "[ReviewID]=4 ORDER BY [Score]
            ' DESC", and the result replaces the cache.
            where = "[ReviewID]=" & m_ReviewID.ToString & OrderByClause(ColumnName, ASC)
            m_ScoreProxy = dbProxyLoadArrayObj.GetScoreListWhere(where)
            Return m_ScoreProxy
        End Function


        ' Event handler raise code
        Public Sub Save()
            ' Raises Create with this instance; with no handler attached nothing is stored.
            RaiseEvent Create(Me, New ReviewEventArgs(Me))
        End Sub
        Public Sub Delete()
            RaiseEvent Remove(Me, New ReviewEventArgs(Me))
        End Sub
        Public Sub Update()
            RaiseEvent Edit(Me, New ReviewEventArgs(Me))
        End Sub


        ' Event handler public methods
        Public Sub CreateScore(ByVal sender As System.Object, ByVal e As ScoreEventArgs)
            Dim dbProxyAddToArrayObj As Database.ScoreFacade = New Database.ScoreFacade
            ' Inserts the score from the event arguments without adding it to the cached list.
            dbProxyAddToArrayObj.InsertScore(e.Score)
        End Sub
        Public Sub RemoveScore(ByVal o As Score)
            Dim dbProxyRemoveFromArrayObj As Database.ScoreFacade = New Database.ScoreFacade
            ' Deletes by ScoreID only; the cache still holds the item.
            dbProxyRemoveFromArrayObj.DeleteScore(o.ScoreID)
        End Sub
        Public Sub RemoveAllScores()
            ' Deletes each cached score, one facade per item; a new instance deletes nothing.
            m_ScoreProxy.ForEach(AddressOf RemoveScore)
        End Sub
        Public Sub UpdateScore(ByVal o As Score)
            Dim dbProxyLoadArrayObj As Database.ScoreFacade = New Database.ScoreFacade
            dbProxyLoadArrayObj.UpdateScore(o)
        End Sub
        Public Sub UpdateAllScores()
            ' Writes back every cached score in list order.
            m_ScoreProxy.ForEach(AddressOf UpdateScore)
        End Sub

        ' LazyLoad handlers
        Private Sub LazyLoadEmployee()
            ' Only positive ids are looked up; 0 or -1 leave m_Employee as Nothing without a
            ' database call.
            If m_EmployeeID > 0 Then
                Dim db As Database.EmployeeFacade = New Database.EmployeeFacade
                Dim where As String = "[EmployeeID]=" & m_EmployeeID.ToString
                ' Takes the first row. If no row matches, the property getter
                ' returns Nothing.
                m_Employee = System.Linq.Enumerable.FirstOrDefault(db.GetEmployeeListWhere(where))
            End If
        End Sub
        Private Sub LazyLoadReviewType()
            ' Same guard as for the employee: ids of 0 or less never reach the facade.
            If m_ReviewTypeID > 0 Then
                Dim db As Database.ReviewTypeFacade = New Database.ReviewTypeFacade
                Dim where As String = "[ReviewTypeID]=" & m_ReviewTypeID.ToString
                ' Takes the first row; an id with no matching row gives Nothing here rather than
                ' throwing.
                m_ReviewType = System.Linq.Enumerable.FirstOrDefault(db.GetReviewTypeListWhere(where))
            End If
        End Sub

        ' Overridden ToString implementation
        Public Overrides Function ToString() As String
            ' A Nothing Comments or Name throws during formatting and is caught, returning "";
            ' DateStamp and ReviewDate are formatted with the current culture.
            Try
                Dim sb As New System.Text.StringBuilder
                sb.Append("ReviewID=" & ReviewID.ToString & "::")
                sb.Append("Comments=" & Comments.ToString & "::")
                sb.Append("DateStamp=" & DateStamp.ToString & "::")
                sb.Append("EmployeeID=" & EmployeeID.ToString & "::")
                sb.Append("IsCompleted=" & IsCompleted.ToString & "::")
                sb.Append("Name=" & Name.ToString & "::")
                sb.Append("ReviewDate=" & ReviewDate.ToString & "::")
                sb.Append("ReviewTypeID=" & ReviewTypeID.ToString & "::")
                ' Me.Score makes the reference to the property explicit, since Score is also the
                ' element type of the score list.
                sb.Append("Score=" & Me.Score.ToString & "::")

                Return sb.ToString
            Catch ex As Exception
                Return ""
            End Try
        End Function

    End Class
End Namespace
