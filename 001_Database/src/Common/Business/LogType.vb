Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports System.Collections

Namespace Common.Business
    ''' <summary>
    ''' Business object for one log category. The related Logs are not cached: every read of Logs
    ''' and every OrderLogsBy call replaces m_LogProxy with a fresh query result, and RemoveAllLogs
    ''' and UpdateAllLogs work only on whatever list is held at that moment.
    ''' </summary>
    <Serializable()> _
    Public Class LogType

        'member variables
        Private m_LogTypeID As Integer = -1
        ''' <summary>
        ''' A new LogType has ID -1 and Name "--" until they are set. With ID -1, Logs queries
        ''' "[LogTypeID]=-1".
        ''' </summary>
        Private m_Name As String = "--"

        Private m_LogProxy As List(Of Log) = Nothing

        'constructors
        ''' <summary>
        ''' New
        ''' </summary>
        ''' <remarks>
        ''' Creates a new instance of the LogType
        ''' class.
        ''' </remarks>
        Public Sub New()
            Me.InitializeClass()
            ' Starting with an empty list means RemoveAllLogs and UpdateAllLogs do nothing, rather
            ' than fail, before Logs has been read.
            m_LogProxy = New List(Of Log)
        End Sub


        ''' <summary>
        ''' New
        ''' </summary>
        ''' <remarks>
        ''' Creates a new instance of the LogType
        ''' class using the passed values.
        ''' </remarks>
        Public Sub New(ByVal LogTypeID As Integer, ByVal Name As String)
            m_LogTypeID = LogTypeID
            m_Name = Name
            m_LogProxy = New List(Of Log)
        End Sub

        ''' <summary>
        ''' New
        ''' </summary>
        ''' <remarks>
        ''' Creates a new instance of the LogType
        ''' class using the values from a Schema.LogTypeRow
        ''' </remarks>
        Public Sub New(ByVal row As Schema.LogTypeRow)
            m_LogTypeID = row.LogTypeID
            m_Name = row.Name
            m_LogProxy = New List(Of Log)
        End Sub

        ''' <summary>
        ''' LogTypeID
        ''' </summary>
        ''' <remarks>
        ''' Gets or sets the value for the LogTypeID field.
        ''' </remarks>
        Public Property LogTypeID() As Integer
            Get
                Return m_LogTypeID
            End Get
            Set(ByVal value As Integer)
                m_LogTypeID = value
            End Set
        End Property
        ''' <summary>
        ''' Name
        ''' </summary>
        ''' <remarks>
        ''' Gets or sets the value for the Name field.
        ''' </remarks>
        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal value As String)
                m_Name = value
            End Set
        End Property

        ''' <summary>
        ''' Logs
        ''' </summary>
        ''' <remarks>
        ''' Gets a List(Of Log) of related Logs.
        ''' </remarks>
        ''' <value>List(Of Log)</value>
        ''' <returns>List(Of Log)</returns>
        Public Property Logs() As List(Of Log)
            Get

                ' This goes to the database on every read. A list handed to the setter is replaced
                ' on the next get, so after setting Logs, call UpdateAllLogs or RemoveAllLogs
                ' before reading Logs again.
                Dim objLogFacade As New Database.LogFacade
                ' For LogTypeID 7 the criteria is "[LogTypeID]=7".
                Dim sCriteria As String = "[LogTypeID]=" + m_LogTypeID.ToString()

                m_LogProxy = objLogFacade.GetLogListWhere(sCriteria)
                Return m_LogProxy
            End Get
            Set(ByVal value As List(Of Log))
                m_LogProxy = value
            End Set
        End Property

        ''' <summary>
        ''' Create
        ''' </summary>
        ''' <remarks>
        ''' Raised when the object is ready to be 
        ''' saved to the database.
        ''' </remarks>
        Public Event Create As LogTypeEventHandler

        ''' <summary>
        ''' Remove
        ''' </summary>
        ''' <remarks>
        ''' Raised when the object is ready to be 
        ''' removed from the database.
        ''' </remarks>
        Public Event Remove As LogTypeEventHandler

        ''' <summary>
        ''' Edit
        ''' </summary>
        ''' <remarks>
        ''' Raised when the object is ready to be 
        ''' edited in the database.
        ''' </remarks>
        Public Event Edit As LogTypeEventHandler

        'private methods

        ''' <summary>
        ''' InitializeClass
        ''' </summary>
        ''' <remarks>
        ''' An empty method set up for any
        ''' initialization code that needs to be called.
        ''' </remarks>
        Private Sub InitializeClass()
        End Sub

        'public methods        

        ''' <summary>
        ''' OrderLogsBy
        ''' </summary>
        ''' <remarks>
        ''' Returns a Generic List of Logs ordered by the column name specified.
        ''' </remarks>
        ''' <returns>List(Of Log)</returns>
        Public Function OrderLogsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Log)
            Dim objLogFacade As New Database.LogFacade
            Dim sCriteria As String = ""
            ' Both arguments are spliced into the SQL text, so this check must stay ahead of the
            ' concatenation. Only letters, digits, underscores, square brackets, dots, commas and
            ' spaces pass, and Nothing counts as an empty string. Commas allow several columns.
            ' ColumnName "[Name], [LogID]" with ASC "DESC" gives "[LogTypeID]=7 ORDER BY [Name],
            ' [LogID] DESC", and DESC applies only to the last column.
            If Not Regex.IsMatch(If(ColumnName, ""), "^[\w\[\]\., ]*$") OrElse Not Regex.IsMatch(If(ASC, ""), "^[\w\[\]\., ]*$") Then
                Throw New ArgumentException("Invalid sort expression.")
            End If
            'This allows the user to specify multiple columns to sort by
            sCriteria += "[LogTypeID]=" + m_LogTypeID.ToString() + " ORDER BY " + ColumnName + " " + ASC

            ' The sorted result becomes the list that RemoveAllLogs and UpdateAllLogs act on.
            m_LogProxy = objLogFacade.GetLogListWhere(sCriteria)
            Return m_LogProxy
        End Function

        ''' <summary>
        ''' Save
        ''' </summary>
        ''' <remarks>
        ''' Raises the Create Event. 
        ''' </remarks>
        Public Sub Save()
            ' If no handler is attached to Create, raising it does nothing and nothing is saved.
            ' The same holds for Delete and Update.
            RaiseEvent Create(Me, New LogTypeEventArgs(Me))
        End Sub


        ''' <summary>
        ''' Delete
        ''' </summary>
        ''' <remarks>
        ''' Raises the Remove Event. 
        ''' </remarks>
        Public Sub Delete()

            RaiseEvent Remove(Me, New LogTypeEventArgs(Me))
        End Sub


        ''' <summary>
        ''' Update
        ''' </summary>
        ''' <remarks>
        ''' Raises the Edit Event. 
        ''' </remarks>
        Public Sub Update()

            RaiseEvent Edit(Me, New LogTypeEventArgs(Me))
        End Sub

        'COLLECTION RELATION METHODS


        ''' <summary>
        ''' CreateLog
        ''' </summary>
        ''' <remarks>
        ''' This handles the create event for 
        ''' a related Log and inserts it into the database.
        ''' </remarks>
        Public Sub CreateLog(ByVal sender As Object, ByVal e As LogEventArgs)
            ' The signature fits the event handler pattern, so this can be attached to a Log's
            ' Create event. It inserts e.Log as it is and does not set its LogTypeID.
            Dim objLogFacade As New Database.LogFacade
            objLogFacade.InsertLog(e.Log)
        End Sub

        ''' <summary>
        ''' RemoveLog
        ''' </summary>
        ''' <remarks>
        ''' Deletes a related Log from the database.
        ''' </remarks>
        Public Sub RemoveLog(ByVal o As Log)
            'delete the record
            Dim objLogFacade As New Database.LogFacade
            ' Only LogID is used, and the rest of o is ignored.
            objLogFacade.DeleteLog(o.LogID)
        End Sub

        ''' <summary>
        ''' RemoveAllLogs
        ''' </summary>
        ''' <remarks>
        ''' Deletes all loaded related Logs 
        ''' from the database.
        ''' </remarks>
        Public Sub RemoveAllLogs()
            ' Deletes the loaded Logs one at a time. If a delete throws, the Logs before it stay
            ' deleted and the rest are left in place.
            m_LogProxy.ForEach(AddressOf RemoveLog)
        End Sub

        ''' <summary>
        ''' UpdateLog
        ''' </summary>
        ''' <remarks>
        ''' Saves a related Log to the database.
        ''' </remarks>
        Public Sub UpdateLog(ByVal o As Log)
            Dim objLogFacade As New Database.LogFacade
            objLogFacade.UpdateLog(o)
        End Sub

        ''' <summary>
        ''' UpdateAllLogs
        ''' </summary>
        ''' <remarks>
        ''' Saves all loaded related Logs 
        ''' to the database.
        ''' </remarks>
        Public Sub UpdateAllLogs()
            m_LogProxy.ForEach(AddressOf UpdateLog)
        End Sub

        ''' <summary>
        ''' ToString
        ''' </summary>
        ''' <remarks>
        ''' Returns a string that represents the LogType.
        ''' </remarks>
        ''' <returns>System.String</returns>
        Public Overrides Function ToString() As String
            Dim sValue As String
            ' If Name is Nothing, Name.ToString() throws and the whole result is "" rather than a
            ' partial string. For ID 3 and Name "Error" the result is "LogTypeID=3::Name=Error::".
            Try
                Dim sb As New System.Text.StringBuilder
                sb.Append("LogTypeID=" + LogTypeID.ToString() + "::")
                sb.Append("Name=" + Name.ToString() + "::")
                sValue = sb.ToString()
            Catch ex As System.Exception
                sValue = ""
            End Try
            Return sValue
        End Function

    End Class

End Namespace
