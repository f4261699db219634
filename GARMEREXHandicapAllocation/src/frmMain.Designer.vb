Partial Class frmMain
    Inherits GARMEREX.Infrastructure.Utilities.frmTemplateButtonsOnBottom

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents grpEnter As System.Windows.Forms.GroupBox
    Friend WithEvents cmdScores As System.Windows.Forms.Button
    Friend WithEvents cmdTee As System.Windows.Forms.Button
    Friend WithEvents grpCalc As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCalcRegression As System.Windows.Forms.Button
    Friend WithEvents cmdCalcELDETIA As System.Windows.Forms.Button
    Friend WithEvents grpDisplay As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDisplay As System.Windows.Forms.Button
    Friend WithEvents hlp As System.Windows.Forms.HelpProvider
    Friend WithEvents grpFile As System.Windows.Forms.GroupBox
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents cmdFile As System.Windows.Forms.Button
    Friend WithEvents grpMisc As System.Windows.Forms.GroupBox
    Friend WithEvents cmdGHP As System.Windows.Forms.Button
    Friend WithEvents lblTees As System.Windows.Forms.Label
    Friend WithEvents lblTeesLabel As System.Windows.Forms.Label
    Friend WithEvents cmdTPP As System.Windows.Forms.Button
    Friend WithEvents lblScores As System.Windows.Forms.Label
    Friend WithEvents lblScoresLabel As System.Windows.Forms.Label
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents dlgFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdHA2002 As System.Windows.Forms.Button
    Friend WithEvents lblOr As System.Windows.Forms.Label
    Friend WithEvents cboHoles As GARMEREX.Infrastructure.Controls.GARMEREXComboBox
    Friend WithEvents lblHoles As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.grpEnter = New System.Windows.Forms.GroupBox
        Me.cmdHA2002 = New System.Windows.Forms.Button
        Me.lblOr = New System.Windows.Forms.Label
        Me.cmdGHP = New System.Windows.Forms.Button
        Me.lblTees = New System.Windows.Forms.Label
        Me.lblTeesLabel = New System.Windows.Forms.Label
        Me.cmdTPP = New System.Windows.Forms.Button
        Me.lblScores = New System.Windows.Forms.Label
        Me.lblScoresLabel = New System.Windows.Forms.Label
        Me.cmdScores = New System.Windows.Forms.Button
        Me.cmdTee = New System.Windows.Forms.Button
        Me.grpCalc = New System.Windows.Forms.GroupBox
        Me.cmdCalcRegression = New System.Windows.Forms.Button
        Me.cmdCalcELDETIA = New System.Windows.Forms.Button
        Me.grpDisplay = New System.Windows.Forms.GroupBox
        Me.cmdDisplay = New System.Windows.Forms.Button
        Me.hlp = New System.Windows.Forms.HelpProvider
        Me.grpFile = New System.Windows.Forms.GroupBox
        Me.cmdFile = New System.Windows.Forms.Button
        Me.txtFile = New System.Windows.Forms.TextBox
        Me.grpMisc = New System.Windows.Forms.GroupBox
        Me.cmdClear = New System.Windows.Forms.Button
        Me.dlgFile = New System.Windows.Forms.OpenFileDialog
        Me.cboHoles = New GARMEREX.Infrastructure.Controls.GARMEREXComboBox
        Me.lblHoles = New System.Windows.Forms.Label
        Me.pnlButtons.SuspendLayout()
        Me.grpEnter.SuspendLayout()
        Me.grpCalc.SuspendLayout()
        Me.grpDisplay.SuspendLayout()
        Me.grpFile.SuspendLayout()
        Me.grpMisc.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlButtons
        '
        Me.pnlButtons.DockPadding.Top = 4
        Me.pnlButtons.Location = New System.Drawing.Point(0, 284)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(466, 36)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(240, 4)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "Exit"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(167, 4)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Text = ""
        Me.cmdCancel.Visible = False
        '
        'grpEnter
        '
        Me.grpEnter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpEnter.Controls.Add(Me.lblHoles)
        Me.grpEnter.Controls.Add(Me.cboHoles)
        Me.grpEnter.Controls.Add(Me.cmdHA2002)
        Me.grpEnter.Controls.Add(Me.lblOr)
        Me.grpEnter.Controls.Add(Me.cmdGHP)
        Me.grpEnter.Controls.Add(Me.lblTees)
        Me.grpEnter.Controls.Add(Me.lblTeesLabel)
        Me.grpEnter.Controls.Add(Me.cmdTPP)
        Me.grpEnter.Controls.Add(Me.lblScores)
        Me.grpEnter.Controls.Add(Me.lblScoresLabel)
        Me.grpEnter.Controls.Add(Me.cmdScores)
        Me.grpEnter.Controls.Add(Me.cmdTee)
        Me.grpEnter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpEnter.Location = New System.Drawing.Point(4, 52)
        Me.grpEnter.Name = "grpEnter"
        Me.grpEnter.Size = New System.Drawing.Size(228, 232)
        Me.grpEnter.TabIndex = 1
        Me.grpEnter.TabStop = False
        Me.grpEnter.Text = "Enter Information"
        '
        'cmdHA2002
        '
        Me.cmdHA2002.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHA2002.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdHA2002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHA2002.Location = New System.Drawing.Point(4, 180)
        Me.cmdHA2002.Name = "cmdHA2002"
        Me.cmdHA2002.Size = New System.Drawing.Size(220, 24)
        Me.cmdHA2002.TabIndex = 7
        Me.cmdHA2002.Text = "From Handicap Allocation 2002.2A"
        '
        'lblOr
        '
        Me.lblOr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOr.Location = New System.Drawing.Point(4, 100)
        Me.lblOr.Name = "lblOr"
        Me.lblOr.Size = New System.Drawing.Size(220, 20)
        Me.lblOr.TabIndex = 4
        Me.lblOr.Text = "OR"
        Me.lblOr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdGHP
        '
        Me.cmdGHP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGHP.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdGHP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGHP.Location = New System.Drawing.Point(4, 124)
        Me.cmdGHP.Name = "cmdGHP"
        Me.cmdGHP.Size = New System.Drawing.Size(220, 24)
        Me.cmdGHP.TabIndex = 5
        Me.cmdGHP.Text = "From GARMEREX Handicap Program"
        '
        'lblTees
        '
        Me.lblTees.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTees.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTees.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTees.Location = New System.Drawing.Point(196, 208)
        Me.lblTees.Name = "lblTees"
        Me.lblTees.Size = New System.Drawing.Size(28, 20)
        Me.lblTees.TabIndex = 9
        '
        'lblTeesLabel
        '
        Me.lblTeesLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTeesLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTeesLabel.Location = New System.Drawing.Point(120, 208)
        Me.lblTeesLabel.Name = "lblTeesLabel"
        Me.lblTeesLabel.Size = New System.Drawing.Size(76, 20)
        Me.lblTeesLabel.TabIndex = 11
        Me.lblTeesLabel.Text = "Tees Entered:"
        Me.lblTeesLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdTPP
        '
        Me.cmdTPP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTPP.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdTPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTPP.Location = New System.Drawing.Point(4, 152)
        Me.cmdTPP.Name = "cmdTPP"
        Me.cmdTPP.Size = New System.Drawing.Size(220, 24)
        Me.cmdTPP.TabIndex = 6
        Me.cmdTPP.Text = "From Tournament Pairing Program"
        '
        'lblScores
        '
        Me.lblScores.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblScores.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblScores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScores.Location = New System.Drawing.Point(76, 208)
        Me.lblScores.Name = "lblScores"
        Me.lblScores.Size = New System.Drawing.Size(40, 20)
        Me.lblScores.TabIndex = 9
        '
        'lblScoresLabel
        '
        Me.lblScoresLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblScoresLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScoresLabel.Location = New System.Drawing.Point(4, 208)
        Me.lblScoresLabel.Name = "lblScoresLabel"
        Me.lblScoresLabel.Size = New System.Drawing.Size(72, 20)
        Me.lblScoresLabel.TabIndex = 8
        Me.lblScoresLabel.Text = "Score Count:"
        Me.lblScoresLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdScores
        '
        Me.cmdScores.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdScores.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdScores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdScores.Location = New System.Drawing.Point(4, 72)
        Me.cmdScores.Name = "cmdScores"
        Me.cmdScores.Size = New System.Drawing.Size(220, 24)
        Me.cmdScores.TabIndex = 3
        Me.cmdScores.Text = "Enter Scores"
        '
        'cmdTee
        '
        Me.cmdTee.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTee.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdTee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTee.Location = New System.Drawing.Point(4, 44)
        Me.cmdTee.Name = "cmdTee"
        Me.cmdTee.Size = New System.Drawing.Size(220, 24)
        Me.cmdTee.TabIndex = 2
        Me.cmdTee.Text = "Enter Tee Information"
        '
        'grpCalc
        '
        Me.grpCalc.Controls.Add(Me.cmdCalcRegression)
        Me.grpCalc.Controls.Add(Me.cmdCalcELDETIA)
        Me.grpCalc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCalc.Location = New System.Drawing.Point(236, 52)
        Me.grpCalc.Name = "grpCalc"
        Me.grpCalc.Size = New System.Drawing.Size(228, 88)
        Me.grpCalc.TabIndex = 3
        Me.grpCalc.TabStop = False
        Me.grpCalc.Text = "Calculate Allocations"
        '
        'cmdCalcRegression
        '
        Me.cmdCalcRegression.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCalcRegression.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCalcRegression.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalcRegression.Location = New System.Drawing.Point(4, 48)
        Me.cmdCalcRegression.Name = "cmdCalcRegression"
        Me.cmdCalcRegression.Size = New System.Drawing.Size(220, 24)
        Me.cmdCalcRegression.TabIndex = 1
        Me.cmdCalcRegression.Text = "Regression Method"
        '
        'cmdCalcELDETIA
        '
        Me.cmdCalcELDETIA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCalcELDETIA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCalcELDETIA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalcELDETIA.Location = New System.Drawing.Point(4, 20)
        Me.cmdCalcELDETIA.Name = "cmdCalcELDETIA"
        Me.cmdCalcELDETIA.Size = New System.Drawing.Size(220, 24)
        Me.cmdCalcELDETIA.TabIndex = 0
        Me.cmdCalcELDETIA.Text = "ELDETIA Handicap Manual Method"
        '
        'grpDisplay
        '
        Me.grpDisplay.Controls.Add(Me.cmdDisplay)
        Me.grpDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDisplay.Location = New System.Drawing.Point(236, 144)
        Me.grpDisplay.Name = "grpDisplay"
        Me.grpDisplay.Size = New System.Drawing.Size(228, 52)
        Me.grpDisplay.TabIndex = 4
        Me.grpDisplay.TabStop = False
        Me.grpDisplay.Text = "Display Results"
        '
        'cmdDisplay
        '
        Me.cmdDisplay.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDisplay.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDisplay.Location = New System.Drawing.Point(4, 20)
        Me.cmdDisplay.Name = "cmdDisplay"
        Me.cmdDisplay.Size = New System.Drawing.Size(220, 24)
        Me.cmdDisplay.TabIndex = 0
        Me.cmdDisplay.Text = "Display Results"
        '
        'grpFile
        '
        Me.grpFile.Controls.Add(Me.cmdFile)
        Me.grpFile.Controls.Add(Me.txtFile)
        Me.grpFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFile.Location = New System.Drawing.Point(4, 4)
        Me.grpFile.Name = "grpFile"
        Me.grpFile.Size = New System.Drawing.Size(460, 44)
        Me.grpFile.TabIndex = 0
        Me.grpFile.TabStop = False
        Me.grpFile.Text = "Data File"
        '
        'cmdFile
        '
        Me.cmdFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFile.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFile.Location = New System.Drawing.Point(428, 20)
        Me.cmdFile.Name = "cmdFile"
        Me.cmdFile.Size = New System.Drawing.Size(24, 22)
        Me.cmdFile.TabIndex = 1
        Me.cmdFile.Text = "..."
        '
        'txtFile
        '
        Me.txtFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFile.Location = New System.Drawing.Point(4, 20)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        Me.txtFile.Size = New System.Drawing.Size(424, 20)
        Me.txtFile.TabIndex = 0
        Me.txtFile.Text = ""
        '
        'grpMisc
        '
        Me.grpMisc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpMisc.Controls.Add(Me.cmdClear)
        Me.grpMisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpMisc.Location = New System.Drawing.Point(236, 200)
        Me.grpMisc.Name = "grpMisc"
        Me.grpMisc.Size = New System.Drawing.Size(228, 84)
        Me.grpMisc.TabIndex = 1002
        Me.grpMisc.TabStop = False
        Me.grpMisc.Text = "Clear All Data"
        '
        'cmdClear
        '
        Me.cmdClear.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClear.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.Location = New System.Drawing.Point(4, 20)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(220, 24)
        Me.cmdClear.TabIndex = 0
        Me.cmdClear.Text = "Clear All Data"
        '
        'cboHoles
        '
        Me.cboHoles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboHoles.AutoComplete = False
        Me.cboHoles.DisplayMember = "Text"
        Me.cboHoles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHoles.DropdownWidthAuto = True
        Me.cboHoles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHoles.Location = New System.Drawing.Point(48, 20)
        Me.cboHoles.Name = "cboHoles"
        Me.cboHoles.Size = New System.Drawing.Size(176, 21)
        Me.cboHoles.TabIndex = 1
        Me.cboHoles.Value = Nothing
        Me.cboHoles.ValueMember = "Key"
        '
        'lblHoles
        '
        Me.lblHoles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHoles.Location = New System.Drawing.Point(8, 20)
        Me.lblHoles.Name = "lblHoles"
        Me.lblHoles.Size = New System.Drawing.Size(40, 20)
        Me.lblHoles.TabIndex = 0
        Me.lblHoles.Text = "Holes:"
        Me.lblHoles.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(466, 320)
        Me.Controls.Add(Me.grpMisc)
        Me.Controls.Add(Me.grpFile)
        Me.Controls.Add(Me.grpDisplay)
        Me.Controls.Add(Me.grpCalc)
        Me.Controls.Add(Me.grpEnter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GARMEREX Handicap Allocation Utility"
        Me.Controls.SetChildIndex(Me.grpEnter, 0)
        Me.Controls.SetChildIndex(Me.pnlButtons, 0)
        Me.Controls.SetChildIndex(Me.grpCalc, 0)
        Me.Controls.SetChildIndex(Me.grpDisplay, 0)
        Me.Controls.SetChildIndex(Me.grpFile, 0)
        Me.Controls.SetChildIndex(Me.grpMisc, 0)
        Me.pnlButtons.ResumeLayout(False)
        Me.grpEnter.ResumeLayout(False)
        Me.grpCalc.ResumeLayout(False)
        Me.grpDisplay.ResumeLayout(False)
        Me.grpFile.ResumeLayout(False)
        Me.grpMisc.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
