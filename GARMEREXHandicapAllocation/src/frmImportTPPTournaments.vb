''' <summary>
''' Tournament picker shown modally by the TPP import form. The constructor loads all tournaments
''' from the given connection into the list and preselects the first. OK is enabled only while an
''' item is selected. OK or a double-click closes the dialog with OK, after which Tournament returns
''' the chosen entry.
''' </summary>
Public Class frmImportTPPTournaments
    Inherits GARMEREX.Infrastructure.Utilities.frmTemplateButtonsOnBottom

#Region " MEMBER VARIABLES "
    Private m_objTPP As CTPPInterface
    Private m_objTournaments() As CTPPInterface.TournamentList
#End Region

    Public Sub New(ByVal objTPP As CTPPInterface)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        SetupForm(objTPP)
    End Sub

    Private Sub SetupForm(ByVal objTPP As CTPPInterface)
        Try
            SetWaitCursor(True)
            m_objTPP = objTPP
            ' The connection is borrowed; the importing form keeps ownership and disposes it.
            m_objTournaments = m_objTPP.GetTournamentList
            If Not m_objTournaments Is Nothing Then
                Dim objTournament As CTPPInterface.TournamentList
                For Each objTournament In m_objTournaments
                    With objTournament
                        ' Each entry stores the tournament ID as a string value, which Tournament
                        ' converts back for matching.
                        Me.lstTournament.AddItem(.Name, .ID.ToString)
                    End With
                Next
                If Me.lstTournament.Items.Count > 0 Then
                    Me.lstTournament.SelectedIndex = 0
                End If
            End If
            EnableOK()
        Finally
            SetWaitCursor(False)
        End Try
    End Sub

    Private Sub EnableOK()
        Me.cmdOK.Enabled = Me.lstTournament.SelectedIndex >= 0
    End Sub

    ''' <summary>
    ''' Returns the tournament whose ID equals the selected list value. When nothing is selected or
    ''' no ID matches, it returns a new empty TournamentList.
    ''' </summary>
    Public Function Tournament() As CTPPInterface.TournamentList
        Dim objRet As New CTPPInterface.TournamentList
        If Not m_objTournaments Is Nothing And Me.lstTournament.SelectedIndex >= 0 Then
            Dim objTournament As CTPPInterface.TournamentList
            For Each objTournament In m_objTournaments
                If Convert.ToInt32(Me.lstTournament.Value) = objTournament.ID Then
                    Return objTournament
                End If
            Next
        End If
        Return objRet
    End Function

    Private Sub lstTournament_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTournament.SelectedIndexChanged
        EnableOK()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Setting DialogResult closes the modal dialog with that result.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' A double-click accepts only when an item is selected.
    ''' </summary>
    Private Sub lstTournament_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTournament.DoubleClick
        If Me.lstTournament.SelectedIndex >= 0 Then
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
End Class
