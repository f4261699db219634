' Lets the user choose how the low and mid-high handicap groups are formed for the ELDETIA manual
' method, then runs that calculation. Each combo change refreshes its group's score count and
' average label and enables that group's setup button only for the custom choice. The setup
' buttons open a custom-group dialog and refresh that group's labels only when it returns OK. On
' OK, the counts are read back from the labels and checked, and only then is
' CCalculate.CalculateELDETIA run with both chosen methods and the dialog closed with OK.
Option Strict On
Option Explicit On 

Imports GARMEREX.Infrastructure.Utilities
Imports GARMEREX.Infrastructure.Utilities.Forms

Public Class frmELDETIAMethod
    Inherits GARMEREX.Infrastructure.Utilities.frmTemplateButtonsOnBottom

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        SetupForm()

    End Sub

    Private Sub SetupForm()

        SetWaitCursor(True)

        hlp.HelpNamespace = g_objHelp.HelpFile
        hlp.SetShowHelp(Me, True)
        hlp.SetHelpNavigator(Me, HelpNavigator.TableOfContents)

        cboMethodLow.LoadFromEnum(GetType(CCalculate.ELDETIAManualLowMethod), True)
        cboMethodHigh.LoadFromEnum(GetType(CCalculate.ELDETIAManualHighMethod), True)

        SetWaitCursor(False)

    End Sub

    ''' <summary>
    ''' With nothing selected this exits early and returns the enum's default value; otherwise the
    ''' combo's Value string is parsed back into the enum member.
    ''' </summary>
    Private Function GetLowMethod() As CCalculate.ELDETIAManualLowMethod
        If cboMethodLow.SelectedIndex < 0 Then Exit Function
        Return CType( _
            [Enum].Parse(GetType(CCalculate.ELDETIAManualLowMethod), cboMethodLow.Value) _
                , CCalculate.ELDETIAManualLowMethod)
    End Function


    Private Function GetHighMethod() As CCalculate.ELDETIAManualHighMethod
        If cboMethodHigh.SelectedIndex < 0 Then Exit Function
        Return CType( _
            [Enum].Parse(GetType(CCalculate.ELDETIAManualHighMethod), cboMethodHigh.Value) _
                , CCalculate.ELDETIAManualHighMethod)
    End Function


    ''' <summary>
    ''' An average at or above CData.CHNull is shown as CData.CHNullDisplay. Otherwise the second
    ''' format section applies to negatives and shows them with "+" and no minus sign, so -2.3
    ''' displays as "+2.3", 1.5 as "1.5" and zero as "0.0".
    ''' </summary>
    Private Sub CalculateLowStats()
        lblCountLow.Text = CCalculate.ELDETIALowCount(GetLowMethod).ToString
        Dim nCHAvg As Decimal
        nCHAvg = CCalculate.ELDETIALowCHAverage(GetLowMethod)
        If nCHAvg >= CData.CHNull Then
            lblCHLow.Text = CData.CHNullDisplay
        Else
            lblCHLow.Text = nCHAvg.ToString("0.0;+0.0;0.0")
        End If
    End Sub


    Private Sub CalculateHighStats()
        lblCountHigh.Text = CCalculate.ELDETIAHighCount(GetHighMethod).ToString
        Dim nCHAvg As Decimal
        nCHAvg = CCalculate.ELDETIAHighCHAverage(GetHighMethod)
        If nCHAvg >= CData.CHNull Then
            lblCHHigh.Text = CData.CHNullDisplay
        Else
            lblCHHigh.Text = nCHAvg.ToString("0.0;+0.0;0.0")
        End If
    End Sub


    Private Sub SetupLow()

        cmdSetupLow.Enabled = (GetLowMethod() = CCalculate.ELDETIAManualLowMethod.MethodCustom)
    
    End Sub

    Private Sub SetupHigh()

        cmdSetupHigh.Enabled = (GetHighMethod() = CCalculate.ELDETIAManualHighMethod.MethodCustom)

    End Sub

    ''' <summary>
    ''' Group.A refreshes the low labels and any other group the high labels. A dialog result other
    ''' than OK leaves the labels unchanged.
    ''' </summary>
    Private Sub SetupCustom(ByVal nGroup As frmELDETIAMethodCustom.Group)

        Dim frmCustom As New frmELDETIAMethodCustom(nGroup)

        If SetupModalDialog(frmCustom, True, Me) = Windows.Forms.DialogResult.OK Then

            If nGroup = frmELDETIAMethodCustom.Group.A Then
                CalculateLowStats()
            Else
                CalculateHighStats()
            End If

        End If


    End Sub


    ''' <summary>
    ''' Stats are refreshed before the setup button, so a switch to the custom method shows its
    ''' counts straight away.
    ''' </summary>
    Private Sub cboMethodLow_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMethodLow.SelectedIndexChanged
        CalculateLowStats()
        SetupLow()
    End Sub

    Private Sub cboMethodHigh_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMethodHigh.SelectedIndexChanged
        CalculateHighStats()
        SetupHigh()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The counts come from the label text that CalculateLowStats and CalculateHighStats set. A
    ''' zero count blocks closing, while 1 to 199 only asks for confirmation. The low group is
    ''' checked before the high group, and the calculation runs only after both checks pass.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        Dim nLowCount As Integer
        nLowCount = Convert.ToInt32(lblCountLow.Text)
        If nLowCount = 0 Then
            MessageBox.Show("Please set up your low handicap group to contain scores.", gc_szApplication, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf nLowCount < 200 Then
            If MessageBox.Show("The ELDETIA Handicap Manual Method recommends at least 200 scores for the low group.  Would you like to continue?", _
                 gc_szApplication, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        Dim nHighCount As Integer
        nHighCount = Convert.ToInt32(lblCountHigh.Text)
        If nHighCount = 0 Then
            MessageBox.Show("Please set up your mid-high handicap group to contain scores.", gc_szApplication, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf nHighCount < 200 Then
            If MessageBox.Show("The ELDETIA Handicap Manual Method recommends at least 200 scores for the high group.  Would you like to continue?", _
                 gc_szApplication, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        CCalculate.CalculateELDETIA(GetLowMethod, GetHighMethod)


        ' Setting DialogResult on this modal dialog closes it and reports OK to its caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Handled takes the result of ShowContextHelp, so the default help handling still runs when
    ''' that call returns False.
    ''' </summary>
    Private Sub frmELDETIAMethod_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        hlpevent.Handled = g_objHelp.ShowContextHelp(Me)
        Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub cmdSetupLow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetupLow.Click
        SetupCustom(frmELDETIAMethodCustom.Group.A)
    End Sub

    Private Sub cmdSetupHigh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetupHigh.Click
        SetupCustom(frmELDETIAMethodCustom.Group.B)
    End Sub
End Class
