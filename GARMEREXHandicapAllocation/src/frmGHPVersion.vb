' A dialog that lets the user choose a GHP type, listing only the types whose constructor flag is
' True. Each entry shows the enum's description and stores the enum member name as its value,
' which Version parses back into the enum once the caller sees OK.
Imports GARMEREX.Infrastructure.Controls
Imports GARMEREX.Infrastructure.Utilities

Public Class frmGHPVersion

    Public Sub New(ByVal b2005 As Boolean, ByVal b2004 As Boolean, ByVal b2003 As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        SetupForm(b2005, b2004, b2003)
    End Sub

    Private Sub SetupForm(ByVal b2005 As Boolean, ByVal b2004 As Boolean, ByVal b2003 As Boolean)
        ' Points the help provider at the application's help file and opens its table of contents
        ' when help is requested on this form.
        hlp.HelpNamespace = g_objHelp.HelpFile
        hlp.SetShowHelp(Me, True)
        hlp.SetHelpNavigator(Me, HelpNavigator.TableOfContents)
        If b2005 Then
            Me.cboVersion.AddItem(EnumeratedTypeGetDescription(CGHPInterface.GHPType.GHP2005), CGHPInterface.GHPType.GHP2005.ToString)
        End If
        If b2004 Then
            Me.cboVersion.AddItem(EnumeratedTypeGetDescription(CGHPInterface.GHPType.GHP2004), CGHPInterface.GHPType.GHP2004.ToString)
        End If
        If b2003 Then
            Me.cboVersion.AddItem(EnumeratedTypeGetDescription(CGHPInterface.GHPType.GHP2003), CGHPInterface.GHPType.GHP2003.ToString)
        End If
        ' Preselects the first entry added, which is the newest enabled type because entries are
        ' added from 2005 down.
        Me.cboVersion.SelectedIndex = 0
    End Sub

    Public ReadOnly Property Version() As CGHPInterface.GHPType
        Get
            ' The stored value is the member name, so "GHP2004" parses back to GHPType.GHP2004.
            Return [Enum].Parse(GetType(CGHPInterface.GHPType), Me.cboVersion.Value)
        End Get
    End Property

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Setting DialogResult closes a form shown with ShowDialog and returns this result to the
        ' caller.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub frmGHPVersion_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        ' Marks the event handled according to what ShowContextHelp returns.
        hlpevent.Handled = g_objHelp.ShowContextHelp(Me)
        Application.DoEvents()
    End Sub

End Class
