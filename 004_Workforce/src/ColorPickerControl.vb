''' <summary>
''' Lets the user choose a colour: a swatch for each colour of the shared ColorPalette, a button
''' that opens the standard colour dialog for any other colour, and a preview of the choice.
''' </summary>
Friend NotInheritable Class ColorPickerControl
    Inherits System.Windows.Forms.UserControl

#Region " Fields "

    ''' <summary>
    ''' The swatches use palette indices 0 to 13 from ColorPalette.GetPaletteColor.
    ''' </summary>
    Private Const SwatchCount As Integer = 14

    ''' <summary>
    ''' Stays Color.Empty until a swatch, the dialog or the property setter chooses a colour.
    ''' </summary>
    Private m_SelectedColor As Color = Color.Empty
    Private WithEvents SwatchPanel As System.Windows.Forms.FlowLayoutPanel
    Private WithEvents PreviewPanel As System.Windows.Forms.Panel
    Private WithEvents MoreButton As System.Windows.Forms.Button

#End Region

#Region " Constructors "

    Public Sub New()
        InitializeControl()
    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' The chosen colour; setting it also updates the preview.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property SelectedColor() As Color
        Get
            Return m_SelectedColor
        End Get
        Set(ByVal value As Color)
            ' This setter is the only place that writes the field, so the preview always shows the
            ' chosen colour.
            m_SelectedColor = value
            PreviewPanel.BackColor = value
        End Set
    End Property

#End Region

#Region " Methods "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControl()
        Me.SwatchPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.PreviewPanel = New System.Windows.Forms.Panel
        Me.MoreButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'SwatchPanel
        '
        Me.SwatchPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SwatchPanel.Name = "SwatchPanel"
        ' Each swatch is a flat 28x28 button that holds its colour in BackColor, and OnSwatchClick
        ' reads the colour back from there.
        For i As Integer = 0 To SwatchCount - 1
            Dim swatch As New System.Windows.Forms.Button
            swatch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            swatch.BackColor = ColorPalette.GetPaletteColor(i)
            swatch.Size = New System.Drawing.Size(28, 28)
            swatch.Name = "Swatch" & i.ToString()
            ' The swatches are not WithEvents fields, so their handler is attached here in code.
            AddHandler swatch.Click, AddressOf OnSwatchClick
            Me.SwatchPanel.Controls.Add(swatch)
        Next
        '
        'PreviewPanel
        '
        Me.PreviewPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PreviewPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PreviewPanel.Name = "PreviewPanel"
        Me.PreviewPanel.Size = New System.Drawing.Size(207, 30)
        '
        'MoreButton
        '
        Me.MoreButton.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MoreButton.Name = "MoreButton"
        Me.MoreButton.Size = New System.Drawing.Size(207, 24)
        Me.MoreButton.Text = "More Colors..."
        '
        'ColorPickerControl
        '
        Me.Controls.Add(Me.SwatchPanel)
        ' Docked controls added later are laid out first, so PreviewPanel sits at the very bottom,
        ' MoreButton sits above it, and SwatchPanel fills the rest.
        Me.Controls.Add(Me.MoreButton)
        Me.Controls.Add(Me.PreviewPanel)
        Me.Name = "ColorPickerControl"
        Me.Size = New System.Drawing.Size(207, 182)
        Me.ResumeLayout(False)
    End Sub

    Private Sub OnSwatchClick(ByVal sender As Object, ByVal e As EventArgs)
        ' The sender is the clicked swatch button, whose BackColor is its palette colour.
        Me.SelectedColor = CType(sender, Control).BackColor
    End Sub

    Private Sub OnMoreClick(ByVal sender As Object, ByVal e As EventArgs) Handles MoreButton.Click
        Using dialog As New ColorDialog
            ' The dialog opens on the current colour. Cancel leaves the choice unchanged, and
            ' Using disposes the dialog either way.
            dialog.Color = Me.SelectedColor
            If dialog.ShowDialog(Me) = DialogResult.OK Then
                Me.SelectedColor = dialog.Color
            End If
        End Using
    End Sub

#End Region

End Class
