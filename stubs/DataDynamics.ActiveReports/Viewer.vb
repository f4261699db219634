' Stand-in for DataDynamics ActiveReports (DataDynamics.ActiveReports.Viewer and .Toolbar): the viewer control
' that shows a Document's pages one at a time with a toolbar of tools (built-in paging, zoom and contents;
' the caller's own tools raise ToolClick), and a contents pane listing the pages.
Namespace DataDynamics.ActiveReports.Viewer

    Public Class Viewer
        Inherits UserControl

        ' Ids of the built-in tools; the default toolbar is
        ' [Contents | separator, First, Previous, Next, Last, separator | Zoom Out, Zoom In].
        Public Const ToolContents As Integer = 1
        Public Const ToolFirst As Integer = 2
        Public Const ToolPrevious As Integer = 3
        Public Const ToolNext As Integer = 4
        Public Const ToolLast As Integer = 5
        Public Const ToolZoomOut As Integer = 6
        Public Const ToolZoomIn As Integer = 7

        Public Event ToolClick As Global.DataDynamics.ActiveReports.Toolbar.ToolClickEventHandler

        Public ReadOnly Toolbar As New Global.DataDynamics.ActiveReports.Toolbar.Toolbar
        Public ReadOnly ReportViewer As New ReportViewerSettings(Me)
        Public ReadOnly TableOfContents As New TableOfContentsSettings
        Private ReadOnly m_objStrip As New ToolStrip
        Private ReadOnly m_lblPage As New ToolStripLabel
        Private ReadOnly m_pnlPage As New PagePanel
        Private ReadOnly m_pnlContents As New Panel
        Private ReadOnly m_lstContents As New ListBox
        Private ReadOnly m_lblContents As New System.Windows.Forms.Label
        Private m_objDocument As Global.DataDynamics.ActiveReports.Document.Document
        Private m_nPage As Integer
        Private m_sngZoom As Single = 1

        Private Class PagePanel
            Inherits Panel
            Public Sub New()
                DoubleBuffered = True
                ResizeRedraw = True
                AutoScroll = True
                BackColor = Color.Gray
            End Sub
        End Class

        Public Sub New()
            m_pnlPage.Dock = DockStyle.Fill
            AddHandler m_pnlPage.Paint, AddressOf PagePanel_Paint
            AddHandler m_pnlPage.MouseDown, Sub() m_pnlPage.Focus()
            m_lblContents.Dock = DockStyle.Top
            m_lstContents.Dock = DockStyle.Fill
            m_lstContents.IntegralHeight = False
            AddHandler m_lstContents.SelectedIndexChanged, Sub() If m_lstContents.SelectedIndex >= 0 Then ShowPage(m_lstContents.SelectedIndex)
            m_pnlContents.Dock = DockStyle.Left
            m_pnlContents.Controls.Add(m_lstContents)
            m_pnlContents.Controls.Add(m_lblContents)
            m_objStrip.GripStyle = ToolStripGripStyle.Hidden
            Controls.Add(m_pnlPage)
            Controls.Add(m_pnlContents)
            Controls.Add(m_objStrip)
            AddHandler Toolbar.Changed, AddressOf RebuildToolbar

            With Toolbar.Tools
                .Add(NewTool(ToolContents, "Contents", "Show or hide the contents", True))
                .Add(New Global.DataDynamics.ActiveReports.Toolbar.Separator)
                .Add(NewTool(ToolFirst, "First", "First page", False))
                .Add(NewTool(ToolPrevious, "Previous", "Previous page", False))
                .Add(NewTool(ToolNext, "Next", "Next page", False))
                .Add(NewTool(ToolLast, "Last", "Last page", False))
                .Add(New Global.DataDynamics.ActiveReports.Toolbar.Separator)
                .Add(NewTool(ToolZoomOut, "Zoom Out", "Zoom out", False))
                .Add(NewTool(ToolZoomIn, "Zoom In", "Zoom in", False))
            End With
            ShowPage(0)
        End Sub

        Private Shared Function NewTool(ByVal nId As Integer, ByVal szCaption As String, ByVal szTip As String, ByVal bToggle As Boolean) As Global.DataDynamics.ActiveReports.Toolbar.Button
            Dim objTool As New Global.DataDynamics.ActiveReports.Toolbar.Button
            objTool.Id = nId
            objTool.Caption = szCaption
            objTool.ToolTip = szTip
            If bToggle Then objTool.ButtonStyle = Global.DataDynamics.ActiveReports.Toolbar.ButtonStyle.ToggleButton
            Return objTool
        End Function

        ''' <summary>The document shown; pages the report adds later show up as they finish.</summary>
        Public Property Document() As Global.DataDynamics.ActiveReports.Document.Document
            Get
                Return m_objDocument
            End Get
            Set(ByVal Value As Global.DataDynamics.ActiveReports.Document.Document)
                If m_objDocument IsNot Nothing Then RemoveHandler m_objDocument.PagesChanged, AddressOf Document_PagesChanged
                m_objDocument = Value
                If m_objDocument IsNot Nothing Then AddHandler m_objDocument.PagesChanged, AddressOf Document_PagesChanged
                ShowPage(0)
            End Set
        End Property

        Private Function PageCount() As Integer
            If m_objDocument Is Nothing Then Return 0
            Return m_objDocument.Pages.Count
        End Function

        Private Sub Document_PagesChanged(ByVal sender As Object, ByVal e As EventArgs)
            ShowPage(m_nPage)
        End Sub

        ''' <summary>Shows page nPage (0-based, kept within the document) and updates the page count and contents.</summary>
        Friend Sub ShowPage(ByVal nPage As Integer)
            Dim nCount As Integer = PageCount()
            m_nPage = Math.Max(0, Math.Min(nPage, nCount - 1))
            m_pnlContents.Visible = TableOfContents.Enabled
            m_pnlContents.Width = TableOfContents.Width
            m_lblContents.Text = TableOfContents.Text
            m_lblPage.Text = If(nCount = 0, "No pages", String.Format("Page {0} of {1}", m_nPage + 1, nCount))
            ' The contents list here holds one plain "Page n" entry per page and is rebuilt only
            ' when the page count changes, whereas ActiveReports fills its table of contents from
            ' the document's bookmarks.
            If m_lstContents.Items.Count <> nCount Then
                m_lstContents.Items.Clear()
                For i As Integer = 1 To nCount
                    m_lstContents.Items.Add("Page " & i)
                Next
            End If
            If nCount > 0 AndAlso m_lstContents.SelectedIndex <> m_nPage Then m_lstContents.SelectedIndex = m_nPage
            If nCount > 0 Then
                Dim objPage As Global.DataDynamics.ActiveReports.Document.Page = m_objDocument.Pages(m_nPage)
                m_pnlPage.AutoScrollMinSize = New Size(CInt(objPage.Width * 96 * m_sngZoom) + 40, CInt(objPage.Height * 96 * m_sngZoom) + 40)
            End If
            m_pnlPage.Invalidate()
        End Sub

        Friend ReadOnly Property CurrentPage() As Integer
            Get
                Return m_nPage
            End Get
        End Property

        Private Sub PagePanel_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
            If PageCount() = 0 Then Return
            Dim objPage As Global.DataDynamics.ActiveReports.Document.Page = m_objDocument.Pages(m_nPage)
            Dim sngLeft As Single = Math.Max(20, (m_pnlPage.ClientSize.Width - objPage.Width * 96 * m_sngZoom) / 2)
            e.Graphics.TranslateTransform(sngLeft + m_pnlPage.AutoScrollPosition.X, 20 + m_pnlPage.AutoScrollPosition.Y)
            objPage.Draw(e.Graphics, m_sngZoom)
        End Sub

        Private Sub RebuildToolbar(ByVal sender As Object, ByVal e As EventArgs)
            m_objStrip.SuspendLayout()
            m_objStrip.Items.Clear()
            m_objStrip.Font = Toolbar.Font
            m_objStrip.ShowItemToolTips = Toolbar.DisplayToolTips
            For Each objTool As Global.DataDynamics.ActiveReports.Toolbar.Tool In Toolbar.Tools
                If TypeOf objTool Is Global.DataDynamics.ActiveReports.Toolbar.Separator Then
                    m_objStrip.Items.Add(New ToolStripSeparator)
                    Continue For
                End If
                Dim objItem As New ToolStripButton(objTool.Caption)
                objItem.Tag = objTool
                objItem.ToolTipText = objTool.ToolTip
                Dim objButton As Global.DataDynamics.ActiveReports.Toolbar.Button = TryCast(objTool, Global.DataDynamics.ActiveReports.Toolbar.Button)
                objItem.CheckOnClick = objButton IsNot Nothing AndAlso objButton.ButtonStyle = Global.DataDynamics.ActiveReports.Toolbar.ButtonStyle.ToggleButton
                If objItem.CheckOnClick AndAlso objTool.Id = ToolContents Then objItem.Checked = TableOfContents.Enabled
                If objTool.ImageIndex >= 0 AndAlso objTool.ImageIndex < Toolbar.Images.Images.Count Then
                    objItem.Image = Toolbar.Images.Images(objTool.ImageIndex)
                    objItem.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                End If
                AddHandler objItem.Click, AddressOf ToolItem_Click
                m_objStrip.Items.Add(objItem)
            Next
            m_objStrip.Items.Add(New ToolStripSeparator)
            m_objStrip.Items.Add(m_lblPage)
            m_objStrip.ResumeLayout()
        End Sub

        Private Sub ToolItem_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim objTool As Global.DataDynamics.ActiveReports.Toolbar.Tool = CType(CType(sender, ToolStripItem).Tag, Global.DataDynamics.ActiveReports.Toolbar.Tool)
            Select Case objTool.Id
                Case ToolContents
                    TableOfContents.Enabled = Not TableOfContents.Enabled
                    ShowPage(m_nPage)
                Case ToolFirst : ShowPage(0)
                Case ToolPrevious : ShowPage(m_nPage - 1)
                Case ToolNext : ShowPage(m_nPage + 1)
                Case ToolLast : ShowPage(PageCount() - 1)
                Case ToolZoomOut, ToolZoomIn
                    m_sngZoom = Math.Max(0.25!, Math.Min(4, m_sngZoom * If(objTool.Id = ToolZoomIn, 1.25!, 0.8!)))
                    ShowPage(m_nPage)
            End Select
            RaiseEvent ToolClick(Me, New Global.DataDynamics.ActiveReports.Toolbar.ToolClickEventArgs(objTool))
        End Sub

    End Class

    ''' <summary>The viewer's page settings: CurrentPage (0-based) moves the view; the multiple-page grid size is kept.</summary>
    Public Class ReportViewerSettings
        Private ReadOnly m_objViewer As Viewer
        ''' <summary>
        ''' MultiplePageCols and MultiplePageRows are only stored in this stub and never read, so
        ''' the viewer always shows a single page, whereas ActiveReports lays pages out in that grid
        ''' when its multiple-page view is used.
        ''' </summary>
        Public MultiplePageCols As Integer = 1
        Public MultiplePageRows As Integer = 1

        Friend Sub New(ByVal objViewer As Viewer)
            m_objViewer = objViewer
        End Sub

        Public Property CurrentPage() As Integer
            Get
                Return m_objViewer.CurrentPage
            End Get
            Set(ByVal Value As Integer)
                m_objViewer.ShowPage(Value)
            End Set
        End Property
    End Class

    ''' <summary>The contents pane at the viewer's left (one entry per page), shown when Enabled.</summary>
    Public Class TableOfContentsSettings
        Public Enabled As Boolean
        Public Text As String = "Contents"
        Public Width As Integer = 200
    End Class

End Namespace

Namespace DataDynamics.ActiveReports.Toolbar

    ''' <summary>The viewer's toolbar: its tools in order, their images, font and tooltips; any change rebuilds it.</summary>
    Public Class Toolbar
        Public ReadOnly Tools As New ToolsCollection
        Public ReadOnly Images As New ImageList
        ''' <summary>Applied when the tools are next rebuilt (any change to Tools).</summary>
        Public DisplayToolTips As Boolean = True
        Public Font As Font = Control.DefaultFont

        Friend Event Changed As EventHandler

        Public Sub New()
            Images.ImageSize = New Size(16, 16)
            Images.ColorDepth = ColorDepth.Depth32Bit
            AddHandler Tools.Changed, Sub() RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

    End Class

    Public Class ToolsCollection
        Inherits System.Collections.ObjectModel.Collection(Of Tool)

        Friend Event Changed As EventHandler

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Tool)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As Tool)
            MyBase.SetItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public MustInherit Class Tool
        Public Id As Integer
        Public Caption As String = ""
        Public ToolTip As String = ""
        Public ImageIndex As Integer = -1
    End Class

    Public Enum ButtonStyle
        PushButton
        ToggleButton
    End Enum

    Public Class Button
        Inherits Tool
        Public ButtonStyle As ButtonStyle = ButtonStyle.PushButton
    End Class

    Public Class Separator
        Inherits Tool
    End Class

    Public Class ToolClickEventArgs
        Inherits EventArgs
        Public ReadOnly Tool As Tool

        Public Sub New(ByVal objTool As Tool)
            Tool = objTool
        End Sub
    End Class

    Public Delegate Sub ToolClickEventHandler(ByVal sender As Object, ByVal e As ToolClickEventArgs)

End Namespace
