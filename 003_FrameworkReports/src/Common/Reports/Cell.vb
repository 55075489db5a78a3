Namespace Global.Common.Reports

    ''' <summary>
    ''' One cell of a row. Cells are placed under the columns in the order they are added.
    ''' </summary>
    Public Class Cell
        Private m_Value As Object
        Private m_CellType As CellTypeEnum = CellTypeEnum.String

        Public Property Value() As Object
            Get
                Return m_Value
            End Get
            Set(ByVal Value As Object)
                m_Value = Value
            End Set
        End Property

        Public Property CellType() As CellTypeEnum
            Get
                Return m_CellType
            End Get
            Set(ByVal Value As CellTypeEnum)
                m_CellType = Value
            End Set
        End Property
    End Class

End Namespace
