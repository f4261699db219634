Partial Public Class frmImport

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents grpSelectTees As System.Windows.Forms.GroupBox
    Friend WithEvents lblTee As System.Windows.Forms.Label
    Friend WithEvents cboGender As GARMEREX.Infrastructure.Controls.GARMEREXComboBox
    Friend WithEvents lblGender As System.Windows.Forms.Label
    Friend WithEvents cboCourse As GARMEREX.Infrastructure.Controls.GARMEREXComboBox
    Friend WithEvents lblCourse As System.Windows.Forms.Label
    Friend WithEvents grpScore As System.Windows.Forms.GroupBox
    Friend WithEvents grdTee As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents rbDateRange As System.Windows.Forms.RadioButton
    Friend WithEvents rbCount As System.Windows.Forms.RadioButton
    Friend WithEvents dtBegin As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents txtCount As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
    Friend WithEvents lblScoreCountLabel As System.Windows.Forms.Label
    Friend WithEvents lblScoreCount As System.Windows.Forms.Label
    Friend WithEvents hlp As System.Windows.Forms.HelpProvider
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.grpSelectTees = New System.Windows.Forms.GroupBox
        Me.grdTee = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lblTee = New System.Windows.Forms.Label
        Me.cboGender = New GARMEREX.Infrastructure.Controls.GARMEREXComboBox
        Me.lblGender = New System.Windows.Forms.Label
        Me.cboCourse = New GARMEREX.Infrastructure.Controls.GARMEREXComboBox
        Me.lblCourse = New System.Windows.Forms.Label
        Me.grpScore = New System.Windows.Forms.GroupBox
        Me.lblScoreCount = New System.Windows.Forms.Label
        Me.lblScoreCountLabel = New System.Windows.Forms.Label
        Me.txtCount = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.lblTo = New System.Windows.Forms.Label
        Me.dtEnd = New System.Windows.Forms.DateTimePicker
        Me.dtBegin = New System.Windows.Forms.DateTimePicker
        Me.rbCount = New System.Windows.Forms.RadioButton
        Me.rbDateRange = New System.Windows.Forms.RadioButton
        Me.hlp = New System.Windows.Forms.HelpProvider
        Me.pnlButtons.SuspendLayout()
        Me.grpSelectTees.SuspendLayout()
        CType(Me.grdTee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpScore.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlButtons
        '
        Me.pnlButtons.DockPadding.Top = 4
        Me.pnlButtons.Location = New System.Drawing.Point(0, 310)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(424, 36)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(146, 4)
        Me.cmdOK.Name = "cmdOK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(219, 4)
        Me.cmdCancel.Name = "cmdCancel"
        '
        'grpSelectTees
        '
        Me.grpSelectTees.Controls.Add(Me.grdTee)
        Me.grpSelectTees.Controls.Add(Me.lblTee)
        Me.grpSelectTees.Controls.Add(Me.cboGender)
        Me.grpSelectTees.Controls.Add(Me.lblGender)
        Me.grpSelectTees.Controls.Add(Me.cboCourse)
        Me.grpSelectTees.Controls.Add(Me.lblCourse)
        Me.grpSelectTees.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSelectTees.Location = New System.Drawing.Point(4, 4)
        Me.grpSelectTees.Name = "grpSelectTees"
        Me.grpSelectTees.Size = New System.Drawing.Size(416, 208)
        Me.grpSelectTees.TabIndex = 1002
        Me.grpSelectTees.TabStop = False
        Me.grpSelectTees.Text = "Select Tees"
        '
        'grdTee
        '
        Me.grdTee.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.grdTee.BackColor = System.Drawing.SystemColors.Window
        Me.grdTee.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.grdTee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdTee.ForeColor = System.Drawing.SystemColors.WindowText
        Me.grdTee.Location = New System.Drawing.Point(84, 64)
        Me.grdTee.Name = "grdTee"
        Me.grdTee.Size = New System.Drawing.Size(328, 140)
        Me.grdTee.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 8.25pt;}" & vbTab & "Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & "Frozen{BackColor:Beige;}" & vbTab & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & vbTab & "GrandTotal{BackColor:Black;ForeColor:White;}" & vbTab & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab)
        Me.grdTee.TabIndex = 1013
        '
        'lblTee
        '
        Me.lblTee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTee.Location = New System.Drawing.Point(4, 64)
        Me.lblTee.Name = "lblTee"
        Me.lblTee.Size = New System.Drawing.Size(80, 20)
        Me.lblTee.TabIndex = 1012
        Me.lblTee.Text = "Tees:"
        Me.lblTee.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboGender
        '
        Me.cboGender.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboGender.AutoComplete = False
        Me.cboGender.DisplayMember = "Text"
        Me.cboGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGender.DropdownWidthAuto = True
        Me.cboGender.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGender.Location = New System.Drawing.Point(84, 16)
        Me.cboGender.Name = "cboGender"
        Me.cboGender.Size = New System.Drawing.Size(328, 21)
        Me.cboGender.TabIndex = 1011
        Me.cboGender.Value = Nothing
        Me.cboGender.ValueMember = "Key"
        '
        'lblGender
        '
        Me.lblGender.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGender.Location = New System.Drawing.Point(4, 16)
        Me.lblGender.Name = "lblGender"
        Me.lblGender.Size = New System.Drawing.Size(80, 20)
        Me.lblGender.TabIndex = 1010
        Me.lblGender.Text = "Gender:"
        Me.lblGender.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboCourse
        '
        Me.cboCourse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCourse.AutoComplete = False
        Me.cboCourse.DisplayMember = "Text"
        Me.cboCourse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCourse.DropdownWidthAuto = True
        Me.cboCourse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCourse.Location = New System.Drawing.Point(84, 40)
        Me.cboCourse.Name = "cboCourse"
        Me.cboCourse.Size = New System.Drawing.Size(328, 21)
        Me.cboCourse.TabIndex = 1009
        Me.cboCourse.Value = Nothing
        Me.cboCourse.ValueMember = "Key"
        '
        'lblCourse
        '
        Me.lblCourse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCourse.Location = New System.Drawing.Point(4, 40)
        Me.lblCourse.Name = "lblCourse"
        Me.lblCourse.Size = New System.Drawing.Size(80, 20)
        Me.lblCourse.TabIndex = 1008
        Me.lblCourse.Text = "Course:"
        Me.lblCourse.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grpScore
        '
        Me.grpScore.Controls.Add(Me.lblScoreCount)
        Me.grpScore.Controls.Add(Me.lblScoreCountLabel)
        Me.grpScore.Controls.Add(Me.txtCount)
        Me.grpScore.Controls.Add(Me.lblTo)
        Me.grpScore.Controls.Add(Me.dtEnd)
        Me.grpScore.Controls.Add(Me.dtBegin)
        Me.grpScore.Controls.Add(Me.rbCount)
        Me.grpScore.Controls.Add(Me.rbDateRange)
        Me.grpScore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpScore.Location = New System.Drawing.Point(4, 216)
        Me.grpScore.Name = "grpScore"
        Me.grpScore.Size = New System.Drawing.Size(416, 92)
        Me.grpScore.TabIndex = 1003
        Me.grpScore.TabStop = False
        Me.grpScore.Text = "Score Selection"
        '
        'lblScoreCount
        '
        Me.lblScoreCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblScoreCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScoreCount.Location = New System.Drawing.Point(120, 68)
        Me.lblScoreCount.Name = "lblScoreCount"
        Me.lblScoreCount.Size = New System.Drawing.Size(104, 20)
        Me.lblScoreCount.TabIndex = 1014
        '
        'lblScoreCountLabel
        '
        Me.lblScoreCountLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScoreCountLabel.Location = New System.Drawing.Point(4, 68)
        Me.lblScoreCountLabel.Name = "lblScoreCountLabel"
        Me.lblScoreCountLabel.Size = New System.Drawing.Size(116, 20)
        Me.lblScoreCountLabel.TabIndex = 1013
        Me.lblScoreCountLabel.Text = "HBH Score Count:"
        Me.lblScoreCountLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCount
        '
        Me.txtCount.AllowDecimal = False
        Me.txtCount.AllowNegative = False
        Me.txtCount.AllowSelectAll = True
        Me.txtCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCount.Format = Nothing
        Me.txtCount.Location = New System.Drawing.Point(120, 44)
        Me.txtCount.MaxLength = 6
        Me.txtCount.Name = "txtCount"
        Me.txtCount.Size = New System.Drawing.Size(104, 20)
        Me.txtCount.TabIndex = 5
        Me.txtCount.Text = ""
        '
        'lblTo
        '
        Me.lblTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.Location = New System.Drawing.Point(224, 20)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(20, 20)
        Me.lblTo.TabIndex = 4
        Me.lblTo.Text = "to"
        Me.lblTo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtEnd
        '
        Me.dtEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtEnd.Location = New System.Drawing.Point(244, 20)
        Me.dtEnd.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.dtEnd.Name = "dtEnd"
        Me.dtEnd.Size = New System.Drawing.Size(104, 20)
        Me.dtEnd.TabIndex = 3
        '
        'dtBegin
        '
        Me.dtBegin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtBegin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtBegin.Location = New System.Drawing.Point(120, 20)
        Me.dtBegin.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.dtBegin.Name = "dtBegin"
        Me.dtBegin.Size = New System.Drawing.Size(104, 20)
        Me.dtBegin.TabIndex = 2
        '
        'rbCount
        '
        Me.rbCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbCount.Location = New System.Drawing.Point(4, 44)
        Me.rbCount.Name = "rbCount"
        Me.rbCount.Size = New System.Drawing.Size(116, 20)
        Me.rbCount.TabIndex = 1
        Me.rbCount.Text = "Scores per Group:"
        Me.rbCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbDateRange
        '
        Me.rbDateRange.Checked = True
        Me.rbDateRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDateRange.Location = New System.Drawing.Point(4, 20)
        Me.rbDateRange.Name = "rbDateRange"
        Me.rbDateRange.Size = New System.Drawing.Size(116, 20)
        Me.rbDateRange.TabIndex = 0
        Me.rbDateRange.TabStop = True
        Me.rbDateRange.Text = "Date Range:"
        Me.rbDateRange.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmImport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(424, 346)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpScore)
        Me.Controls.Add(Me.grpSelectTees)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import"
        Me.Controls.SetChildIndex(Me.grpSelectTees, 0)
        Me.Controls.SetChildIndex(Me.grpScore, 0)
        Me.Controls.SetChildIndex(Me.pnlButtons, 0)
        Me.pnlButtons.ResumeLayout(False)
        Me.grpSelectTees.ResumeLayout(False)
        CType(Me.grdTee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpScore.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
