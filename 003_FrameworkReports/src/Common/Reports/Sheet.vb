Namespace Global.Common.Reports

    ''' <summary>
    ''' One worksheet of the workbook, holding a single table.
    ''' </summary>
    Public Class Sheet
        ''' <summary>
        ''' Empty by default; WriteWorkbook writes it unchanged as the Worksheet's ss:Name
        ''' attribute.
        ''' </summary>
        Private m_Name As String = ""
        ''' <summary>
        ''' Created with the sheet and exposed read-only, so each sheet keeps one table that reports
        ''' fill in place.
        ''' </summary>
        Private m_Table As New Table

        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal Value As String)
                m_Name = Value
            End Set
        End Property

        Public ReadOnly Property Table() As Table
            Get
                Return m_Table
            End Get
        End Property
    End Class

End Namespace
