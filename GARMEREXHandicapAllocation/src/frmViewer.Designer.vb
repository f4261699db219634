Option Explicit On
Option Strict On

Partial Class frmViewer
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents arViewer As DataDynamics.ActiveReports.Viewer.Viewer
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents imgToolbar As System.Windows.Forms.ImageList
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmViewer))
        Me.arViewer = New DataDynamics.ActiveReports.Viewer.Viewer
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog
        Me.imgToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'arViewer
        '
        Me.arViewer.BackColor = System.Drawing.SystemColors.Control
        Me.arViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.arViewer.Location = New System.Drawing.Point(0, 0)
        Me.arViewer.Name = "arViewer"
        Me.arViewer.ReportViewer.CurrentPage = 0
        Me.arViewer.ReportViewer.MultiplePageCols = 3
        Me.arViewer.ReportViewer.MultiplePageRows = 2
        Me.arViewer.Size = New System.Drawing.Size(642, 416)
        Me.arViewer.TabIndex = 0
        Me.arViewer.TableOfContents.Enabled = False
        Me.arViewer.TableOfContents.Text = "Contents"
        Me.arViewer.TableOfContents.Width = 200
        Me.arViewer.Toolbar.DisplayToolTips = False
        Me.arViewer.Toolbar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'dlgSave
        '
        Me.dlgSave.FileName = "doc1"
        '
        'imgToolbar
        '
        Me.imgToolbar.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgToolbar.ImageStream = CType(resources.GetObject("imgToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgToolbar.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmViewer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(642, 416)
        Me.Controls.Add(Me.arViewer)
        Me.Name = "frmViewer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report Viewer"
        Me.ResumeLayout(False)

    End Sub

End Class
