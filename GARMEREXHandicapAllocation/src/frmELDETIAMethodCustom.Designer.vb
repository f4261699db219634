Imports System.ComponentModel

Imports GARMEREX.Infrastructure.Utilities

Partial Class frmELDETIAMethodCustom
    Inherits frmTemplateButtonsOnBottom

    Private components As IContainer

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents hlp As System.Windows.Forms.HelpProvider
    Friend WithEvents lblScoresLabel As System.Windows.Forms.Label
    Friend WithEvents lblScores As System.Windows.Forms.Label
    Friend WithEvents gsCH As GARMEREX.Infrastructure.Controls.Grid.GARMEREXSelection

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.hlp = New System.Windows.Forms.HelpProvider
        Me.lblScoresLabel = New System.Windows.Forms.Label
        Me.lblScores = New System.Windows.Forms.Label
        Me.gsCH = New GARMEREX.Infrastructure.Controls.Grid.GARMEREXSelection
        Me.SuspendLayout()
        '
        'pnlButtons
        '
        Me.pnlButtons.DockPadding.Top = 4
        Me.pnlButtons.Location = New System.Drawing.Point(0, 298)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(272, 36)
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(144, 4)
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(71, 4)
        Me.cmdOK.Name = "cmdOK"
        '
        'lblScoresLabel
        '
        Me.lblScoresLabel.Location = New System.Drawing.Point(4, 4)
        Me.lblScoresLabel.Name = "lblScoresLabel"
        Me.lblScoresLabel.Size = New System.Drawing.Size(44, 20)
        Me.lblScoresLabel.TabIndex = 0
        Me.lblScoresLabel.Text = "Scores:"
        Me.lblScoresLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblScores
        '
        Me.lblScores.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblScores.Location = New System.Drawing.Point(48, 4)
        Me.lblScores.Name = "lblScores"
        Me.lblScores.Size = New System.Drawing.Size(48, 20)
        Me.lblScores.TabIndex = 1
        '
        'gsCH
        '
        Me.gsCH.AllowSorting = GARMEREX.Infrastructure.Controls.Grid.GARMEREXSelectionAllowSort.BothOnlyAvailable
        Me.gsCH.AutoResize = True
        Me.gsCH.ButtonStyle = System.Windows.Forms.FlatStyle.Popup
        Me.gsCH.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gsCH.KeyActionEnter = GARMEREX.Infrastructure.Controls.Grid.GARMEREXSelectionKeyActionEnter.MoveFocusNext
        Me.gsCH.Location = New System.Drawing.Point(4, 28)
        Me.gsCH.Name = "gsCH"
        Me.gsCH.Redraw = True
        Me.gsCH.SelectionLimit = 0
        Me.gsCH.ShowMoveAllButtons = False
        Me.gsCH.ShowMoveButtons = True
        Me.gsCH.ShowUpDownButtons = False
        Me.gsCH.Size = New System.Drawing.Size(268, 268)
        Me.gsCH.TabIndex = 2
        '
        'frmELDETIAMethodCustom
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(272, 334)
        Me.ControlBox = False
        Me.Controls.Add(Me.gsCH)
        Me.Controls.Add(Me.lblScores)
        Me.Controls.Add(Me.lblScoresLabel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmELDETIAMethodCustom"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select the Course Handicaps to include"
        Me.Controls.SetChildIndex(Me.lblScoresLabel, 0)
        Me.Controls.SetChildIndex(Me.lblScores, 0)
        Me.Controls.SetChildIndex(Me.gsCH, 0)
        Me.Controls.SetChildIndex(Me.pnlButtons, 0)
        Me.ResumeLayout(False)

    End Sub

End Class
