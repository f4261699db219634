Partial Class frmImportTPPTournaments
    Inherits GARMEREX.Infrastructure.Utilities.frmTemplateButtonsOnBottom

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents lstTournament As GARMEREX.Infrastructure.Controls.GARMEREXListbox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lstTournament = New GARMEREX.Infrastructure.Controls.GARMEREXListbox
        Me.SuspendLayout()
        '
        'pnlButtons
        '
        Me.pnlButtons.DockPadding.Top = 4
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(336, 36)
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(175, 4)
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(102, 4)
        Me.cmdOK.Name = "cmdOK"
        '
        'lstTournament
        '
        Me.lstTournament.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstTournament.DisplayMember = "Text"
        Me.lstTournament.InClause = ""
        Me.lstTournament.IntegralHeight = False
        Me.lstTournament.Location = New System.Drawing.Point(4, 4)
        Me.lstTournament.Name = "lstTournament"
        Me.lstTournament.Size = New System.Drawing.Size(328, 224)
        Me.lstTournament.TabIndex = 0
        Me.lstTournament.Value = Nothing
        Me.lstTournament.ValueMember = "Key"
        '
        'frmImportTPPTournaments
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(336, 266)
        Me.ControlBox = False
        Me.Controls.Add(Me.lstTournament)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportTPPTournaments"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Please Select a Tournament"
        Me.Controls.SetChildIndex(Me.lstTournament, 0)
        Me.Controls.SetChildIndex(Me.pnlButtons, 0)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
