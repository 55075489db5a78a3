Namespace Database.Columns '======================================================================= LOG 
    ''' <summary>
    ''' Column names for the Log table. The key pair comes first and the rest are alphabetical.
    ''' </summary>
    Public Class Log

#Region " Class Member Declarations "
        Private Shared m_LogIDColumn As String = "[LogID]"
        ''' <summary>
        ''' LogID is the key pair and comes first. The other six pairs follow alphabetically, as the
        ''' pairs do in Employee.
        ''' </summary>
        Private Shared m_LogID As String = "LogID"

        Private Shared m_DateStampColumn As String = "[DateStamp]"
        ''' <summary>
        ''' Employee declares the same DateStamp pair, and both DateStampColumn properties return
        ''' "[DateStamp]". A join of Log with Employee must qualify each side with an alias.
        ''' </summary>
        Private Shared m_DateStamp As String = "DateStamp"

        ''' <summary>
        ''' Description also exists in DocumentType.
        ''' </summary>
        Private Shared m_DescriptionColumn As String = "[Description]"
        Private Shared m_Description As String = "Description"

        ''' <summary>
        ''' Same spelling as Document.DocumentID, so a join between the two can pair the two
        ''' bracketed forms.
        ''' </summary>
        Private Shared m_DocumentIDColumn As String = "[DocumentID]"
        Private Shared m_DocumentID As String = "DocumentID"

        ''' <summary>
        ''' Same spelling as LogType.LogTypeID.
        ''' </summary>
        Private Shared m_LogTypeIDColumn As String = "[LogTypeID]"
        Private Shared m_LogTypeID As String = "LogTypeID"

        Private Shared m_NameColumn As String = "[Name]"
        ''' <summary>
        ''' Employee also declares Name, with identical text in both forms. The string alone cannot
        ''' tell which table it belongs to.
        ''' </summary>
        Private Shared m_Name As String = "Name"

        ''' <summary>
        ''' UserID is spelled the same in Login. Queries joining Log and Login must qualify it.
        ''' </summary>
        Private Shared m_UserIDColumn As String = "[UserID]"
        Private Shared m_UserID As String = "UserID"

#End Region

        ''' <summary>
        ''' Column list example: "SELECT " &amp; LogIDColumn &amp; ", " &amp; DateStampColumn gives
        ''' SELECT [LogID], [DateStamp].
        ''' </summary>
        Public Shared ReadOnly Property LogIDColumn() As String
            Get
                Return m_LogIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property LogID() As String
            Get
                Return m_LogID
            End Get
        End Property

        Public Shared ReadOnly Property DateStampColumn() As String
            Get
                Return m_DateStampColumn
            End Get
        End Property
        Public Shared ReadOnly Property DateStamp() As String
            Get
                Return m_DateStamp
            End Get
        End Property

        Public Shared ReadOnly Property DescriptionColumn() As String
            Get
                Return m_DescriptionColumn
            End Get
        End Property
        Public Shared ReadOnly Property Description() As String
            Get
                Return m_Description
            End Get
        End Property

        ''' <summary>
        ''' In a join, "l." &amp; DocumentIDColumn gives l.[DocumentID]. The caller adds the alias,
        ''' because the property returns no table prefix.
        ''' </summary>
        Public Shared ReadOnly Property DocumentIDColumn() As String
            Get
                Return m_DocumentIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property DocumentID() As String
            Get
                Return m_DocumentID
            End Get
        End Property

        Public Shared ReadOnly Property LogTypeIDColumn() As String
            Get
                Return m_LogTypeIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property LogTypeID() As String
            Get
                Return m_LogTypeID
            End Get
        End Property

        Public Shared ReadOnly Property NameColumn() As String
            Get
                Return m_NameColumn
            End Get
        End Property
        Public Shared ReadOnly Property Name() As String
            Get
                Return m_Name
            End Get
        End Property

        Public Shared ReadOnly Property UserIDColumn() As String
            Get
                Return m_UserIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property UserID() As String
            Get
                Return m_UserID
            End Get
        End Property

    End Class
End Namespace
