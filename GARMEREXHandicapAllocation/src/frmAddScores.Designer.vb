Option Strict On
Option Explicit On 

Imports C1.Win.C1FlexGrid
Imports System.ComponentModel
Imports Microsoft.VisualBasic
Imports GARMEREX.Infrastructure.Utilities
Imports GARMEREX.Infrastructure.Controls

Partial Class frmAddScores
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

    Friend WithEvents scCard As Scorecard
    Friend WithEvents grdScore As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblCH As System.Windows.Forms.Label
    Friend WithEvents txtCH As GARMEREX.Infrastructure.Controls.GARMEREXTextboxHI
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteSelected As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteAll As System.Windows.Forms.Button
    Friend WithEvents cmdScores As System.Windows.Forms.Button
    Friend WithEvents hlp As System.Windows.Forms.HelpProvider
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.scCard = New Scorecard
        Me.grdScore = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lblCH = New System.Windows.Forms.Label
        Me.txtCH = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxHI
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdDeleteSelected = New System.Windows.Forms.Button
        Me.cmdDeleteAll = New System.Windows.Forms.Button
        Me.cmdScores = New System.Windows.Forms.Button
        Me.hlp = New System.Windows.Forms.HelpProvider
        Me.pnlButtons.SuspendLayout()
        CType(Me.grdScore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.cmdScores)
        Me.pnlButtons.Controls.Add(Me.cmdDeleteAll)
        Me.pnlButtons.Controls.Add(Me.cmdDeleteSelected)
        Me.pnlButtons.Controls.Add(Me.cmdPrint)
        Me.pnlButtons.Controls.Add(Me.cmdClear)
        Me.pnlButtons.DockPadding.Top = 4
        Me.pnlButtons.Location = New System.Drawing.Point(0, 436)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(650, 36)
        Me.pnlButtons.TabIndex = 4
        Me.pnlButtons.Controls.SetChildIndex(Me.cmdClear, 0)
        Me.pnlButtons.Controls.SetChildIndex(Me.cmdOK, 0)
        Me.pnlButtons.Controls.SetChildIndex(Me.cmdCancel, 0)
        Me.pnlButtons.Controls.SetChildIndex(Me.cmdPrint, 0)
        Me.pnlButtons.Controls.SetChildIndex(Me.cmdDeleteSelected, 0)
        Me.pnlButtons.Controls.SetChildIndex(Me.cmdDeleteAll, 0)
        Me.pnlButtons.Controls.SetChildIndex(Me.cmdScores, 0)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(136, 4)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "Add"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(535, 4)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "Close"
        '
        'scCard
        '
        Me.scCard.AdvanceOutOfCard = False
        Me.scCard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.scCard.EnterAutoAdvance = False
        Me.scCard.Location = New System.Drawing.Point(4, 352)
        Me.scCard.Name = "scCard"
        Me.scCard.ReturnToCurrentHole = True
        Me.scCard.ShowESC = False
        Me.scCard.Side = Scorecard.DisplaySide.Side18
        Me.scCard.Size = New System.Drawing.Size(644, 84)
        Me.scCard.StartTee = 1
        Me.scCard.TabIndex = 2
        '
        'grdScore
        '
        Me.grdScore.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdScore.BackColor = System.Drawing.SystemColors.Window
        Me.grdScore.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.grdScore.Location = New System.Drawing.Point(4, 4)
        Me.grdScore.Name = "grdScore"
        Me.grdScore.Size = New System.Drawing.Size(644, 320)
        Me.grdScore.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 8.25pt;}" & Microsoft.VisualBasic.ChrW(9) & "Fixed{BackColor:Cont" & _
                    "rol;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:" & _
                    "Highlight;ForeColor:HighlightText;}" & Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlD" & _
                    "arkDark,Both;}" & Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColor:Black;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:Contro" & _
                    "lDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColo" & _
                    "r:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal4{B" & _
                    "ackColor:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "")
        Me.grdScore.TabIndex = 3
        '
        'lblCH
        '
        Me.lblCH.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCH.Location = New System.Drawing.Point(4, 328)
        Me.lblCH.Name = "lblCH"
        Me.lblCH.Size = New System.Drawing.Size(32, 20)
        Me.lblCH.TabIndex = 0
        Me.lblCH.Text = "C.H.:"
        Me.lblCH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCH
        '
        Me.txtCH.AllowSelectAll = True
        Me.txtCH.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtCH.Location = New System.Drawing.Point(36, 328)
        Me.txtCH.Name = "txtCH"
        Me.txtCH.Size = New System.Drawing.Size(56, 20)
        Me.txtCH.TabIndex = 1
        Me.txtCH.Text = ""
        '
        'cmdClear
        '
        Me.cmdClear.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdClear.Location = New System.Drawing.Point(209, 4)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(72, 25)
        Me.cmdClear.TabIndex = 2
        Me.cmdClear.Text = "Clear Card"
        '
        'cmdPrint
        '
        Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdPrint.Location = New System.Drawing.Point(462, 4)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(65, 25)
        Me.cmdPrint.TabIndex = 5
        Me.cmdPrint.Text = "Print"
        '
        'cmdDeleteSelected
        '
        Me.cmdDeleteSelected.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdDeleteSelected.Location = New System.Drawing.Point(289, 4)
        Me.cmdDeleteSelected.Name = "cmdDeleteSelected"
        Me.cmdDeleteSelected.Size = New System.Drawing.Size(92, 25)
        Me.cmdDeleteSelected.TabIndex = 3
        Me.cmdDeleteSelected.Text = "Delete Selected"
        '
        'cmdDeleteAll
        '
        Me.cmdDeleteAll.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdDeleteAll.Location = New System.Drawing.Point(389, 4)
        Me.cmdDeleteAll.Name = "cmdDeleteAll"
        Me.cmdDeleteAll.Size = New System.Drawing.Size(65, 25)
        Me.cmdDeleteAll.TabIndex = 4
        Me.cmdDeleteAll.Text = "Delete All"
        '
        'cmdScores
        '
        Me.cmdScores.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdScores.Location = New System.Drawing.Point(56, 4)
        Me.cmdScores.Name = "cmdScores"
        Me.cmdScores.Size = New System.Drawing.Size(72, 25)
        Me.cmdScores.TabIndex = 0
        Me.cmdScores.Text = "Auto Score"
        Me.cmdScores.Visible = False
        '
        'frmAddScores
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(650, 472)
        Me.Controls.Add(Me.txtCH)
        Me.Controls.Add(Me.lblCH)
        Me.Controls.Add(Me.grdScore)
        Me.Controls.Add(Me.scCard)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmAddScores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Scores"
        Me.Controls.SetChildIndex(Me.scCard, 0)
        Me.Controls.SetChildIndex(Me.grdScore, 0)
        Me.Controls.SetChildIndex(Me.lblCH, 0)
        Me.Controls.SetChildIndex(Me.txtCH, 0)
        Me.Controls.SetChildIndex(Me.pnlButtons, 0)
        Me.pnlButtons.ResumeLayout(False)
        CType(Me.grdScore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
