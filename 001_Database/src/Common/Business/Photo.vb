Imports Microsoft.VisualBasic
Imports System

Namespace Common.Business
    ''' <summary>
    ''' Business object for one employee photo. Unlike the other classes it refers to a single
    ''' parent Employee, which is loaded on first use and then kept.
    ''' </summary>
    <Serializable()> _
    Public Class Photo

        'member variables
        Private m_PhotoID As Integer = -1
        ''' <summary>
        ''' EmployeeID starts at 0, which LazyLoadEmployee treats as no parent, so Employee returns
        ''' Nothing for a new Photo.
        ''' </summary>
        Private m_EmployeeID As Integer = 0
        ''' <summary>
        ''' FileURL defaults to "--" until it is set.
        ''' </summary>
        Private m_FileURL As String = "--"

        Private m_Employee As Employee

        'constructors
        ''' <summary>
        ''' New
        ''' </summary>
        ''' <remarks>
        ''' Creates a new instance of the Photo
        ''' class.
        ''' </remarks>
        Public Sub New()
            Me.InitializeClass()
        End Sub


        ''' <summary>
        ''' New
        ''' </summary>
        ''' <remarks>
        ''' Creates a new instance of the Photo
        ''' class using the passed values.
        ''' </remarks>
        Public Sub New(ByVal PhotoID As Integer, ByVal EmployeeID As Integer, ByVal FileURL As String)
            m_PhotoID = PhotoID
            m_EmployeeID = EmployeeID
            m_FileURL = FileURL
        End Sub

        ''' <summary>
        ''' New
        ''' </summary>
        ''' <remarks>
        ''' Creates a new instance of the Photo
        ''' class using the values from a Schema.PhotoRow
        ''' </remarks>
        Public Sub New(ByVal row As Schema.PhotoRow)
            m_PhotoID = row.PhotoID
            m_EmployeeID = row.EmployeeID
            m_FileURL = row.FileURL
        End Sub

        ''' <summary>
        ''' PhotoID
        ''' </summary>
        ''' <remarks>
        ''' Gets or sets the value for the PhotoID field.
        ''' </remarks>
        Public Property PhotoID() As Integer
            Get
                Return m_PhotoID
            End Get
            Set(ByVal value As Integer)
                m_PhotoID = value
            End Set
        End Property
        ''' <summary>
        ''' EmployeeID
        ''' </summary>
        ''' <remarks>
        ''' Gets or sets the value for the EmployeeID field.
        ''' </remarks>
        Public Property EmployeeID() As Integer
            Get
                Return m_EmployeeID
            End Get
            Set(ByVal value As Integer)
                m_EmployeeID = value
            End Set
        End Property
        ''' <summary>
        ''' FileURL
        ''' </summary>
        ''' <remarks>
        ''' Gets or sets the value for the FileURL field.
        ''' </remarks>
        Public Property FileURL() As String
            Get
                Return m_FileURL
            End Get
            Set(ByVal value As String)
                m_FileURL = value
            End Set
        End Property

        ''' <summary>
        ''' Employee
        ''' </summary>
        ''' <remarks>
        ''' Gets or sets a parent Employee.
        ''' </remarks>
        ''' <value>Employee</value>
        ''' <returns>Employee</returns>
        Public Property Employee() As Employee
            Get
                ' This checks only for Nothing. A loaded Employee is kept even if EmployeeID
                ' changes later, so set Employee to Nothing, or assign the new one, to keep the
                ' two in step.
                If m_Employee Is Nothing Then
                    LazyLoadEmployee()
                End If
                Return m_Employee
            End Get
            Set(ByVal value As Employee)
                m_Employee = value
            End Set
        End Property

        ''' <summary>
        ''' Create
        ''' </summary>
        ''' <remarks>
        ''' Raised when the object is ready to be 
        ''' saved to the database.
        ''' </remarks>
        Public Event Create As PhotoEventHandler

        ''' <summary>
        ''' Remove
        ''' </summary>
        ''' <remarks>
        ''' Raised when the object is ready to be 
        ''' removed from the database.
        ''' </remarks>
        Public Event Remove As PhotoEventHandler

        ''' <summary>
        ''' Edit
        ''' </summary>
        ''' <remarks>
        ''' Raised when the object is ready to be 
        ''' edited in the database.
        ''' </remarks>
        Public Event Edit As PhotoEventHandler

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
        ''' Save
        ''' </summary>
        ''' <remarks>
        ''' Raises the Create Event. 
        ''' </remarks>
        Public Sub Save()
            ' With no handler attached to Create, nothing is saved. Delete and Update behave the
            ' same way.
            RaiseEvent Create(Me, New PhotoEventArgs(Me))
        End Sub


        ''' <summary>
        ''' Delete
        ''' </summary>
        ''' <remarks>
        ''' Raises the Remove Event. 
        ''' </remarks>
        Public Sub Delete()

            RaiseEvent Remove(Me, New PhotoEventArgs(Me))
        End Sub


        ''' <summary>
        ''' Update
        ''' </summary>
        ''' <remarks>
        ''' Raises the Edit Event. 
        ''' </remarks>
        Public Sub Update()

            RaiseEvent Edit(Me, New PhotoEventArgs(Me))
        End Sub

        'PARENT RELATION METHODS


        ''' <summary>
        ''' LazyLoadEmployee
        ''' </summary>
        ''' <remarks>
        ''' This method is called to check for the existence of 
        ''' the related Employee and if it has not been
        ''' created, it will retrieve it
        ''' from the database.
        ''' </remarks>
        Private Sub LazyLoadEmployee()
            ' IDs of 0 or below skip the query, so m_Employee stays Nothing and every later read
            ' of Employee checks again.
            If m_EmployeeID > 0 Then
                Dim objEmployeeFacade As New Database.EmployeeFacade
                Dim sCriteria As String = "[EmployeeID]=" + m_EmployeeID.ToString()
                ' Takes the first match. If no Employee has this ID, the list is empty and
                ' Employee stays Nothing.
                m_Employee = System.Linq.Enumerable.FirstOrDefault(objEmployeeFacade.GetEmployeeListWhere(sCriteria))
            End If
        End Sub

        ''' <summary>
        ''' ToString
        ''' </summary>
        ''' <remarks>
        ''' Returns a string that represents the Photo.
        ''' </remarks>
        ''' <returns>System.String</returns>
        Public Overrides Function ToString() As String
            Dim sValue As String
            ' If FileURL is Nothing, FileURL.ToString() throws and the whole result is "". For ID
            ' 5, EmployeeID 12 and FileURL "12.jpg" the result is
            ' "PhotoID=5::EmployeeID=12::FileURL=12.jpg::".
            Try
                Dim sb As New System.Text.StringBuilder
                sb.Append("PhotoID=" + PhotoID.ToString() + "::")
                sb.Append("EmployeeID=" + EmployeeID.ToString() + "::")
                sb.Append("FileURL=" + FileURL.ToString() + "::")
                sValue = sb.ToString()
            Catch ex As System.Exception
                sValue = ""
            End Try
            Return sValue
        End Function

    End Class

End Namespace
