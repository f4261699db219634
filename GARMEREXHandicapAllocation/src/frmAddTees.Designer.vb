Partial Class frmAddTees
	Inherits GARMEREX.Infrastructure.Utilities.frmTemplateButtonsOnBottom

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As GARMEREX.Infrastructure.Controls.GARMEREXTextbox
    Friend WithEvents lblGender As System.Windows.Forms.Label
    Friend WithEvents cboGender As GARMEREX.Infrastructure.Controls.GARMEREXComboBox
    Friend WithEvents hlp As System.Windows.Forms.HelpProvider
    Friend WithEvents sdData As GARMEREX.CALSAVIA.Controls.ScorecardData
    Friend WithEvents cmdClear As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblName = New System.Windows.Forms.Label
        Me.txtName = New GARMEREX.Infrastructure.Controls.GARMEREXTextbox
        Me.lblGender = New System.Windows.Forms.Label
        Me.cboGender = New GARMEREX.Infrastructure.Controls.GARMEREXComboBox
        Me.sdData = New GARMEREX.CALSAVIA.Controls.ScorecardData
        Me.hlp = New System.Windows.Forms.HelpProvider
        Me.cmdClear = New System.Windows.Forms.Button
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.cmdClear)
        Me.pnlButtons.DockPadding.Top = 4
        Me.pnlButtons.Location = New System.Drawing.Point(0, 112)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(666, 36)
        Me.pnlButtons.Controls.SetChildIndex(Me.cmdOK, 0)
        Me.pnlButtons.Controls.SetChildIndex(Me.cmdCancel, 0)
        Me.pnlButtons.Controls.SetChildIndex(Me.cmdClear, 0)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(321, 4)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.TabIndex = 1
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(394, 4)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.TabIndex = 2
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(4, 4)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(40, 20)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name:"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtName
        '
        Me.txtName.AllowSelectAll = True
        Me.txtName.Location = New System.Drawing.Point(44, 4)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(276, 20)
        Me.txtName.TabIndex = 1
        Me.txtName.Text = ""
        '
        'lblGender
        '
        Me.lblGender.Location = New System.Drawing.Point(328, 4)
        Me.lblGender.Name = "lblGender"
        Me.lblGender.Size = New System.Drawing.Size(48, 20)
        Me.lblGender.TabIndex = 2
        Me.lblGender.Text = "Gender:"
        Me.lblGender.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboGender
        '
        Me.cboGender.AutoComplete = False
        Me.cboGender.DisplayMember = "Text"
        Me.cboGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGender.DropdownWidthAuto = True
        Me.cboGender.Location = New System.Drawing.Point(376, 4)
        Me.cboGender.Name = "cboGender"
        Me.cboGender.Size = New System.Drawing.Size(124, 21)
        Me.cboGender.TabIndex = 3
        Me.cboGender.Value = Nothing
        Me.cboGender.ValueMember = "Key"
        '
        'sdData
        '
        Me.sdData.BackColorHCP = System.Drawing.SystemColors.Window
        Me.sdData.BackColorHCPLabel = System.Drawing.Color.Transparent
        Me.sdData.BackColorHole = System.Drawing.SystemColors.Control
        Me.sdData.BackColorHoleLabel = System.Drawing.Color.Transparent
        Me.sdData.BackColorHoleTotals = System.Drawing.SystemColors.Control
        Me.sdData.BackColorPar = System.Drawing.SystemColors.Window
        Me.sdData.BackColorParLabel = System.Drawing.Color.Transparent
        Me.sdData.BackColorParTotals = System.Drawing.SystemColors.Control
        Me.sdData.BackColorYards = System.Drawing.SystemColors.Window
        Me.sdData.BackColorYardsLabel = System.Drawing.Color.Transparent
        Me.sdData.BackColorYardsTotals = System.Drawing.SystemColors.Control
        Me.sdData.EnterAutoAdvance = True
        Me.sdData.ForeColorHCP = System.Drawing.SystemColors.WindowText
        Me.sdData.ForeColorHCPLabel = System.Drawing.SystemColors.ControlText
        Me.sdData.ForeColorHole = System.Drawing.SystemColors.ControlText
        Me.sdData.ForeColorHoleLabel = System.Drawing.SystemColors.ControlText
        Me.sdData.ForeColorHoleTotals = System.Drawing.SystemColors.ControlText
        Me.sdData.ForeColorPar = System.Drawing.SystemColors.WindowText
        Me.sdData.ForeColorParLabel = System.Drawing.SystemColors.ControlText
        Me.sdData.ForeColorParTotals = System.Drawing.SystemColors.ControlText
        Me.sdData.ForeColorYards = System.Drawing.SystemColors.WindowText
        Me.sdData.ForeColorYardsLabel = System.Drawing.SystemColors.ControlText
        Me.sdData.ForeColorYardsTotals = System.Drawing.SystemColors.ControlText
        Me.sdData.Gender = GARMEREX.CALSAVIA.Controls.ScorecardData.ScorecardGender.Male
        Me.sdData.Holes = GARMEREX.CALSAVIA.Controls.ScorecardData.ScorecardHoles.Holes18
        Me.sdData.Location = New System.Drawing.Point(4, 28)
        Me.sdData.Name = "sdData"
        Me.sdData.Size = New System.Drawing.Size(660, 80)
        Me.sdData.TabIndex = 4
        '
        'cmdClear
        '
        Me.cmdClear.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdClear.Location = New System.Drawing.Point(213, 4)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(100, 25)
        Me.cmdClear.TabIndex = 0
        Me.cmdClear.Text = "Clear Scorecard"
        '
        'frmAddTees
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(666, 148)
        Me.ControlBox = False
        Me.Controls.Add(Me.sdData)
        Me.Controls.Add(Me.cboGender)
        Me.Controls.Add(Me.lblGender)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddTees"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Enter Tee Information"
        Me.Controls.SetChildIndex(Me.lblName, 0)
        Me.Controls.SetChildIndex(Me.txtName, 0)
        Me.Controls.SetChildIndex(Me.pnlButtons, 0)
        Me.Controls.SetChildIndex(Me.lblGender, 0)
        Me.Controls.SetChildIndex(Me.cboGender, 0)
        Me.Controls.SetChildIndex(Me.sdData, 0)
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
