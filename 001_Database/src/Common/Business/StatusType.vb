' Represents one status type, an ID and a name, and loads the statuses that refer to it through
' Database.StatusFacade with a filter on StatusTypeID. Its list property is named Status though it
' returns a list; each read queries again and replaces the held list. The bulk remove and update
' methods act on that held list, so they reach only what Status, OrderStatusBy or the setter last
' put there. Saving, deleting and updating the type itself happen only by raising events for
' outside handlers.
Imports System.Text
Imports System.Xml.Serialization

Namespace Common.Business
#Region " StatusType "
<System.Serializable()> Public Class StatusType

	' **************************************************************************
	' Generated on: 12/15/2008 10:51:17 AM
	' Created Manually on: 1/13/2009
	' **************************************************************************

	' Data Stuff
	Private m_StatusTypeID As Integer = -1
	''' <summary>
	''' The defaults of -1 and "--" survive only in objects built with the parameterless
	''' constructor.
	''' </summary>
	Private m_Name As string = "--"

	' Lazy Loaded
	Private m_StatusProxy As List(Of Status) = Nothing

#Region " Constructors "
		Public Sub New()

			' Initialize data
			InitializeClass()

			' Create lazy loads
			m_StatusProxy = New List(Of Status)

		End Sub

        Public Sub New(ByVal StatusTypeID As Integer, ByVal Name As String)

			' Recieve values by param
			Me.m_StatusTypeID = StatusTypeID
			Me.m_Name = Name

			' Create lazy loads
			m_StatusProxy = New List(Of Status)

		End Sub

        Public Sub New(ByVal row As Schema.StatusTypeRow)

            ' Recieve values by row
            Me.m_StatusTypeID = row.StatusTypeID
            Me.m_Name = row.Name

			' Create lazy loads
			m_StatusProxy = New List(Of Status)

		End Sub
#End Region

#Region " Properties "
        Public Property StatusTypeID() As Integer
            Get
                Return Me.m_StatusTypeID
            End Get
            Set(ByVal Value As Integer)
                Me.m_StatusTypeID = Value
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
		''' For ID 1 the query filter is "[StatusTypeID]=1"; the setter stores a list without any
		''' query or write.
		''' </summary>
		Public Property Status() As List(Of Status)
			Get

                Dim objStatusFacade As Database.StatusFacade = New Database.StatusFacade
                Dim strWhere As String = "[StatusTypeID]=" & m_StatusTypeID.ToString()
                m_StatusProxy = objStatusFacade.GetStatusListWhere(strWhere)
                Return m_StatusProxy

			End Get
			Set(ByVal Value As List(Of Status))
				m_StatusProxy = value
			End Set
        End Property

#End Region

#Region " Lazy Load Methods "

#End Region

#Region " Events "

        Public Event Create As StatusTypeEventHandler
        Public Event Remove As StatusTypeEventHandler
        Public Event Edit As StatusTypeEventHandler

#End Region

#Region " Initialize "

		Private Sub InitializeClass()

		End Sub

#End Region

#Region " Order By "

		''' <summary>
		''' Column text keeps only letters, digits, underscores, brackets and dots, and the
		''' direction is DESC only for a trimmed DESC in any case. ID 1 with "[Name]" and "asc"
		''' gives "[StatusTypeID]=1 ORDER BY [Name] ASC".
		''' </summary>
		Public Function OrderStatusBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Status)

            Dim objStatusFacade As Database.StatusFacade = New Database.StatusFacade
            Dim strWhere As String = ""
            Dim strColumn As String = System.Text.RegularExpressions.Regex.Replace(If(ColumnName, ""), "[^\w\[\]\.]", "")
            Dim strDirection As String = If(String.Equals(If(ASC, "").Trim(), "DESC", StringComparison.OrdinalIgnoreCase), "DESC", "ASC")
            strWhere = "[StatusTypeID]=" & m_StatusTypeID.ToString() & " ORDER BY " & strColumn & " " & strDirection

            m_StatusProxy = objStatusFacade.GetStatusListWhere(strWhere)
            Return m_StatusProxy

		End Function


#End Region

#Region " CRUDE "

		''' <summary>
		''' Raises Create carrying this object; without a subscriber nothing is stored.
		''' </summary>
		Public Sub Save()
			RaiseEvent Create(Me, New StatusTypeEventArgs(Me))
        End Sub
		Public Sub Delete()
			RaiseEvent Remove(Me, New StatusTypeEventArgs(Me))
		End Sub
		Public Sub Update()
			RaiseEvent Edit(Me, New StatusTypeEventArgs(Me))
		End Sub

#End Region

#Region " Proxy Stuff "


        ''' <summary>
        ''' Inserts e.Status; the signature fits an event handler taking StatusEventArgs.
        ''' </summary>
        Public Sub CreateStatus(ByVal sender As Object, ByVal e As StatusEventArgs)

            Dim objStatusFacade As Database.StatusFacade = New Database.StatusFacade
            objStatusFacade.InsertStatus(e.Status)

        End Sub

        Public Sub RemoveStatus(ByVal o As Status)

            Dim objStatusFacade As Database.StatusFacade = New Database.StatusFacade
            objStatusFacade.DeleteStatus(o.StatusID)

        End Sub

        ''' <summary>
        ''' Deletes by StatusID each status in the held list, which is empty until loaded or
        ''' assigned.
        ''' </summary>
        Public Sub RemoveAllStatus()
            m_StatusProxy.ForEach(AddressOf RemoveStatus)
        End Sub

        Public Sub UpdateStatus(ByVal o As Status)

            Dim objStatusFacade As Database.StatusFacade = New Database.StatusFacade
            objStatusFacade.UpdateStatus(o)

        End Sub

        Public Sub UpdateAllStatus()
            ' Each held status goes to UpdateStatus, which creates its own facade per call.
            m_StatusProxy.ForEach(AddressOf UpdateStatus)
        End Sub


#End Region

#Region " To String "

        Public Overrides Function ToString() As String

            ' Returns "StatusTypeID=1::Name=Open::" for ID 1 and name "Open"; a Nothing Name makes
            ' the Try fail and yields an empty string.
            Try
                Dim sb As New System.Text.StringBuilder

                sb.Append("StatusTypeID=" & Me.StatusTypeID.ToString & "::")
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
