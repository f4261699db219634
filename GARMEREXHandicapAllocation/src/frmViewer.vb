' Shows an ActiveReports document in a viewer form, reshapes the viewer toolbar, and lets the user
' export the document to a file. The constructor stores the report, its caption and a run flag,
' and binds the viewer to the report's document. On Load the default toolbar is trimmed, an Export
' button is inserted first and a Close button is added last, and the report is run if the flag was
' set. Toolbar clicks are matched by tool Id. Export builds a save dialog from the caption and
' hands the chosen path and format to ExportReportToFile.
Option Explicit On
Option Strict On

Imports System.Text
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Export

Public Class frmViewer

    Public Sub New(ByVal objRpt As ActiveReport, ByVal szCaption As String, ByVal bRunReportOnLoad As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        SetupForm(objRpt, szCaption, bRunReportOnLoad)

    End Sub

    '-----------------------------------------------------------
    ' CONSTANTS
    '-----------------------------------------------------------

    Private Enum GARMEREXImages
        ''' <summary>
        ''' Only Export is used below; with First = 0 it has the value 2, so it indexes the third
        ''' image in imgToolbar.
        ''' </summary>
        First = 0
        Last
        Export
        Ruler
        Open
        Save
    End Enum

    Private Enum GARMEREXButtons
        ''' <summary>
        ''' These Ids are set on the two added buttons and matched in arViewer_ToolClick. A clicked
        ''' tool whose Id matches neither value falls through that Select Case with no action.
        ''' </summary>
        Export = 5001
        Close = 5002
    End Enum

    ''' <summary>
    ''' Values run from 0 in the same order as the save dialog filters, so subtracting one from the
    ''' dialog's 1-based FilterIndex gives the format.
    ''' </summary>
    Private Enum GARMEREXExportFormats
        HTML
        PDF
        XLS
        RTF
        DOC
        TXT
        CSV
        TIFF
    End Enum
    '-----------------------------------------------------------
    ' MEMBER VARIABLES
    '-----------------------------------------------------------

    Private m_objReport As ActiveReport
    ''' <summary>
    ''' Read only in frmViewer_Load, so the report runs after the toolbar has been rebuilt.
    ''' </summary>
    Private m_bRunReport As Boolean
    ''' <summary>
    ''' Used in three places: the form title, the suggested export file name and the HTML export
    ''' title.
    ''' </summary>
    Private m_szCaption As String

    '-----------------------------------------------------------
    ' METHODS
    '-----------------------------------------------------------

    Private Sub SetupForm(ByVal objRpt As ActiveReport, ByVal szCaption As String, ByVal bRunReportOnLoad As Boolean)
        modMain.SetWaitCursor(True)
        ' Tooltips are shown only when running on the Win32NT platform family.
        arViewer.Toolbar.DisplayToolTips = (Environment.OSVersion.Platform = PlatformID.Win32NT)

        Me.Text = "Report Viewer - " & szCaption
        m_szCaption = szCaption

        m_objReport = objRpt
        m_bRunReport = bRunReportOnLoad

        ' The viewer shows the report's Document object, so pages produced by a later Run appear
        ' in the viewer bound here.
        arViewer.Document = objRpt.Document
        modMain.SetWaitCursor(False)
    End Sub

    '-----------------------------------------------------------
    ' PROPERTIES
    '-----------------------------------------------------------

    Public ReadOnly Property Report() As ActiveReport
        Get
            ' Returns the same report object that was passed to the constructor.
            Return m_objReport
        End Get
    End Property

    '-----------------------------------------------------------
    ' EVENTS
    '-----------------------------------------------------------

    Private Sub frmViewer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objImage As System.Windows.Forms.ImageList.ImageCollection
        Dim objToolList As DataDynamics.ActiveReports.Toolbar.ToolsCollection
        Dim objTool As DataDynamics.ActiveReports.Toolbar.Button

        ' Get a reference to the image list
        objImage = arViewer.Toolbar.Images.Images

        ' Add new images
        objImage.Add(imgToolbar.Images(Convert.ToInt32(GARMEREXImages.Export)))

        ' Release image
        objImage = Nothing

        ' Remove some of the default Toolbar items
        objToolList = arViewer.Toolbar.Tools
        ' The first default tool is removed first. Count is read again before each of the next two
        ' calls, so together they drop the last two tools that remain.
        objToolList.RemoveAt(0)
        objToolList.RemoveAt(objToolList.Count - 1)
        objToolList.RemoveAt(objToolList.Count - 1)

        ' Release collection
        objToolList = Nothing

        ' Add a new export button to the toolbar
        objImage = arViewer.Toolbar.Images.Images
        ' ImageIndex below is set to Count - 1, which points the Export button at the image added
        ' on this line.
        objImage.Add(imgToolbar.Images(Convert.ToInt32(GARMEREXImages.Export)))
        objImage = Nothing
        objToolList = arViewer.Toolbar.Tools

        objTool = New DataDynamics.ActiveReports.Toolbar.Button
        objTool.ButtonStyle = DataDynamics.ActiveReports.Toolbar.ButtonStyle.ToggleButton
        objTool.Caption = "&Export..."
        objTool.ToolTip = "Export Report"
        ' Refers to the image just added at the end of the viewer's image list.
        objTool.ImageIndex = arViewer.Toolbar.Images.Images.Count - 1
        objTool.Id = Convert.ToInt32(GARMEREXButtons.Export)

        ' Add the button at the beginning
        objToolList.Insert(0, objTool)

        ' Add a close button
        objTool = New DataDynamics.ActiveReports.Toolbar.Button
        objTool.ButtonStyle = DataDynamics.ActiveReports.Toolbar.ButtonStyle.PushButton
        objTool.Caption = " &Close"
        objTool.ToolTip = "Close Report Preview"
        objTool.Id = Convert.ToInt32(GARMEREXButtons.Close)

        ' Add the button at the end
        objToolList.Add(objTool)

        ' Release list
        objToolList = Nothing

        ' If instructed, run the report's code immediately
        If m_bRunReport Then
            ' Runs only after the toolbar changes above are in place.
            m_objReport.Run(True)
        End If
    End Sub

    ''' <summary>
    ''' Dialog settings are reapplied on every Export click, so no state carries over between
    ''' exports.
    ''' </summary>
    Private Sub arViewer_ToolClick(ByVal sender As Object, ByVal e As DataDynamics.ActiveReports.Toolbar.ToolClickEventArgs) Handles arViewer.ToolClick
        Dim szDefaultFile As String
        Dim sbFilters As StringBuilder
        Dim objChar As Char

        With dlgSave
            Select Case e.Tool.Id
                Case Convert.ToInt32(GARMEREXButtons.Export)
                    .CheckFileExists = False
                    .CheckPathExists = True
                    .DereferenceLinks = True

                    ' Create a string that is appropriate as the default file name
                    ' for the export dialog box
                    szDefaultFile = m_szCaption

                    ' Remove invalid path data from the suggested file name
                    For Each objChar In System.IO.Path.InvalidPathChars
                        ' Builds a default file name by stripping characters from the caption. For
                        ' example, on Windows "Men's A/B: Draw" becomes "Men's AB Draw" after the
                        ' separator replacements below.
                        szDefaultFile = szDefaultFile.Replace(objChar.ToString, "")
                    Next

                    ' Replace invalid filename characters
                    szDefaultFile = szDefaultFile.Replace(System.IO.Path.AltDirectorySeparatorChar.ToString, "")
                    szDefaultFile = szDefaultFile.Replace(System.IO.Path.DirectorySeparatorChar.ToString, "")
                    ' On Windows this removes ':', so a caption such as "C: Grade" cannot be read
                    ' as a drive prefix.
                    szDefaultFile = szDefaultFile.Replace(System.IO.Path.VolumeSeparatorChar.ToString, "")
                    szDefaultFile = szDefaultFile.Replace("/", "")

                    ' Set the default file name
                    .FileName = szDefaultFile

                    ' Create file filters
                    sbFilters = New StringBuilder

                    ' Keep these entries in the same order as GARMEREXExportFormats. Adding,
                    ' removing or reordering a filter here without doing the same there exports
                    ' the wrong format.
                    sbFilters.Append("HTML Files (*.html; *.htm)|*.html;*.htm|")
                    sbFilters.Append("Adobe Acrobat Files (*.pdf)|*.pdf|")
                    sbFilters.Append("Microsoft Excel Files (*.xls)|*.xls|")
                    sbFilters.Append("Rich Text Format Files (*.rtf)|*.rtf|")
                    sbFilters.Append("Microsoft Word Files (*.doc)|*.doc|")
                    sbFilters.Append("Text Files (*.txt)|*.txt|")
                    sbFilters.Append("Comma Delimited Files (*.csv)|*.csv|")
                    sbFilters.Append("TIFF Files (*.tiff)|*.tiff")

                    ' Set the file filters
                    .Filter = sbFilters.ToString()

                    ' Set the applicable filter
                    .FilterIndex = Convert.ToInt32(GARMEREXExportFormats.HTML)

                    ' Set the dialog caption
                    .Title = "Select Export File and Format"

                    ' Validate filenames
                    .ValidateNames = True

                    ' Prompt the user before overwriting files
                    .OverwritePrompt = True

                    ' Prompt the user for the name and type of file to create
                    If .ShowDialog = DialogResult.OK Then
                        ' Get the filename specified by the user
                        szDefaultFile = .FileName

                        ' Determine the location the file is to be created
                        ExportReportToFile(arViewer.Document, szDefaultFile, _
                                           CType(.FilterIndex - 1, GARMEREXExportFormats), m_szCaption)
                        ' Reached only if ExportReportToFile returns normally. An exception thrown
                        ' by an exporter passes through this handler uncaught, so no message is
                        ' shown.
                        MessageBox.Show("The report has been exported to: " & szDefaultFile, gc_szApplication, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Case Convert.ToInt32(GARMEREXButtons.Close)
                    ' The caller of ShowDialog sees Cancel whichever way the form closes.
                    Me.DialogResult = DialogResult.Cancel
                    Me.Close()
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Picks one exporter class from nFormat and writes the whole document to Filename. Title is
    ''' Nothing when omitted and is read only by the HTML branch.
    ''' </summary>
    Private Sub ExportReportToFile(ByVal ARDocument As DataDynamics.ActiveReports.Document.Document, _
                                   ByVal Filename As String, _
                                   ByVal nFormat As GARMEREXExportFormats, _
                                   Optional ByVal Title As String = Nothing)
        ' The Finally block restores the cursor even if an exporter throws. The exception still
        ' propagates to the caller.
        Try
            modMain.SetWaitCursor(True)
            ' Export report
            Select Case nFormat
                Case GARMEREXExportFormats.PDF
                    With New DataDynamics.ActiveReports.Export.Pdf.PdfExport
                        .Export(ARDocument, Filename)
                    End With
                Case GARMEREXExportFormats.XLS
                    With New DataDynamics.ActiveReports.Export.Xls.XlsExport
                        ' Lets the spreadsheet exporter size rows to fit their content.
                        .AutoRowHeight = True
                        .Export(ARDocument, Filename)
                    End With
                Case GARMEREXExportFormats.TXT, GARMEREXExportFormats.CSV
                    With New DataDynamics.ActiveReports.Export.Text.TextExport
                        Select Case nFormat
                            Case GARMEREXExportFormats.TXT
                                ' TXT output is tab-delimited and CSV output is comma-delimited.
                                ' Apart from the delimiter, both go through the same exporter.
                                .TextDelimiter = vbTab
                            Case GARMEREXExportFormats.CSV
                                .TextDelimiter = ","
                        End Select
                        .SupressEmptyLines = True
                        .Export(ARDocument, Filename)
                    End With
                ' Produces dynamic HTML with a full header, and uses the caption as the page
                ' title.
                Case GARMEREXExportFormats.HTML
                    With New DataDynamics.ActiveReports.Export.Html.HtmlExport
                        .OutputType = DataDynamics.ActiveReports.Export.Html.HtmlOutputType.DynamicHtml
                        .IncludeHtmlHeader = True
                        .Title = Title
                        .Export(ARDocument, Filename)
                    End With
                ' DOC has no separate exporter. A .doc file gets the same RTF content as an .rtf
                ' file.
                Case GARMEREXExportFormats.RTF, GARMEREXExportFormats.DOC
                    With New DataDynamics.ActiveReports.Export.Rtf.RtfExport
                        .Export(ARDocument, Filename)
                    End With
                Case GARMEREXExportFormats.TIFF
                    With New DataDynamics.ActiveReports.Export.Tiff.TiffExport
                        .Export(ARDocument, Filename)
                    End With
            End Select
        Finally
            modMain.SetWaitCursor(False)
        End Try
    End Sub

End Class
