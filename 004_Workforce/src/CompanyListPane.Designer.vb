#Region " Imports "

Imports Framework
Imports Framework.Gui
Imports Common
Imports Common.BindingUtility


#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class CompanyListPane
	Inherits Framework.Gui.BaseListPane

    Friend WithEvents CompanyList As Common.OutlookGrid
    Friend WithEvents BlankHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents AccountsSetupHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents Address1Header As System.Windows.Forms.ColumnHeader
    Friend WithEvents Address2Header As System.Windows.Forms.ColumnHeader
    Friend WithEvents AllowRemindersHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents CompanySetupHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents CustomersSetupHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents DateStampHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents DepartmentsSetupHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents EmailHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents EmployeesSetupHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents FaxNumberHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents FirstValidPostingDateHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents GenerationNumberHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents GovernmentTaxNumberHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents LastBackedUpDateTimeHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents LegalNameHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents LogoHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents NameHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents PhoneNumberHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents PositionsSetupHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents PrintZeroLinesHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents RestoredDateTimeHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents SharedDirectoryHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents StartDateTimeHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents TemplateDirectoryHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents UseChangeLogHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents WebsiteHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ZipCodeHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmiNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiDelete As System.Windows.Forms.ToolStripMenuItem

    Private components As System.ComponentModel.IContainer

#Region " Windows Form Designer generated code "

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected overrides sub Dispose(byval disposing as Boolean)
		If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End sub

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CompanyListPane))
    Me.CompanyList = New Common.OutlookGrid()
    Me.ContextMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.cmiNew = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripMenuItem0 = New System.Windows.Forms.ToolStripSeparator()
    Me.cmiOpen = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
    Me.cmiPrint = New System.Windows.Forms.ToolStripMenuItem()
    Me.cmiSelectAll = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
    Me.cmiDelete = New System.Windows.Forms.ToolStripMenuItem()
    Me.ContextMenu1.SuspendLayout()
    Me.SuspendLayout()
    '
    'CompanyList
    '
    Me.CompanyList.ContextMenuStrip = Me.ContextMenu1
    Me.CompanyList.Dock = System.Windows.Forms.DockStyle.Fill
    Me.CompanyList.Location = New System.Drawing.Point(0, 0)
    Me.CompanyList.Name = "CompanyList"
    Me.CompanyList.Size = New System.Drawing.Size(667, 482)
    Me.CompanyList.TabIndex = 0
    Me.CompanyList.AllowDrop = True
    '
    'ContextMenu1
    '
    Me.ContextMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiNew, Me.ToolStripMenuItem0, Me.cmiOpen, Me.ToolStripMenuItem1, Me.cmiPrint, Me.cmiSelectAll, Me.ToolStripMenuItem2, Me.cmiDelete})
    '
    'cmiNew
    '
    Me.cmiNew.Name = "cmiNew"
    Me.cmiNew.Size = New System.Drawing.Size(180, 22)
    Me.cmiNew.Text = "&New..."
    '
    'ToolStripMenuItem0
    '
    Me.ToolStripMenuItem0.Name = "ToolStripMenuItem0"
    Me.ToolStripMenuItem0.Size = New System.Drawing.Size(177, 6)
    '
    'cmiOpen
    '
    Me.cmiOpen.Name = "cmiOpen"
    Me.cmiOpen.Size = New System.Drawing.Size(180, 22)
    Me.cmiOpen.Text = "&Open ..."
    '
    'ToolStripMenuItem1
    '
    Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
    Me.ToolStripMenuItem1.Size = New System.Drawing.Size(177, 6)
    '
    'cmiPrint
    '
    Me.cmiPrint.Image = CType(Resources2.GetBitmap46(), System.Drawing.Image)
    Me.cmiPrint.Name = "cmiPrint"
    Me.cmiPrint.Size = New System.Drawing.Size(180, 22)
    Me.cmiPrint.Text = "&Print"
    '
    'cmiSelectAll
    '
    Me.cmiSelectAll.Name = "cmiSelectAll"
    Me.cmiSelectAll.Size = New System.Drawing.Size(180, 22)
    Me.cmiSelectAll.Text = "Select &All"
    '
    'ToolStripMenuItem2
    '
    Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
    Me.ToolStripMenuItem2.Size = New System.Drawing.Size(177, 6)
    '
    'cmiDelete
    '
    Me.cmiDelete.Image = CType(Resources2.GetBitmap10(), System.Drawing.Image)
    Me.cmiDelete.Name = "cmiDelete"
    Me.cmiDelete.Size = New System.Drawing.Size(180, 22)
    Me.cmiDelete.Text = "&Delete ...."
    '
    'CompanyListPane
    '
    Me.Controls.Add(Me.CompanyList)
    Me.Name = "CompanyListPane"
    Me.ContextMenu1.ResumeLayout(false)
    Me.ResumeLayout(false)

  End sub

#End Region

End Class
