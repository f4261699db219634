' Opens topics in a compiled HTML Help file for the active form, using an XML map from form type
' names to numeric topic IDs. The constructor resolves both paths against the startup folder,
' taking them from appSettings or falling back to gc_szHelpFile, and loads the map into a
' DataTable keyed by form name. ShowContextHelp works out the form, finds its row and passes the
' topic to the native HtmlHelp call.
Option Strict On
Option Explicit On

Imports System.Configuration
Imports System.IO
Imports System.Data
Imports System.Windows.Forms
Imports System.Globalization
Imports System.Xml

Public Class CContextSensitiveHelp

    ''' <summary>
    ''' HtmlHelp command that opens the topic mapped to the numeric context ID passed as the data
    ''' argument.
    ''' </summary>
    Private Const HH_HELP_CONTEXT As Integer = 15
    Declare Unicode Function HtmlHelp Lib "hhctrl.ocx" Alias "HtmlHelpW" (ByVal hwnd As IntPtr, ByVal filename As String, ByVal cmd As Integer, ByVal data As Integer) As IntPtr

    Private m_szHelpFile As String
    Private m_szContextFile As String
    Private m_dtHelp As DataTable
    Private Const mc_szTableName As String = "Help"
    Private Const mc_szColumnNameForm As String = "Form"
    Private Const mc_szColumnNameTopic As String = "Topic"

    Public Property HelpFile() As String
        Get
            Return m_szHelpFile
        End Get
        Set(ByVal Value As String)
            m_szHelpFile = Value
        End Set
    End Property

    Public Property ContextFile() As String
        Get
            Return m_szContextFile
        End Get
        Set(ByVal Value As String)
            m_szContextFile = Value
            ' The map is reloaded so it matches the new path. HelpFile needs no such step because
            ' its path is read only when help is shown.
            LoadContextInformation()
        End Set
    End Property


    Public Sub New()

        'All pathed to application startup path
        Dim szHelpFile As String = ConfigurationSettings.AppSettings(gc_szHelpFileKey)
        If szHelpFile Is Nothing OrElse szHelpFile.Length = 0 Then szHelpFile = gc_szHelpFile
        m_szHelpFile = Path.Combine(Application.StartupPath, szHelpFile)

        Dim szContextFile As String = ConfigurationSettings.AppSettings(gc_szHelpFileContextKey)
        If szContextFile Is Nothing OrElse szContextFile.Length = 0 Then szContextFile = String.Format("{0}.xml", Path.GetFileNameWithoutExtension(gc_szHelpFile))
        m_szContextFile = Path.Combine(Application.StartupPath, szContextFile)

        LoadContextInformation()
    End Sub


#Region "Context sensitive help"

    Private Sub LoadContextInformation()

        If File.Exists(m_szContextFile) Then
            Try
                m_dtHelp = Nothing

                Dim dsHelp As New DataSet
                Dim xrs As New XmlReaderSettings
                xrs.DtdProcessing = DtdProcessing.Prohibit
                xrs.XmlResolver = Nothing
                Using xr As XmlReader = XmlReader.Create(m_szContextFile, xrs)
                    dsHelp.ReadXml(xr)
                End Using

                ' Only a table named Help is used. Its copy is keyed on Form so ShowContextHelp
                ' can use Rows.Find. Duplicate Form values make setting that key throw, and the
                ' catch then leaves no map.
                If dsHelp.Tables.Contains(mc_szTableName) Then
                    'Copy the table
                    m_dtHelp = dsHelp.Tables(mc_szTableName).Copy

                    'Set the form column as primary key
                    m_dtHelp.PrimaryKey = New DataColumn() {m_dtHelp.Columns(mc_szColumnNameForm)}
                End If

            Catch ex As Exception
                m_dtHelp = Nothing
            End Try
        Else
            m_dtHelp = Nothing
        End If

    End Sub
    Public Function ShowContextHelp(ByVal frmHelpShow As Form) As Boolean
        'Try to get the child form of the MDI form
        Dim szForm As String
        ' The key is the full type name of the active MDI child when the given form is active and
        ' has one, otherwise of the given form. If another form such as a dialog is active, its
        ' name is used instead. With no active form the key stays Nothing and the result is False.
        If Not frmHelpShow Is Nothing AndAlso Not Form.ActiveForm Is Nothing Then
            If frmHelpShow.Equals(Form.ActiveForm) Then
                If Not frmHelpShow.ActiveMdiChild Is Nothing Then
                    szForm = frmHelpShow.ActiveMdiChild.GetType().FullName
                Else
                    szForm = frmHelpShow.GetType().FullName
                End If
            Else
                szForm = Form.ActiveForm.GetType().FullName
            End If
        End If

        ' Any ShowForm value shows the lookup key, which is the text a Form entry in the context
        ' file must match.
        If Not ConfigurationSettings.AppSettings("ShowForm") Is Nothing Then
            MessageBox.Show(szForm)
        End If

        If Not m_dtHelp Is Nothing AndAlso Not szForm Is Nothing AndAlso szForm.Length > 0 Then
            Dim dr As DataRow = m_dtHelp.Rows.Find(szForm)

            If dr Is Nothing Then
                Return False
            Else
                Dim dblTopic As Double
                Dim szTopic As String = dr(mc_szColumnNameTopic).ToString()

                ' NumberStyles.Integer accepts surrounding spaces and a sign, so a Topic of " 42 "
                ' passes and converts to 42. Text such as 4.2 fails, and nothing is shown.
                If Not szTopic Is Nothing AndAlso szTopic.Length > 0 AndAlso Double.TryParse(szTopic, NumberStyles.Integer, CultureInfo.CurrentCulture, dblTopic) Then
                    'Call help
                    Try
                        ' A topic outside the Integer range or an error from the call falls to the
                        ' Catch. Every path that misses Return True ends with the default False.
                        HtmlHelp(IntPtr.Zero, m_szHelpFile, HH_HELP_CONTEXT, Convert.ToInt32(szTopic))
                        Return True
                    Catch ex As Exception
                    End Try
                End If
            End If
        End If

    End Function

#End Region

End Class
