Namespace Global.Common.Reports

    ''' <summary>
    ''' The kind of data a cell holds. Every report writes its cells as text.
    ''' </summary>
    Public Enum CellTypeEnum
        [String]
    End Enum

End Namespace
