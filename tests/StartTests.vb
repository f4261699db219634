Imports System.IO

Public Class StartTests

    Private Shared Function SettingsFiles() As String()
        ' The settings are looked for under XDG_CONFIG_HOME, in any subfolder.
        Dim szRoot As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
        Return Directory.GetFiles(szRoot, "CytaLio.dat", SearchOption.AllDirectories)
    End Function

    <Fact>
    Public Sub MainOpensTheRememberedDataFileAndShowsItsCounts()
        Dim szFile As String = NewDataFile()
        AddTeeAndScores(New Integer(,) {{10, 5, 4, 5, 4, 5, 4, 5, 4, 5, 4, 5, 4, 5, 4, 5, 4, 5, 4}, {20, 6, 5, 6, 5, 6, 5, 6, 5, 6, 5, 6, 5, 6, 5, 6, 5, 6, 5}})
        ' The open data is dropped so Main has to reopen the file from the saved settings.
        g_objData.Dispose()
        g_objData = Nothing
        Dim objSettings As New CSettings
        objSettings.DataFile = szFile
        objSettings.Save()

        RunWhenShown(Of frmMain)(AddressOf modMain.Main,
            Sub(frm)
                Assert.Equal("GARMEREX Handicap Allocation Utility 1.0", frm.Text)
                Assert.Equal(szFile, frm.txtFile.Text)
                Assert.Equal("2", frm.lblScores.Text)
                Assert.Equal("Yes", frm.lblTees.Text)
            End Sub)
        ' Main sets g_szAppPath to the startup folder and leaves g_objHelp as Nothing.
        Assert.Equal(Application.StartupPath, g_szAppPath)
        Assert.Equal(Nothing, g_objHelp)
    End Sub

    <Fact>
    Public Sub DamagedSettingsFileStillOpensTheMainWindowAndIsReplaced()
        NewDataFile()
        Dim objSettings As New CSettings
        ' The saved path is then made unreadable by overwriting every settings file with three
        ' bytes.
        objSettings.DataFile = "x"
        objSettings.Save()
        For Each szFile As String In SettingsFiles()
            File.WriteAllBytes(szFile, New Byte() {1, 2, 3})
        Next

        Using frm As New frmMain
            ' Since the settings can't be read, frmMain falls back to HCPAllocationData.hcpalloc
            ' in the application folder, with 0 scores and no tees.
            Assert.Equal(Path.Combine(g_szAppPath, "HCPAllocationData.hcpalloc"), frm.txtFile.Text)
            Assert.Equal("0", frm.lblScores.Text)
            Assert.Equal("No", frm.lblTees.Text)
        End Using
        ' The damaged settings are replaced by ones that name the default file.
        Assert.Equal(Path.Combine(g_szAppPath, "HCPAllocationData.hcpalloc"), CSettings.Load().DataFile)
    End Sub

End Class
