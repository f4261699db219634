' Example of the library's Scorecard control: an 18-hole card whose course handicap and layout
' can be changed, with the gross and ESC totals shown as scores are typed.
Imports GARMEREX.CALSAVIA.Controls

Public Class ScorecardExample
    Inherits Form

    Private WithEvents txtCH As New TextBox With {.Text = "12", .Width = 40}
    Private WithEvents cboMode As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 150}
    Private lblTotals As New Label With {.AutoSize = True}
    Private WithEvents objCard As New Scorecard With {.Dock = DockStyle.Fill}
    ''' <summary>
    ''' Par and yardage for holes 1 to 18. A mode whose name ends in "Back" skips 9 entries, so the
    ''' card gets entries 9 to 17: pars 4,3,5,4,4,4,3,5,4.
    ''' </summary>
    Private m_anPars() As Integer = {4, 4, 3, 5, 4, 4, 3, 4, 5, 4, 3, 5, 4, 4, 4, 3, 5, 4}
    Private m_anYards() As Integer = {380, 410, 165, 520, 395, 360, 180, 420, 540, 400, 150, 505, 370, 430, 390, 200, 560, 415}

    Public Shared Sub Main()
        Application.Run(New ScorecardExample)
    End Sub

    Public Sub New()
        Dim pnlTop As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 32}

        Text = "Scorecard example"
        ClientSize = New Size(880, 380)
        pnlTop.Controls.AddRange(New Control() {New Label With {.Text = "Course handicap", .AutoSize = True}, txtCH _
                                 , New Label With {.Text = "Mode", .AutoSize = True}, cboMode, lblTotals})
        Controls.Add(objCard)
        ' The fill-docked card is added before the top panel so that the panel docks first and the
        ' card fills only the space below it.
        Controls.Add(pnlTop)
        ' The items are the enum names, so the selected text parses back to the mode. Setting
        ' SelectedItem raises SelectedIndexChanged, which loads pars, yards and handicap into the
        ' card.
        cboMode.Items.AddRange([Enum].GetNames(GetType(Scorecard.ScorecardModes)))
        cboMode.SelectedItem = objCard.Mode.ToString()
    End Sub

    Private Sub txtCH_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtCH.TextChanged
        Dim nCH As Integer
        ' Text that doesn't parse as an integer keeps the previous handicap, but the totals are
        ' still refreshed.
        If Integer.TryParse(txtCH.Text, nCH) Then objCard.CourseHandicap18 = nCH
        ShowTotals(Nothing, Nothing)
    End Sub

    Private Sub cboMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboMode.SelectedIndexChanged
        ' A back-nine card takes its nine holes from the first entries.
        Dim nSkip As Integer = If(cboMode.Text.EndsWith("Back"), 9, 0)
        objCard.Mode = CType([Enum].Parse(GetType(Scorecard.ScorecardModes), cboMode.Text), Scorecard.ScorecardModes)
        objCard.Pars = m_anPars.Skip(nSkip).ToArray()
        objCard.Yards = m_anYards.Skip(nSkip).ToArray()
        ' This reapplies the handicap after the mode and layout change and refreshes the totals.
        txtCH_TextChanged(Nothing, Nothing)
    End Sub

    Private Sub ShowTotals(ByVal sender As Object, ByVal e As EventArgs) Handles objCard.ScoreChanged
        lblTotals.Text = String.Format("Gross {0}   ESC {1}   Card completed: {2}", objCard.GrossTotal, objCard.ESCTotal, objCard.CardCompleted())
    End Sub

End Class
