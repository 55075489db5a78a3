' Shows a bold caption label and a first-line label in standard flat style, each text written
' through a localizable write-only property and read back through its own Get function.
Partial Class CaptionPanel

    Public Sub New()

        ' This call is required by the Control Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.lblCaptionLabel.FlatStyle = FlatStyle.Standard
        Me.lblFirstLine.FlatStyle = FlatStyle.Standard
        ' Keeps the Tab key from stopping on the panel itself.
        Me.TabStop = False
        ' Builds a bold copy of the designer-set font, keeping its family and size.
        Me.lblCaptionLabel.Font = New Font(Me.lblCaptionLabel.Font, FontStyle.Bold)
    End Sub

    Public Function GetCaptionLabelText() As String
        Return lblCaptionLabel.Text
    End Function

    <System.ComponentModel.Localizable(True)> _
    Public WriteOnly Property CaptionLabelText() As String
        Set(ByVal Value As String)
            lblCaptionLabel.Text = Value
        End Set
    End Property

    Public Function GetFirstLineLabelText() As String
        Return lblFirstLine.Text
    End Function

    <System.ComponentModel.Localizable(True)> _
    Public WriteOnly Property FirstLineLabelText() As String
        Set(ByVal Value As String)
            lblFirstLine.Text = Value
        End Set
    End Property

End Class
