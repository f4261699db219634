Imports GARMEREX.Infrastructure.Controls
Imports GARMEREX.Infrastructure.Utilities

Partial Class frmGHPVersion
    Inherits GARMEREX.Infrastructure.Utilities.frmTemplateButtonsOnBottom

    Friend WithEvents cboVersion As GARMEREXComboBox
    Friend WithEvents hlp As System.Windows.Forms.HelpProvider

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cboVersion = New GARMEREX.Infrastructure.Controls.GARMEREXComboBox
        Me.hlp = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'pnlButtons
        '
        Me.pnlButtons.DockPadding.Top = 4
        Me.pnlButtons.Location = New System.Drawing.Point(0, 32)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(292, 36)
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(153, 4)
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(80, 4)
        Me.cmdOK.Name = "cmdOK"
        '
        'cboVersion
        '
        Me.cboVersion.AutoComplete = False
        Me.cboVersion.DisplayMember = "Text"
        Me.cboVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVersion.DropdownWidthAuto = True
        Me.cboVersion.Location = New System.Drawing.Point(4, 4)
        Me.cboVersion.Name = "cboVersion"
        Me.cboVersion.Size = New System.Drawing.Size(288, 21)
        Me.cboVersion.TabIndex = 0
        Me.cboVersion.Value = Nothing
        Me.cboVersion.ValueMember = "Key"
        '
        'frmGHPVersion
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(292, 68)
        Me.ControlBox = False
        Me.Controls.Add(Me.cboVersion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGHPVersion"
        Me.Text = "Select GHP Version"
        Me.Controls.SetChildIndex(Me.cboVersion, 0)
        Me.Controls.SetChildIndex(Me.pnlButtons, 0)
        Me.ResumeLayout(False)

    End Sub

End Class
