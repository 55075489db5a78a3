Namespace Global.Common.Reports

    ''' <summary>
    ''' The grid of a sheet: its columns and the rows the report adds.
    ''' </summary>
    Public Class Table
        ''' <summary>
        ''' WriteWorkbook never reads this; only Columns and Rows reach the file.
        ''' </summary>
        Private m_Name As String = ""
        ''' <summary>
        ''' Written in list order, as Column elements and as the header row; row cells line up with
        ''' these by position, not by Column.Index.
        ''' </summary>
        Private m_Columns As New List(Of Column)
        ''' <summary>
        ''' Written in list order below the header; Row.Index is not written.
        ''' </summary>
        Private m_Rows As New List(Of Row)

        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal Value As String)
                m_Name = Value
            End Set
        End Property

        Public ReadOnly Property Columns() As List(Of Column)
            Get
                Return m_Columns
            End Get
        End Property

        Public ReadOnly Property Rows() As List(Of Row)
            Get
                Return m_Rows
            End Get
        End Property
    End Class

End Namespace
