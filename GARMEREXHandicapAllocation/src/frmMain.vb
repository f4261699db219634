' Main window of the handicap allocation utility. On construction it loads the saved settings,
' picks the data file, loads it into the shared g_objData and refreshes the counts and enabled
' groups from that data. Each button opens a modal dialog, runs a calculation or imports data, and
' calls SetupDisplay afterwards so the labels and groups match g_objData. m_bLoading stops the
' holes combo from writing back to g_objData while setup fills it. The HA2002 import reads an
' Access database over OLE DB, clears the shared data, and then adds scores, group A and B course
' handicaps, the first tee and that tee's holes before one final Update.
Imports System.Text

Public Class frmMain
    ''' <summary>
    ''' Holds the last data file path; SetupForm loads it, LoadDataFile creates it if needed and
    ''' saves it after each load that does not throw.
    ''' </summary>
    Private m_objSettings As CSettings
    ''' <summary>
    ''' True only while SetupForm runs, so cboHoles_SelectedIndexChanged leaves g_objData alone when
    ''' the combo is filled or set from the data.
    ''' </summary>
    Private m_bLoading As Boolean

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Must follow InitializeComponent because SetupForm uses the form's controls.
        SetupForm()
    End Sub

#Region " Form Methods "
    Private Sub SetupForm()
        m_bLoading = True
        hlp.HelpNamespace = g_objHelp.HelpFile
        hlp.SetShowHelp(Me, True)
        hlp.SetHelpNavigator(Me, HelpNavigator.TableOfContents)

        ' Filling the combo can raise SelectedIndexChanged; while m_bLoading is set, the handler
        ' only updates cmdHA2002.Enabled.
        cboHoles.LoadFromEnum(GetType(CData.HolesUsed), True)

        Dim szVersion As String
        ' When the configured version is empty, the designer's title is kept.
        szVersion = System.Configuration.ConfigurationSettings.AppSettings(gc_szVersionKey)
        If Not GARMEREX.Infrastructure.Utilities.General.StringEmpty(szVersion) Then
            Me.Text = String.Format("GARMEREX Handicap Allocation Utility {0}", szVersion)
        End If

        m_objSettings = CSettings.Load()

        ' A saved path wins; otherwise the default file name in the application folder is used.
        If Not GARMEREX.Infrastructure.Utilities.General.StringEmpty(m_objSettings.DataFile) Then
            txtFile.Text = m_objSettings.DataFile
        Else
            txtFile.Text = IO.Path.Combine(g_szAppPath, gc_szFile)
        End If

        ' Runs while m_bLoading is still True, so SetupDisplay setting cboHoles.Value does not
        ' trigger an Update.
        LoadDataFile()

        m_bLoading = False
    End Sub

    ''' <summary>
    ''' The first call constructs g_objData from the path; later calls reload the same object. If
    ''' loading throws, the exception propagates before the settings are saved, and the Finally
    ''' still restores the cursor.
    ''' </summary>
    Private Sub LoadDataFile()
        Try
            SetWaitCursor(True)

            If g_objData Is Nothing Then
                g_objData = New CData(txtFile.Text)
            Else
                g_objData.Load(txtFile.Text)
            End If

            If m_objSettings Is Nothing Then
                m_objSettings = New CSettings
            End If

            ' Saving here makes the next start reopen the file that loaded last.
            m_objSettings.DataFile = txtFile.Text
            m_objSettings.Save()

            SetupDisplay()
        Finally
            SetWaitCursor(False)
        End Try
    End Sub

    ''' <summary>
    ''' Reads g_objData without a null check, so it is only called after LoadDataFile has created
    ''' it.
    ''' </summary>
    Private Sub SetupDisplay()
        Dim bEnableCalcGroup As Boolean
        bEnableCalcGroup = g_objData.OKToCalculate()
        grpCalc.Enabled = bEnableCalcGroup
        ' The display group is enabled only when results exist; the calculate buttons call this
        ' before DisplayResults so it turns on after a first calculation.
        grpDisplay.Enabled = g_objData.ResultsExist()

        ' Setting Value can raise SelectedIndexChanged; outside loading the handler skips Update
        ' because the value already equals g_objData.Holes.
        cboHoles.Value = g_objData.Holes.ToString()

        lblScores.Text = g_objData.ScoresCount().ToString()
        If g_objData.TeeEntered() Then
            lblTees.Text = "Yes"
        Else
            lblTees.Text = "No"
        End If
    End Sub

    Private Sub DisplayResults()
        Dim frm As frmResults
        frm = New frmResults

        ' Shows frmResults modally with this form as owner; the result is ignored.
        GARMEREX.Infrastructure.Utilities.Forms.SetupModalDialog(frm, True, Me)
    End Sub

    ''' <summary>
    ''' Returns True only after a full import. It returns False when the companion file is missing,
    ''' and also when the dialog is cancelled, because a Function that ends without Return yields
    ''' False.
    ''' </summary>
    Private Function ImportFromHA2002() As Boolean
        Dim szFile As String
        Dim bWaitCursor As Boolean
        Dim objDiag As System.Windows.Forms.OpenFileDialog
        Dim szPlayerFinderDB As String
        Dim szConnect As String
        Dim objDT As DataTable
        Dim objGroupDT As DataTable

        Try
            ' Disabled for the whole import; the Finally re-enables both on every exit, including
            ' the early Return.
            Me.pnlButtons.Enabled = False
            Me.grpEnter.Enabled = False

            objDiag = Me.dlgFile
            With objDiag
                .AddExtension = True
                .CheckPathExists = True
                .CheckFileExists = True
                .DefaultExt = "MDB"
                .FileName = gc_szHA2002File
                .Filter = String.Format("Handicap Allocation 2002.2A Files ({0})|{0}|Microsoft Access Databases (*.mdb)|*.mdb|All Files (*.*)|*.*", gc_szHA2002File)
                .FilterIndex = 1
                .RestoreDirectory = True
                .Title = "Select Handicap Allocation 2002.2A Data File"
                Select Case .ShowDialog()
                    ' On any other result szFile stays empty and nothing is imported.
                    Case DialogResult.OK, DialogResult.Yes : Application.DoEvents()
                        szFile = .FileName
                End Select
            End With

            If Not GARMEREX.Infrastructure.Utilities.General.StringEmpty(szFile) Then
                ' The companion GARMEREX.SDB is looked for beside the chosen data file first and
                ' in the application folder second. If neither has it, the import stops before
                ' anything is cleared.
                szPlayerFinderDB = IO.Path.Combine(IO.Path.GetDirectoryName(szFile), gc_szSecurityFile)
                If Not System.IO.File.Exists(szPlayerFinderDB) Then
                    szPlayerFinderDB = IO.Path.Combine(g_szAppPath, gc_szSecurityFile)
                    If Not System.IO.File.Exists(szPlayerFinderDB) Then
                        MessageBox.Show(String.Format("{0} could not be found in the directory of the data file or in the application directory.  Please place it in one of those locations and try again.", gc_szSecurityFile), gc_szApplication, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                End If

                SetWaitCursor(True)
                ' Lets the Finally reset the cursor only when it was set, so an early exit leaves
                ' the cursor untouched.
                bWaitCursor = True
                szConnect = GARMEREX.Infrastructure.ADO.OLEDB.BuildAccessConnectString(szFile, szPlayerFinderDB, "<user>", "<password>")

                ' Clearing happens only after the file was chosen and the companion file found.
                g_objData.Clear()

                Dim objSQL As StringBuilder
                objSQL = New System.Text.StringBuilder

                With objSQL
                    ' Builds "SELECT CH, Hole1,...,Hole18,ExternalScoreID FROM Scores WHERE CH IS
                    ' NOT NULL"; the comma after Hole18 lets ExternalScoreID follow directly, and
                    ' rows without CH are skipped.
                    .AppendFormat("SELECT {0}, ", "CH")

                    Dim i As Integer
                    For i = 1 To 18
                        .AppendFormat("Hole{0}", i)
                        .Append(",")
                    Next i

                    .Append("ExternalScoreID ")

                    .Append(" FROM Scores")
                    .AppendFormat(" WHERE {0} IS NOT NULL ", "CH")
                End With

                objDT = GARMEREX.Infrastructure.ADO.OLEDB.PopulateDataTable(objSQL.ToString(), szConnect)
                Dim r As DataRow

                For Each r In objDT.Rows
                    ' Declared inside the loop, so each row gets a fresh 18-element array (indices
                    ' 0 to 17).
                    Dim aryScores(17) As Integer
                    Dim i As Integer
                    Dim iScore As Integer
                    Dim iExternalID As Integer

                    For i = 1 To 18
                        ' Hole i goes to index i - 1, for example Hole1 to 0 and Hole18 to 17.
                        ' Every hole column must hold a value, because Convert.ToInt32 throws on
                        ' DBNull; only ExternalScoreID has a fallback.
                        iScore = Convert.ToInt32(r.Item(String.Format("Hole{0}", i)))
                        aryScores(i - 1) = iScore
                    Next i

                    ' Reset for every row so a null ExternalScoreID passes 0 instead of the
                    ' previous row's value.
                    iExternalID = 0

                    If Not r.IsNull("ExternalScoreID") Then
                        iExternalID = Convert.ToInt32(r("ExternalScoreID"))
                    End If

                    g_objData.ScoresAddOrEdit(iExternalID, Convert.ToInt32(r("CH")), aryScores)
                Next

                ' Each letter gets its own DISTINCT CH query; the StringBuilder is reused by
                ' setting Length to 0.
                Dim aryGroup As Char() = New Char() {"A"c, "B"c}
                Dim c As Char
                For Each c In aryGroup
                    With objSQL
                        .Length = 0
                        .AppendFormat(" SELECT DISTINCT {0} ", "CH")
                        .Append("   FROM Scores ")
                        .AppendFormat(" WHERE {0} IS NOT NULL ", "CH")
                        ' The letter comes only from the fixed array, so only 'A' or 'B' is placed
                        ' in the SQL.
                        .AppendFormat(" AND [Group] = '{0}'", c)
                    End With

                    objGroupDT = GARMEREX.Infrastructure.ADO.OLEDB.PopulateDataTable(objSQL.ToString(), szConnect)

                    For Each r In objGroupDT.Rows
                        If c = "A"c Then
                            g_objData.GroupAAdd(Convert.ToInt32(r("CH")))
                        Else
                            g_objData.GroupBAdd(Convert.ToInt32(r("CH")))
                        End If
                    Next
                Next

                Dim objTeeDT As DataTable
                Dim objTeeHolesDT As DataTable
                With objSQL
                    .Length = 0
                    .Append(" SELECT TeeID, TeeName, Gender FROM Tee")
                End With

                objTeeDT = GARMEREX.Infrastructure.ADO.OLEDB.PopulateDataTable(objSQL.ToString(), szConnect)
                ' Only the first Tee row is used and any other tees are ignored; it is added with
                ' 0 for both numeric arguments.
                If Not objTeeDT Is Nothing AndAlso objTeeDT.Rows.Count > 0 Then
                    Dim iTeeID As Integer
                    Dim objTee As DataRow
                    Dim eGender As TeeGender
                    objTee = objTeeDT.Rows(0)
                    ' Only "M" in any case gives Male; anything else, including a null Gender that
                    ' ToString turns into an empty string, gives Female.
                    If objTee("Gender").ToString().ToUpper() = "M" Then
                        eGender = TeeGender.Male
                    Else
                        eGender = TeeGender.Female
                    End If
                    iTeeID = Convert.ToInt32(objTee("TeeID"))
                    g_objData.TeeAddOrEdit(objTee("TeeName").ToString(), 0, eGender, 0)

                    With objSQL
                        .Length = 0
                        .Append("SELECT Hole, Par, HCP, Yards")
                        .Append("  FROM TeeHoles")
                        ' Holes are limited to the first tee's TeeID.
                        .AppendFormat(" WHERE TeeID = {0}", iTeeID)
                    End With

                    objTeeHolesDT = GARMEREX.Infrastructure.ADO.OLEDB.PopulateDataTable(objSQL.ToString(), szConnect)
                    Dim objRow As DataRow
                    Dim iHole, iPar, iHCP, iYards As Integer
                    For Each objRow In objTeeHolesDT.Rows
                        iHole = Convert.ToInt32(objRow("Hole"))
                        ' A null Par, HCP or Yards becomes 0, while Hole must always hold a value.
                        If objRow.IsNull("Par") Then
                            iPar = 0
                        Else
                            iPar = Convert.ToInt32(objRow("Par"))
                        End If
                        If objRow.IsNull("HCP") Then
                            iHCP = 0
                        Else
                            iHCP = Convert.ToInt32(objRow("HCP"))
                        End If
                        If objRow.IsNull("Yards") Then
                            iYards = 0
                        Else
                            iYards = Convert.ToInt32(objRow("Yards"))
                        End If
                        g_objData.TeeHoleAddOrEdit(iHole, iPar, iHCP, iYards)
                    Next
                End If

                ' Called once, after all scores, groups, the tee and its holes have been added.
                g_objData.Update()

                Return True
            End If
        Finally
            Me.pnlButtons.Enabled = True
            Me.grpEnter.Enabled = True
            If bWaitCursor Then SetWaitCursor(False)
        End Try
    End Function
#End Region

#Region " Form Events "
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub frmMain_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        ' Marks the event handled only when ShowContextHelp reports success.
        hlpevent.Handled = g_objHelp.ShowContextHelp(Me)
        Application.DoEvents()
    End Sub

    Private Sub cmdFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFile.Click
        Dim objDiag As OpenFileDialog
        objDiag = dlgFile
        With objDiag
            .AddExtension = True
            .CheckPathExists = True
            ' False so a name not yet on disk is accepted and passed to LoadDataFile.
            .CheckFileExists = False
            .DefaultExt = "hcpalloc"
            .FileName = txtFile.Text
            .Filter = "Handicap Allocation Files (*.hcpalloc)|*.hcpalloc|All Files (*.*)|*.*"
            .FilterIndex = 1
            .RestoreDirectory = True
            .Title = "Select Allocation Data File"
            Select Case .ShowDialog()
                Case DialogResult.OK, DialogResult.Yes : Application.DoEvents()
                    txtFile.Text = .FileName
                    LoadDataFile()
            End Select
        End With
    End Sub

    Private Sub cmdGHP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGHP.Click
        Dim frm As frmImportGHP
        frm = New frmImportGHP

        ' If the connection failed, the form is closed and disposed without ever being shown.
        If frm.LoadedOK() Then
            Dim bOK As Boolean
            ' The counts are refreshed only when the dialog ends with OK.
            bOK = (GARMEREX.Infrastructure.Utilities.Forms.SetupModalDialog(frm, True, Me) = DialogResult.OK)

            If bOK Then
                SetupDisplay()
            End If
        Else
            MessageBox.Show("A Connection to the GARMEREX Handicap Program could not be established.", gc_szApplication, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            frm.Close()
            frm.Dispose()
            frm = Nothing
        End If
    End Sub

    Private Sub cmdScores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdScores.Click
        Dim frm As frmAddScores
        frm = New frmAddScores

        If GARMEREX.Infrastructure.Utilities.Forms.SetupModalDialog(frm, True, Me) = DialogResult.OK Then
            Application.DoEvents()
            SetupDisplay()
        End If
    End Sub

    Private Sub cmdCalcRegression_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcRegression.Click
        ' Runs with no dialog; SetupDisplay comes first so the display group reflects the new
        ' results before they are shown.
        Call CCalculate.CalculateRegression()
        SetupDisplay()
        DisplayResults()
    End Sub

    Private Sub cmdDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDisplay.Click
        DisplayResults()
    End Sub

    Private Sub cmdCalcELDETIA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcELDETIA.Click
        Dim objELDETIA As frmELDETIAMethod
        objELDETIA = New frmELDETIAMethod

        ' Results are shown only when the ELDETIA dialog ends with OK.
        If GARMEREX.Infrastructure.Utilities.Forms.SetupModalDialog(objELDETIA, True, Me) = DialogResult.OK Then
            Application.DoEvents()
            SetupDisplay()
            DisplayResults()
        End If
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        Dim bOK As Boolean
        ' Clears g_objData only on Yes; No leaves everything unchanged.
        bOK = (MessageBox.Show("Would you like to clear all of the data?", gc_szApplication, MessageBoxButtons.YesNo) = DialogResult.Yes)

        If bOK Then
            g_objData.Clear()
            SetupDisplay()
        End If
    End Sub

    Private Sub cmdTee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTee.Click
        Dim objTee As frmAddTees
        objTee = New frmAddTees
        If GARMEREX.Infrastructure.Utilities.Forms.SetupModalDialog(objTee, True, Me) = DialogResult.OK Then
            Application.DoEvents()
            SetupDisplay()
        End If
    End Sub

    Private Sub cmdTPP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTPP.Click
        Dim frm As frmImportTPP
        frm = New frmImportTPP

        If frm.LoadedOK() Then
            Dim bOK As Boolean
            bOK = (GARMEREX.Infrastructure.Utilities.Forms.SetupModalDialog(frm, True, Me) = DialogResult.OK)

            If bOK Then
                SetupDisplay()
            End If
        Else
            MessageBox.Show("A Connection to the Tournament Pairing Program could not be established.", gc_szApplication, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            frm.Close()
            frm.Dispose()
            frm = Nothing
        End If
    End Sub

    Private Sub cmdHA2002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHA2002.Click
        If ImportFromHA2002() Then
            SetupDisplay()
        End If
    End Sub

    Private Sub cboHoles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHoles.SelectedIndexChanged
        Dim eHoles As CData.HolesUsed

        ' SelectedIndex is -1 when nothing is selected, and then nothing changes.
        If cboHoles.SelectedIndex >= 0 Then
            ' Parses the combo value as a HolesUsed name or number.
            eHoles = [Enum].Parse(GetType(CData.HolesUsed), cboHoles.Value)
            ' Writes and updates only outside loading, when data exists and the choice differs, so
            ' re-selecting the same value never calls Update.
            If Not m_bLoading AndAlso Not g_objData Is Nothing AndAlso g_objData.Holes <> eHoles Then
                g_objData.Holes = eHoles
                g_objData.Update()
            End If

            ' Runs even during loading; the HA2002 import is enabled only for Holes18, since it
            ' always reads Hole1 to Hole18.
            cmdHA2002.Enabled = (eHoles = CData.HolesUsed.Holes18)
        End If
    End Sub
#End Region

End Class
