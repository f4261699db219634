<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmELDETIAMethod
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

    Friend WithEvents grpLow As System.Windows.Forms.GroupBox
    Friend WithEvents lblMethodLow As System.Windows.Forms.Label
    Friend WithEvents cboMethodLow As GARMEREX.Infrastructure.Controls.GARMEREXComboBox
    Friend WithEvents cmdSetupLow As System.Windows.Forms.Button
    Friend WithEvents lblCountLowLabel As System.Windows.Forms.Label
    Friend WithEvents lblCountLow As System.Windows.Forms.Label
    Friend WithEvents lblCHLow As System.Windows.Forms.Label
    Friend WithEvents lblCHLowLabel As System.Windows.Forms.Label
    Friend WithEvents grpHigh As System.Windows.Forms.GroupBox
    Friend WithEvents lblCHHigh As System.Windows.Forms.Label
    Friend WithEvents lblCHHighLabel As System.Windows.Forms.Label
    Friend WithEvents lblCountHigh As System.Windows.Forms.Label
    Friend WithEvents lblCountHighLabel As System.Windows.Forms.Label
    Friend WithEvents cmdSetupHigh As System.Windows.Forms.Button
    Friend WithEvents cboMethodHigh As GARMEREX.Infrastructure.Controls.GARMEREXComboBox
    Friend WithEvents lblMethodHigh As System.Windows.Forms.Label
    Friend WithEvents hlp As System.Windows.Forms.HelpProvider
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpLow = New System.Windows.Forms.GroupBox()
        Me.lblCHLow = New System.Windows.Forms.Label()
        Me.lblCHLowLabel = New System.Windows.Forms.Label()
        Me.lblCountLow = New System.Windows.Forms.Label()
        Me.lblCountLowLabel = New System.Windows.Forms.Label()
        Me.cmdSetupLow = New System.Windows.Forms.Button()
        Me.cboMethodLow = New GARMEREX.Infrastructure.Controls.GARMEREXComboBox()
        Me.lblMethodLow = New System.Windows.Forms.Label()
        Me.grpHigh = New System.Windows.Forms.GroupBox()
        Me.lblCHHigh = New System.Windows.Forms.Label()
        Me.lblCHHighLabel = New System.Windows.Forms.Label()
        Me.lblCountHigh = New System.Windows.Forms.Label()
        Me.lblCountHighLabel = New System.Windows.Forms.Label()
        Me.cmdSetupHigh = New System.Windows.Forms.Button()
        Me.cboMethodHigh = New GARMEREX.Infrastructure.Controls.GARMEREXComboBox()
        Me.lblMethodHigh = New System.Windows.Forms.Label()
        Me.hlp = New System.Windows.Forms.HelpProvider()
        Me.grpLow.SuspendLayout()
        Me.grpHigh.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlButtons
        '
        Me.pnlButtons.DockPadding.Top = 4
        Me.pnlButtons.Location = New System.Drawing.Point(0, 160)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(394, 36)
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(204, 4)
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(131, 4)
        Me.cmdOK.Name = "cmdOK"
        '
        'grpLow
        '
        Me.grpLow.Controls.Add(Me.lblCHLow)
        Me.grpLow.Controls.Add(Me.lblCHLowLabel)
        Me.grpLow.Controls.Add(Me.lblCountLow)
        Me.grpLow.Controls.Add(Me.lblCountLowLabel)
        Me.grpLow.Controls.Add(Me.cmdSetupLow)
        Me.grpLow.Controls.Add(Me.cboMethodLow)
        Me.grpLow.Controls.Add(Me.lblMethodLow)
        Me.grpLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLow.Location = New System.Drawing.Point(4, 4)
        Me.grpLow.Name = "grpLow"
        Me.grpLow.Size = New System.Drawing.Size(384, 72)
        Me.grpLow.TabIndex = 1002
        Me.grpLow.TabStop = False
        Me.grpLow.Text = "Group A (Low Handicap Golfers)"
        '
        'lblCHLow
        '
        Me.lblCHLow.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCHLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCHLow.Location = New System.Drawing.Point(252, 48)
        Me.lblCHLow.Name = "lblCHLow"
        Me.lblCHLow.Size = New System.Drawing.Size(48, 20)
        Me.lblCHLow.TabIndex = 6
        '
        'lblCHLowLabel
        '
        Me.lblCHLowLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCHLowLabel.Location = New System.Drawing.Point(156, 48)
        Me.lblCHLowLabel.Name = "lblCHLowLabel"
        Me.lblCHLowLabel.Size = New System.Drawing.Size(96, 20)
        Me.lblCHLowLabel.TabIndex = 5
        Me.lblCHLowLabel.Text = "C.H. Average:"
        Me.lblCHLowLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCountLow
        '
        Me.lblCountLow.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCountLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountLow.Location = New System.Drawing.Point(104, 48)
        Me.lblCountLow.Name = "lblCountLow"
        Me.lblCountLow.Size = New System.Drawing.Size(48, 20)
        Me.lblCountLow.TabIndex = 4
        '
        'lblCountLowLabel
        '
        Me.lblCountLowLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountLowLabel.Location = New System.Drawing.Point(8, 48)
        Me.lblCountLowLabel.Name = "lblCountLowLabel"
        Me.lblCountLowLabel.Size = New System.Drawing.Size(96, 20)
        Me.lblCountLowLabel.TabIndex = 3
        Me.lblCountLowLabel.Text = "Scores Selected:"
        Me.lblCountLowLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdSetupLow
        '
        Me.cmdSetupLow.Enabled = False
        Me.cmdSetupLow.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdSetupLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSetupLow.Location = New System.Drawing.Point(312, 20)
        Me.cmdSetupLow.Name = "cmdSetupLow"
        Me.cmdSetupLow.Size = New System.Drawing.Size(64, 22)
        Me.cmdSetupLow.TabIndex = 2
        Me.cmdSetupLow.Text = "Setup..."
        '
        'cboMethodLow
        '
        Me.cboMethodLow.AutoComplete = False
        Me.cboMethodLow.DisplayMember = "Text"
        Me.cboMethodLow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMethodLow.DropdownWidthAuto = True
        Me.cboMethodLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMethodLow.Location = New System.Drawing.Point(104, 20)
        Me.cboMethodLow.Name = "cboMethodLow"
        Me.cboMethodLow.Size = New System.Drawing.Size(196, 21)
        Me.cboMethodLow.TabIndex = 1
        Me.cboMethodLow.Value = Nothing
        Me.cboMethodLow.ValueMember = "Key"
        '
        'lblMethodLow
        '
        Me.lblMethodLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMethodLow.Location = New System.Drawing.Point(8, 20)
        Me.lblMethodLow.Name = "lblMethodLow"
        Me.lblMethodLow.Size = New System.Drawing.Size(96, 20)
        Me.lblMethodLow.TabIndex = 0
        Me.lblMethodLow.Text = "Selection Method:"
        Me.lblMethodLow.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grpHigh
        '
        Me.grpHigh.Controls.Add(Me.lblCHHigh)
        Me.grpHigh.Controls.Add(Me.lblCHHighLabel)
        Me.grpHigh.Controls.Add(Me.lblCountHigh)
        Me.grpHigh.Controls.Add(Me.lblCountHighLabel)
        Me.grpHigh.Controls.Add(Me.cmdSetupHigh)
        Me.grpHigh.Controls.Add(Me.cboMethodHigh)
        Me.grpHigh.Controls.Add(Me.lblMethodHigh)
        Me.grpHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpHigh.Location = New System.Drawing.Point(4, 84)
        Me.grpHigh.Name = "grpHigh"
        Me.grpHigh.Size = New System.Drawing.Size(384, 72)
        Me.grpHigh.TabIndex = 1003
        Me.grpHigh.TabStop = False
        Me.grpHigh.Text = "Group B (Mid-High Handicap Golfers)"
        '
        'lblCHHigh
        '
        Me.lblCHHigh.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCHHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCHHigh.Location = New System.Drawing.Point(252, 48)
        Me.lblCHHigh.Name = "lblCHHigh"
        Me.lblCHHigh.Size = New System.Drawing.Size(48, 20)
        Me.lblCHHigh.TabIndex = 6
        '
        'lblCHHighLabel
        '
        Me.lblCHHighLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCHHighLabel.Location = New System.Drawing.Point(156, 48)
        Me.lblCHHighLabel.Name = "lblCHHighLabel"
        Me.lblCHHighLabel.Size = New System.Drawing.Size(96, 20)
        Me.lblCHHighLabel.TabIndex = 5
        Me.lblCHHighLabel.Text = "C.H. Average:"
        Me.lblCHHighLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCountHigh
        '
        Me.lblCountHigh.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCountHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountHigh.Location = New System.Drawing.Point(104, 48)
        Me.lblCountHigh.Name = "lblCountHigh"
        Me.lblCountHigh.Size = New System.Drawing.Size(48, 20)
        Me.lblCountHigh.TabIndex = 4
        '
        'lblCountHighLabel
        '
        Me.lblCountHighLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountHighLabel.Location = New System.Drawing.Point(8, 48)
        Me.lblCountHighLabel.Name = "lblCountHighLabel"
        Me.lblCountHighLabel.Size = New System.Drawing.Size(96, 20)
        Me.lblCountHighLabel.TabIndex = 3
        Me.lblCountHighLabel.Text = "Scores Selected:"
        Me.lblCountHighLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdSetupHigh
        '
        Me.cmdSetupHigh.Enabled = False
        Me.cmdSetupHigh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdSetupHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSetupHigh.Location = New System.Drawing.Point(312, 20)
        Me.cmdSetupHigh.Name = "cmdSetupHigh"
        Me.cmdSetupHigh.Size = New System.Drawing.Size(64, 22)
        Me.cmdSetupHigh.TabIndex = 2
        Me.cmdSetupHigh.Text = "Setup..."
        '
        'cboMethodHigh
        '
        Me.cboMethodHigh.AutoComplete = False
        Me.cboMethodHigh.DisplayMember = "Text"
        Me.cboMethodHigh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMethodHigh.DropdownWidthAuto = True
        Me.cboMethodHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMethodHigh.Location = New System.Drawing.Point(104, 20)
        Me.cboMethodHigh.Name = "cboMethodHigh"
        Me.cboMethodHigh.Size = New System.Drawing.Size(196, 21)
        Me.cboMethodHigh.TabIndex = 1
        Me.cboMethodHigh.Value = Nothing
        Me.cboMethodHigh.ValueMember = "Key"
        '
        'lblMethodHigh
        '
        Me.lblMethodHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMethodHigh.Location = New System.Drawing.Point(8, 20)
        Me.lblMethodHigh.Name = "lblMethodHigh"
        Me.lblMethodHigh.Size = New System.Drawing.Size(96, 20)
        Me.lblMethodHigh.TabIndex = 0
        Me.lblMethodHigh.Text = "Selection Method:"
        Me.lblMethodHigh.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmELDETIAMethod
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(394, 196)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpHigh)
        Me.Controls.Add(Me.grpLow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmELDETIAMethod"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Build Groups for ELDETIA Handicap Manual Method"
        Me.Controls.SetChildIndex(Me.grpLow, 0)
        Me.Controls.SetChildIndex(Me.pnlButtons, 0)
        Me.Controls.SetChildIndex(Me.grpHigh, 0)
        Me.grpLow.ResumeLayout(False)
        Me.grpHigh.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
