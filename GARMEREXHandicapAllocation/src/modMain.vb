Option Strict On
Option Explicit On 
Imports System.Data.SqlClient
Imports System.Threading
Imports GARMEREX.Infrastructure.ErrorHandling

Module modMain
    Public g_objMutex As Mutex

    ' Required by GARMEREX Infrastructure
    Public g_objError As GARMEREXErrorHandler
    Public Const gc_szApplication As String = "GARMEREX Handicap Allocation Utility"


    ' Class to implement online help
    Public g_objHelp As CContextSensitiveHelp
    ' Keys into the ini file for application and version information
    Public Const gc_szHelpFileKey As String = "GARMEREX.HandicapAllocation.UI.HelpFile"            ' Name of the help file
    Public Const gc_szHelpFileContextKey As String = "GARMEREX.HandicapAllocation.UI.HelpContextSensitiveInfo"  ' Map file relating help topic id's to numbers
    Public Const gc_szINIFileKey As String = "GARMEREX.HandicapAllocation.UI.INIFile"
    Public Const gc_szVersionKey As String = "GARMEREX.HandicapAllocation.UI.Version"
    ' Keys into the ini file. Point to the database file name
    Public Const gc_szFile As String = "HCPAllocationData.hcpalloc"
    Public Const gc_szHelpFile As String = "HCPAlloc.chm"

    Public g_szAppPath As String
    Public g_objData As CData

#Region " Constants - File names"
    Public Const gc_szHA2002File As String = "HA.MDB"
    Public Const gc_szSecurityFile As String = "GARMEREX.SDB"
#End Region

#Region " Connection Information "
    Public Const gc_szSecurityUser As String = "GARMEREX Programs"
    Public Const gc_szSecurityPW As String = "<SECURITY_PASSWORD>"
#End Region

    ''' <summary>
    ''' Named mutexes do not reach other processes under Mono, so a lock on a file in the user's
    ''' application data folder keeps a second instance of that user out there as well.
    ''' </summary>
    Private m_objInstanceLock As IO.FileStream

    <STAThread()> Public Sub Main()
        Dim bCreated As Boolean
        g_objMutex = New Mutex(True, gc_szApplication, bCreated)
        Try
            m_objInstanceLock = New IO.FileStream(IO.Path.Combine(IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)).FullName, gc_szApplication & ".lock"), IO.FileMode.OpenOrCreate, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite)
            m_objInstanceLock.Lock(0, 1)
        Catch ex As IO.IOException
            bCreated = False
        End Try
        If Not bCreated Then
            MessageBox.Show(String.Format("{0} is already running.", gc_szApplication), gc_szApplication, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Application.EnableVisualStyles()
        g_szAppPath = Application.StartupPath
        g_objError = New GARMEREXErrorHandler
        g_objHelp = New CContextSensitiveHelp
        AddHandler Application.ApplicationExit, AddressOf Application_Exit

        Dim frmSplash As New frmGARMEREXSplash
        frmSplash.Title = "Handicap Allocation Utility"
        frmSplash.Message = "Loading..."
        frmSplash.Show()
        Application.DoEvents()
        Dim frm As New frmMain
        frmSplash.Close()
        frmSplash.Dispose()

        Application.Run(frm)

        g_objMutex.ReleaseMutex()
        g_objMutex.Close()
        m_objInstanceLock.Close()
    End Sub

    Private Sub Application_Exit(ByVal sender As Object, ByVal e As EventArgs)
        g_objError = Nothing
        g_objHelp = Nothing
    End Sub

#Region "Procedures & Functions"
    ' Handle all hour glass requests with counter so we
    ' known when to revert to the default cursor
    Private m_nCursorCount As Integer

    ''' <summary>
    ''' Calls must be paired. For example, on, on, off keeps the wait cursor, and only the last off
    ''' restores the default. The count is clamped at zero so extra off calls cannot push it
    ''' negative.
    ''' </summary>
    Public Sub SetWaitCursor(ByVal bOn As Boolean)
        If bOn Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            m_nCursorCount = m_nCursorCount + 1
        Else
            m_nCursorCount = m_nCursorCount - 1
            If m_nCursorCount <= 0 Then
                m_nCursorCount = 0
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End If
        End If
    End Sub
    ''' <summary>
    ''' The report and the viewer are disposed once the dialog returns, so callers must not use rpt
    ''' after this call.
    ''' </summary>
    Public Sub ShowReport(ByVal rpt As DataDynamics.ActiveReports.ActiveReport, ByVal szCaption As String)
        ' This procedure shows the report in a viewer.
        ' On NT based platforms we set the size to maximum
        ' Otherwise we expand the window to the entire desktop and allow the user to use
        ' the control box functionality

        Dim rectScreen As Rectangle

        Dim nXBorderSize As Integer
        Dim nYBorderSize As Integer

        Dim frmView As frmViewer

        frmView = New frmViewer(rpt, szCaption, True)

        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            ' If running in Windows 2000 or Windows XP Professional the maximum size of a window deos
            ' not cover the main menu or corners of the screen.  In this case we want to set the window
            ' to the maximum size.  Otherwise we expand the window to the maximum available size.  The 
            ' advantage of expanding is that it gives the user greater access to scroll buttons etc.
            frmView.WindowState = FormWindowState.Maximized
        Else
            ' Sizing to the working area fills the screen without covering the taskbar.
            With frmView
                .WindowState = FormWindowState.Normal
                rectScreen = Screen.PrimaryScreen.WorkingArea
                .Location = New Point(rectScreen.Left, rectScreen.Top)
                .Size = New Size(rectScreen.Width, rectScreen.Height)
                ' Mono scales a form by its font when it loads (AutoScaleBaseSize), which would
                ' push this size past the screen and the toolbar's Export button off it.
                .AutoScale = False

            End With

        End If

        GARMEREX.Infrastructure.Utilities.Forms.SetupModalDialog(frmView, True, Nothing)

        rpt.Dispose()
        rpt = Nothing
        frmView.Close()
        frmView.Dispose()
        frmView = Nothing

    End Sub
#End Region
End Module
