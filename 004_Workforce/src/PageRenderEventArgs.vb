''' <summary>
''' Paint event data that pairs the Graphics to draw on with the CanvasPaintArgs of the item being
''' painted. Handled is a writable flag that starts as False.
''' </summary>
Friend NotInheritable Class PageRenderEventArgs

    Inherits System.EventArgs

#Region "Fields"

    Private _ItemPaint As Boolean = False
    Private localViewInfo As CanvasPaintArgs
    Private _g As System.Drawing.Graphics

#End Region

#Region "Constructors"

    Public Sub New(ByVal g As System.Drawing.Graphics, ByVal viewInfo As CanvasPaintArgs)
        Me._g = g
        Me.localViewInfo = viewInfo
    End Sub

#End Region

#Region "Properties"

    Public Property Handled() As Boolean
        Get
            Return _ItemPaint
        End Get
        Set(ByVal value As Boolean)
            _ItemPaint = value
        End Set
    End Property

    Public ReadOnly Property Graphics() As System.Drawing.Graphics
        Get
            Return Me._g
        End Get
    End Property

    ''' <summary>
    ''' Recomputed on each read from the stored args through GetClipRectangle, so a Nothing viewInfo
    ''' makes this throw.
    ''' </summary>
    Public ReadOnly Property Bounds() As System.Drawing.Rectangle
        Get
            Return localViewInfo.GetClipRectangle()
        End Get
    End Property

    Public ReadOnly Property Item() As CanvasPaintArgs
        Get
            Return Me.localViewInfo
        End Get
    End Property

#End Region

End Class
