' A dialog for editing one tee's name, gender and per-hole par, yards and handicap values, read
' from and written back to the shared g_objData object. SetupForm copies the stored hole rows into
' arrays and hands them to the scorecard control sdData. Every name or scorecard change re-runs
' EnableOK, which decides whether OK can be pressed. On OK, Save writes the tee, replaces its hole
' rows with one row per hole and calls Update, and only then does the dialog close with OK.
Option Explicit On

Imports GARMEREX.Infrastructure.Utilities.General
Imports GARMEREX.CALSAVIA.Controls

Public Class frmAddTees

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Call SetupForm()
    End Sub

	Private Sub SetupForm()
		Call SetWaitCursor(True)

		hlp.HelpNamespace = g_objHelp.HelpFile
		hlp.SetShowHelp(Me, True)
		hlp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)

		cboGender.LoadFromEnum(GetType(TeeGender), True)
		cboGender.Value = g_objData.TeeGender.ToString()
		txtName.Text = g_objData.TeeName

		Dim nHoles As CData.HolesUsed = g_objData.Holes
		Dim nHole As Integer

		If nHoles = CData.HolesUsed.Holes9 Then
			' A nine-hole card needs less width.
			Me.Width = 508
		End If

		Me.Height = 180

		' Each array gets as many elements as the numeric value of nHoles, and each element starts
		' at 0.
		Dim nPar() As Integer = New Integer(nHoles - 1) {}
		Dim nYards() As Integer = New Integer(nHoles - 1) {}
		Dim nHCP() As Integer = New Integer(nHoles - 1) {}

		If Not g_objData.TeeHoles Is Nothing Then
			For Each row As DataRow In g_objData.TeeHoles.Rows
				nHole = CInt(row(CData.DataColumnTeeHoleHole))
				' Rows whose hole number falls outside 1 to nHoles are skipped, so indexing cannot
				' overrun the arrays. Holes with no row or a null value keep 0.
				If nHole >= 1 AndAlso nHole <= nHoles Then
					If Not row.IsNull(CData.DataColumnTeeHolePar) Then nPar(nHole - 1) = CInt(row(CData.DataColumnTeeHolePar))
					If Not row.IsNull(CData.DataColumnTeeHoleYards) Then nYards(nHole - 1) = CInt(row(CData.DataColumnTeeHoleYards))
					If Not row.IsNull(CData.DataColumnTeeHoleHCP) Then nHCP(nHole - 1) = CInt(row(CData.DataColumnTeeHoleHCP))
				End If
			Next
		End If

		If nHoles = CData.HolesUsed.Holes18 Then
			sdData.Holes = ScorecardData.ScorecardHoles.Holes18
		Else
			sdData.Holes = ScorecardData.ScorecardHoles.Holes9
		End If
		sdData.Par = nPar
		sdData.Yards = nYards
		sdData.HCP = nHCP

		EnableOK()

		Call SetWaitCursor(False)
	End Sub

	''' <summary>
	''' This returns True when no element is positive, and also for an empty array. For example,
	''' {0,0,-1} gives True, while {0,3} gives False.
	''' </summary>
	Private Function ArrayEmpty(ByVal nValue As Integer()) As Boolean
		Dim bAns As Boolean = True
		Dim nData As Integer

		For Each nData In nValue
			If nData > 0 Then
				bAns = False
				Exit For
			End If
		Next

		Return bAns
	End Function

	Private Sub EnableOK()
		Dim bEnable As Boolean = Not StringEmpty(txtName.Text)

		' Par must be complete and contain at least one positive value. Yards and handicap pass if
		' the control reports them complete or if they are left wholly unfilled, with no positive
		' value.
		If bEnable Then bEnable = sdData.CardCompletedPar AndAlso Not ArrayEmpty(sdData.Par)
		If bEnable Then bEnable = (sdData.CardCompletedYards OrElse ArrayEmpty(sdData.Yards))
		If bEnable Then bEnable = (sdData.CardCompletedHCP OrElse ArrayEmpty(sdData.HCP))
		cmdOK.Enabled = bEnable
	End Sub

	Private Function GetGender() As TeeGender
		Dim tg As TeeGender

		' When nothing is selected, the default value of TeeGender is returned.
		If cboGender.SelectedIndex >= 0 Then tg = CInt(System.Enum.Parse(GetType(TeeGender), cboGender.Value))

		Return tg
	End Function

	Private Function Save() As Boolean
		Dim bResult As Boolean
		Dim nHoles As CData.HolesUsed
		Dim nPar() As Integer = sdData.Par
		Dim nHCP() As Integer = sdData.HCP
		Dim nYards() As Integer = sdData.Yards
		Dim nHole As Integer

		' There is no Catch, so a failure propagates out of Save and through cmdOK_Click. Finally
		' still restores the cursor and the buttons.
		Try
			Call SetWaitCursor(True)
			pnlButtons.Enabled = False

			g_objData.TeeAddOrEdit(txtName.Text, g_objData.TeeExternalID, GetGender(), g_objData.TeeSlope)
			' The hole rows are cleared first, so the stored rows end up being exactly the ones
			' added below.
			g_objData.TeeHoleClear()

			nHoles = g_objData.Holes
			' The hole count is read again from g_objData here. The sdData arrays must have at
			' least that many elements.
			For nHole = 0 To nHoles - 1
                g_objData.TeeHoleAddOrEdit(nHole + 1, nPar(nHole), nHCP(nHole), nYards(nHole))
            Next

			g_objData.Update()
			bResult = True
		Finally
			Call SetWaitCursor(False)
			pnlButtons.Enabled = True
		End Try

		Return bResult
	End Function

#Region " Events "

	Private Sub frmAddTees_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
		hlpevent.Handled = g_objHelp.ShowContextHelp(Me)
		Application.DoEvents()
	End Sub

	Private Sub sdData_YardsChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles sdData.YardsChange
		EnableOK()
	End Sub

	Private Sub sdData_ParChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles sdData.ParChange
		EnableOK()
	End Sub

	Private Sub sdData_HCPChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles sdData.HCPChange
		EnableOK()
	End Sub

	Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
		sdData.ClearAll()
		EnableOK()
	End Sub

	Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
		' Setting DialogResult on a modal form closes it.
		Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
	End Sub

	Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
		If Save() Then
			Me.DialogResult = System.Windows.Forms.DialogResult.OK
		End If
	End Sub


	Private Sub cboGender_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGender.SelectedIndexChanged
		' ScorecardData suggests par from yards by gender; this runs when SetupForm fills and sets
		' the combo as well as on every change.
		sdData.Gender = CType(GetGender(), ScorecardData.ScorecardGender)
	End Sub

	Private Sub txtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
		EnableOK()
	End Sub

#End Region

End Class
