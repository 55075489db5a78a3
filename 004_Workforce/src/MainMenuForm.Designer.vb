<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainMenuForm
    Inherits ChangeNotifierPanel

    Friend WithEvents DepartmentButton As ImageTextButton
    Friend WithEvents PositionButton As ImageTextButton
    Friend WithEvents EmployeeButton As ImageTextButton
    Friend WithEvents btnAccrual As ImageTextButton
    Friend WithEvents ApplicantButton As ImageTextButton
    Friend WithEvents VertArrowPosition As GradientCornerPanel
    Friend WithEvents lineDepartment As VerticalShadowPanel
    Friend WithEvents NavigatorGradientLine As GradientBarControl
    Friend WithEvents HorzLinePosition As SeparatorGradient
    Friend WithEvents HorzArrowPosition As GripControl
    Friend WithEvents EmployeeArrow As GripControl
    Friend WithEvents EmployeeLine As SeparatorGradient
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ApplicantsButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents EmployeesButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents DepartmentsButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPositions As DevComponents.DotNetBar.ButtonX
    Friend WithEvents VertLinePosition As VerticalShadowPanel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainMenuForm))
        Me.VertLinePosition = New VerticalShadowPanel
        Me.DepartmentButton = New ImageTextButton
        Me.PositionButton = New ImageTextButton
        Me.EmployeeButton = New ImageTextButton
        Me.btnAccrual = New ImageTextButton
        Me.ApplicantButton = New ImageTextButton
        Me.VertArrowPosition = New GradientCornerPanel
        Me.lineDepartment = New VerticalShadowPanel
        Me.NavigatorGradientLine = New GradientBarControl
        Me.HorzLinePosition = New SeparatorGradient
        Me.HorzArrowPosition = New GripControl
        Me.EmployeeArrow = New GripControl
        Me.EmployeeLine = New SeparatorGradient
        Me.CaptionLabel = New System.Windows.Forms.Label
        Me.ApplicantsButton = New DevComponents.DotNetBar.ButtonX
        Me.EmployeesButton = New DevComponents.DotNetBar.ButtonX
        Me.DepartmentsButton = New DevComponents.DotNetBar.ButtonX
        Me.btnPositions = New DevComponents.DotNetBar.ButtonX
        Me.SuspendLayout()
        '
        'VertLinePosition
        '
        Me.VertLinePosition.Location = New System.Drawing.Point(126, 198)
        Me.VertLinePosition.Name = "VertLinePosition"
        Me.VertLinePosition.Size = New System.Drawing.Size(8, 55)
        Me.VertLinePosition.TabIndex = 8
        '
        'DepartmentButton
        '
        Me.DepartmentButton.ButtonText = "DEPARTMENT"
        Me.DepartmentButton.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.DepartmentButton.Image = CType(resources.GetObject("btnDepartment.Image"), System.Drawing.Image)
        Me.DepartmentButton.ImageTopLeftAdjustment = New System.Drawing.Point(0, 7)
        Me.DepartmentButton.Location = New System.Drawing.Point(62, 27)
        Me.DepartmentButton.Name = "ButtonDepartment"
        Me.DepartmentButton.QuickTip = Nothing
        Me.DepartmentButton.Size = New System.Drawing.Size(140, 60)
        Me.DepartmentButton.TabIndex = 0
        '
        'PositionButton
        '
        Me.PositionButton.ButtonText = "POSITION"
        Me.PositionButton.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.PositionButton.Image = CType(resources.GetObject("btnPosition.Image"), System.Drawing.Image)
        Me.PositionButton.ImageTopLeftAdjustment = New System.Drawing.Point(0, 7)
        Me.PositionButton.Location = New System.Drawing.Point(62, 141)
        Me.PositionButton.Name = "ButtonPosition"
        Me.PositionButton.QuickTip = Nothing
        Me.PositionButton.Size = New System.Drawing.Size(140, 60)
        Me.PositionButton.TabIndex = 1
        '
        'EmployeeButton
        '
        Me.EmployeeButton.ButtonText = "EMPLOYEE"
        Me.EmployeeButton.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.EmployeeButton.Image = CType(resources.GetObject("btnEmployee.Image"), System.Drawing.Image)
        Me.EmployeeButton.ImageTopLeftAdjustment = New System.Drawing.Point(0, 7)
        Me.EmployeeButton.Location = New System.Drawing.Point(65, 267)
        Me.EmployeeButton.Name = "ButtonEmployee"
        Me.EmployeeButton.QuickTip = Nothing
        Me.EmployeeButton.Size = New System.Drawing.Size(140, 60)
        Me.EmployeeButton.TabIndex = 2
        '
        'btnAccrual
        '
        Me.btnAccrual.ButtonText = "ACCRUAL"
        Me.btnAccrual.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.btnAccrual.Image = CType(resources.GetObject("btnAccrual.Image"), System.Drawing.Image)
        Me.btnAccrual.ImageTopLeftAdjustment = New System.Drawing.Point(0, 7)
        Me.btnAccrual.Location = New System.Drawing.Point(288, 267)
        Me.btnAccrual.Name = "ButtonAccrual"
        Me.btnAccrual.QuickTip = Nothing
        Me.btnAccrual.Size = New System.Drawing.Size(140, 60)
        Me.btnAccrual.TabIndex = 3
        '
        'ApplicantButton
        '
        Me.ApplicantButton.ButtonText = "APPLICANT"
        Me.ApplicantButton.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.ApplicantButton.Image = CType(resources.GetObject("btnApplicant.Image"), System.Drawing.Image)
        Me.ApplicantButton.ImageTopLeftAdjustment = New System.Drawing.Point(0, 7)
        Me.ApplicantButton.Location = New System.Drawing.Point(288, 141)
        Me.ApplicantButton.Name = "ButtonApplicant"
        Me.ApplicantButton.QuickTip = Nothing
        Me.ApplicantButton.Size = New System.Drawing.Size(140, 60)
        Me.ApplicantButton.TabIndex = 4
        '
        'VertArrowPosition
        '
        Me.VertArrowPosition.Location = New System.Drawing.Point(120, 253)
        Me.VertArrowPosition.Name = "VertArrowPosition"
        Me.VertArrowPosition.Size = New System.Drawing.Size(20, 14)
        Me.VertArrowPosition.TabIndex = 5
        '
        'lineDepartment
        '
        Me.lineDepartment.Location = New System.Drawing.Point(126, 86)
        Me.lineDepartment.Name = "LineDepartment"
        Me.lineDepartment.Size = New System.Drawing.Size(8, 55)
        Me.lineDepartment.TabIndex = 7
        '
        'NavigatorGradientLine
        '
        Me.NavigatorGradientLine.Location = New System.Drawing.Point(32, 351)
        Me.NavigatorGradientLine.Name = "NavigatorHorizontalGradientLine1"
        Me.NavigatorGradientLine.Size = New System.Drawing.Size(553, 1)
        Me.NavigatorGradientLine.TabIndex = 11
        '
        'HorzLinePosition
        '
        Me.HorzLinePosition.Location = New System.Drawing.Point(205, 169)
        Me.HorzLinePosition.Name = "horzLinePosition"
        Me.HorzLinePosition.Size = New System.Drawing.Size(64, 8)
        Me.HorzLinePosition.TabIndex = 12
        '
        'HorzArrowPosition
        '
        Me.HorzArrowPosition.Location = New System.Drawing.Point(269, 163)
        Me.HorzArrowPosition.Name = "horzArrowPosition"
        Me.HorzArrowPosition.Size = New System.Drawing.Size(13, 37)
        Me.HorzArrowPosition.TabIndex = 13
        '
        'EmployeeArrow
        '
        Me.EmployeeArrow.Location = New System.Drawing.Point(267, 287)
        Me.EmployeeArrow.Name = "ArrowEmployee"
        Me.EmployeeArrow.Size = New System.Drawing.Size(13, 24)
        Me.EmployeeArrow.TabIndex = 15
        '
        'EmployeeLine
        '
        Me.EmployeeLine.Location = New System.Drawing.Point(205, 293)
        Me.EmployeeLine.Name = "lineEmployee"
        Me.EmployeeLine.Size = New System.Drawing.Size(64, 8)
        Me.EmployeeLine.TabIndex = 14
        '
        'CaptionLabel
        '
        Me.CaptionLabel.AutoSize = True
        Me.CaptionLabel.Location = New System.Drawing.Point(57, 369)
        Me.CaptionLabel.Name = "Label1"
        Me.CaptionLabel.Size = New System.Drawing.Size(56, 24)
        Me.CaptionLabel.TabIndex = 16
        Me.CaptionLabel.Text = "work flow"
        '
        'ApplicantsButton
        '
        Me.ApplicantsButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ApplicantsButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplicantsButton.Location = New System.Drawing.Point(68, 398)
        Me.ApplicantsButton.Name = "btnApplicants"
        Me.ApplicantsButton.Size = New System.Drawing.Size(103, 23)
        Me.ApplicantsButton.TabIndex = 25
        Me.ApplicantsButton.Text = "Applicants"
        '
        'EmployeesButton
        '
        Me.EmployeesButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.EmployeesButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmployeesButton.Location = New System.Drawing.Point(177, 398)
        Me.EmployeesButton.Name = "btnEmployees"
        Me.EmployeesButton.Size = New System.Drawing.Size(103, 23)
        Me.EmployeesButton.TabIndex = 26
        Me.EmployeesButton.Text = "Employees"
        '
        'DepartmentsButton
        '
        Me.DepartmentsButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.DepartmentsButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DepartmentsButton.Location = New System.Drawing.Point(288, 398)
        Me.DepartmentsButton.Name = "btnDepartments"
        Me.DepartmentsButton.Size = New System.Drawing.Size(103, 23)
        Me.DepartmentsButton.TabIndex = 28
        Me.DepartmentsButton.Text = "Departments"
        '
        'btnPositions
        '
        Me.btnPositions.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPositions.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPositions.Location = New System.Drawing.Point(397, 398)
        Me.btnPositions.Name = "btnPositions"
        Me.btnPositions.Size = New System.Drawing.Size(103, 23)
        Me.btnPositions.TabIndex = 29
        Me.btnPositions.Text = "Positions"
        '
        'MainMenuForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnPositions)
        Me.Controls.Add(Me.DepartmentsButton)
        Me.Controls.Add(Me.EmployeesButton)
        Me.Controls.Add(Me.ApplicantsButton)
        Me.Controls.Add(Me.CaptionLabel)
        Me.Controls.Add(Me.EmployeeArrow)
        Me.Controls.Add(Me.EmployeeLine)
        Me.Controls.Add(Me.HorzArrowPosition)
        Me.Controls.Add(Me.HorzLinePosition)
        Me.Controls.Add(Me.NavigatorGradientLine)
        Me.Controls.Add(Me.VertLinePosition)
        Me.Controls.Add(Me.lineDepartment)
        Me.Controls.Add(Me.VertArrowPosition)
        Me.Controls.Add(Me.ApplicantButton)
        Me.Controls.Add(Me.btnAccrual)
        Me.Controls.Add(Me.EmployeeButton)
        Me.Controls.Add(Me.PositionButton)
        Me.Controls.Add(Me.DepartmentButton)
        Me.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.Name = "HumanResources"
        Me.Size = New System.Drawing.Size(686, 482)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
