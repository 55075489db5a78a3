<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChartHostForm
    Inherits Framework.Gui.MDIControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChartHostForm))
        Me.pnlContent = New System.Windows.Forms.Panel
        Me.cboCharts = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.itemEEOC = New DevComponents.Editors.ComboItem
        Me.itemLocation = New DevComponents.Editors.ComboItem
        Me.itemHired = New DevComponents.Editors.ComboItem
        Me.itemExits = New DevComponents.Editors.ComboItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.ChartHeader = New CaptionControl
        Me.ProgressBar1 = New DevComponents.DotNetBar.Controls.ProgressBarX
        Me.SuspendLayout()
        '
        'pnlContent
        '
        Me.pnlContent.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlContent.Location = New System.Drawing.Point(10, 30)
        Me.pnlContent.Name = "pnlContent"
        Me.pnlContent.Size = New System.Drawing.Size(623, 361)
        Me.pnlContent.TabIndex = 0
        '
        'cboCharts
        '
        Me.cboCharts.DisplayMember = "Text"
        Me.cboCharts.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboCharts.FormattingEnabled = True
        Me.cboCharts.ItemHeight = 16
        Me.cboCharts.Items.AddRange(New Object() {Me.itemEEOC, Me.itemLocation, Me.itemHired, Me.itemExits})
        Me.cboCharts.Location = New System.Drawing.Point(207, 431)
        Me.cboCharts.Name = "cboCharts"
        Me.cboCharts.Size = New System.Drawing.Size(215, 22)
        Me.cboCharts.TabIndex = 1
        '
        'itemEEOC
        '
        Me.itemEEOC.Image = CType(resources.GetObject("itemEEOC.Image"), System.Drawing.Image)
        Me.itemEEOC.Text = "monitor;pie_chart;chart"
        '
        'itemLocation
        '
        Me.itemLocation.Image = CType(resources.GetObject("itemLocation.Image"), System.Drawing.Image)
        Me.itemLocation.Text = "binnacle;barchart;chart;business"
        '
        'itemHired
        '
        Me.itemHired.Image = CType(resources.GetObject("itemHired.Image"), System.Drawing.Image)
        Me.itemHired.Text = "user_add;color_swatch;lorry_add;shipping_add;user;people"
        '
        'itemExits
        '
        Me.itemExits.Image = CType(resources.GetObject("itemTermination.Image"), System.Drawing.Image)
        Me.itemExits.Text = "user_delete;color_swatch;user;people;make_up"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(77, 431)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Select the Analysis:"
        '
        'ChartHeader
        '
        Me.ChartHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChartHeader.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChartHeader.Location = New System.Drawing.Point(10, 10)
        Me.ChartHeader.Name = "ChartHeader"
        Me.ChartHeader.Size = New System.Drawing.Size(623, 20)
        Me.ChartHeader.TabIndex = 3
        Me.ChartHeader.Text = "people;group;people_and_group;users"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgressBar1.Location = New System.Drawing.Point(10, 391)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(623, 23)
        Me.ProgressBar1.TabIndex = 4
        Me.ProgressBar1.Text = "Loading..."
        Me.ProgressBar1.TextVisible = True
        '
        'ChartHostForm
        '
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboCharts)
        Me.Controls.Add(Me.pnlContent)
        Me.Controls.Add(Me.ChartHeader)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ChartHostForm"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.Size = New System.Drawing.Size(643, 485)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlContent As System.Windows.Forms.Panel
    Friend WithEvents cboCharts As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents itemEEOC As DevComponents.Editors.ComboItem
    Friend WithEvents itemLocation As DevComponents.Editors.ComboItem
    Friend WithEvents itemHired As DevComponents.Editors.ComboItem
    Friend WithEvents itemExits As DevComponents.Editors.ComboItem
    Friend WithEvents ChartHeader As CaptionControl
    Friend WithEvents ProgressBar1 As DevComponents.DotNetBar.Controls.ProgressBarX

End Class
