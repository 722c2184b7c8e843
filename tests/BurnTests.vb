''' <summary>
''' Drives the burn windows against a simulated disc. NouveauDisque makes a fresh temp folder and
''' points AWG_NERO_DISC at it, so the files a burn should produce are looked for there and an erase
''' should leave it empty. Albums come from GenerationTests.CreerAlbum. The recorder choice is
''' written to awg-config.xml under GrvNeroDev before the window is created. Dialogues answers the
''' windows in the order its answers are queued. Also checked: BurnViaWindows staging into the local
''' burn area, the member order of the entry-container interface, and EndUI's burn button.
''' </summary>
Public Class BurnTests

    Private Shared ReadOnly sCfg As String = Path.Combine(Application.StartupPath, "awg-config.xml")

    Private Shared Function NouveauDisque() As String
        Dim sDisc As String = Path.Combine(Path.GetTempPath(), "awg-disc-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(sDisc)
        ' The variable is process-wide, so each call moves the simulated disc for everything that
        ' runs after it.
        Environment.SetEnvironmentVariable("AWG_NERO_DISC", sDisc)
        Return sDisc
    End Function

    <Fact>
    Public Sub BurnViaNeroBurnsTheAlbumWithAutorunThenErasesTheDisc()
        Dim sDir As String = GenerationTests.CreerAlbum()
        Dim sDisc As String = NouveauDisque()
        ' The value names the list index to select: here 0, so the simulated recorder is chosen;
        ' the second test writes -1 and gets the message asking for a recorder.
        Call New MainAWG.Cfg().Write("GrvNeroDev", "0", sCfg)
        Dim f As New BurnViaNero
        f._DISrc = New DirectoryInfo(sDir)
        f.Show()
        Assert.Equal("Graveur AWG (disque simulé)", f.cbAvailableDevices.Items(0))
        Assert.Equal(0, f.cbAvailableDevices.SelectedIndex)

        f.chkAutoRun.Checked = True
        ' One OK closes the end-of-write message; any further window would get Cancel.
        Using o As New Dialogues(DialogResult.OK)
            f.btnBurn.PerformClick()
            Assert.Contains("Ecriture terminée.", o.Tout)
        End Using
        ' The album folder Vacances lands as a subfolder of the disc, and index.htm and the two
        ' autorun files sit at the disc's root.
        For Each sFile As String In {"index.htm", "autorun.inf", "autorun.bat", Path.Combine("Vacances", "grande.jpg"), Path.Combine("Vacances", "Plage", "mer.jpg")}
            Assert.True(File.Exists(Path.Combine(sDisc, sFile)), sFile)
        Next
        Assert.Contains("Vacances\index.htm", File.ReadAllText(Path.Combine(sDisc, "index.htm")))
        Assert.Contains("Burn finished successfully!", f.edtMessages.Text)
        Assert.True(f.btnBurn.Enabled AndAlso f.btnErase.Enabled AndAlso Not f.btnAbort.Enabled)

        ' Erasing opens two questions and then a closing message, so the answers are queued Yes,
        ' Yes, OK in that order.
        Using o As New Dialogues(DialogResult.Yes, DialogResult.Yes, DialogResult.OK)
            f.btnErase.PerformClick()
            Assert.Contains("L'effacement est terminé.", o.Tout)
        End Using
        Assert.Empty(Directory.GetFileSystemEntries(sDisc))
        Assert.True(f.btnBurn.Enabled)
        f.Close()
        f.Dispose()
    End Sub

    <Fact>
    Public Sub BurnViaNeroWarnsWithoutARecorderAndGivesTheWindowBackWhenTheAlbumIsGone()
        Dim sDisc As String = NouveauDisque()
        Call New MainAWG.Cfg().Write("GrvNeroDev", "-1", sCfg)
        Dim f As New BurnViaNero
        f._DISrc = New DirectoryInfo(GenerationTests.CreerAlbum())
        f.Show()
        Using o As New Dialogues(DialogResult.OK)
            f.btnBurn.PerformClick()
            Assert.Contains("Veuillez d'abord sélectionner un graveur dans la liste.", o.Tout)
        End Using
        Assert.Empty(Directory.GetFileSystemEntries(sDisc))

        ' The album folder removed after the window opened: the error is shown and the window can
        ' be used and closed again.
        f.cbAvailableDevices.SelectedIndex = 0
        f._DISrc.Delete(True)
        Using o As New Dialogues(DialogResult.OK)
            f.btnBurn.PerformClick()
            ' Exactly one window, the error, is expected: nothing goes on to a completion message.
            Assert.Single(o.Textes)
        End Using
        Assert.True(f.btnBurn.Enabled AndAlso Not f.btnAbort.Enabled)
        Assert.Empty(Directory.GetFileSystemEntries(sDisc))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub BurnViaWindowsStagesTheAlbumInTheBurnArea()
        Dim sDir As String = GenerationTests.CreerAlbum()
        ' The user's own burn area is left alone: under Mono the local application data follows
        ' XDG_DATA_HOME, pointed at a new folder for this test.
        Dim sDonnees As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
        ' The new folder does not exist yet; creating the burn area below makes the whole tree
        ' under it.
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Path.GetTempPath(), "awg-data-" & Guid.NewGuid.ToString("N")))
        Try
            Dim sArea As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Microsoft", "CD Burning")
            Directory.CreateDirectory(sArea)
            Dim f As New BurnViaWindows
            ' With no recorder named, Graver stages nothing, as the empty area proves.
            f.txtGrv.Text = ""
            f.Graver(sDir)
            Assert.Empty(Directory.GetFileSystemEntries(sArea))

            ' The recorder chosen in the folder dialog is a full path, whose folders already on the
            ' disc are listed on the index page.
            f.txtGrv.Text = NouveauDisque()
            Directory.CreateDirectory(Path.Combine(f.txtGrv.Text, "Ancien"))
            f.chkAutoRun.Checked = True
            ' No answers queued, so any window that opens gets Cancel.
            Using New Dialogues()
                f.Graver(sDir)
            End Using
            Assert.True(File.Exists(Path.Combine(sArea, "Vacances", "Plage", "mer.jpg")))
            For Each sFile As String In {"autorun.inf", "autorun.bat", "index.htm"}
                Assert.True(File.Exists(Path.Combine(sArea, sFile)), sFile)
            Next
            Assert.Contains("Vacances\index.htm", File.ReadAllText(Path.Combine(sArea, "index.htm")))
            ' The root index lists both the album just staged and the folder already on the disc.
            Assert.Contains("Ancien\index.htm", File.ReadAllText(Path.Combine(sArea, "index.htm")))
            f.Dispose()
        Finally
            ' Runs even when an assertion fails; if the variable was unset before, passing Nothing
            ' removes it again.
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", sDonnees)
        End Try
    End Sub

    <Fact>
    Public Sub TheEntryContainerRedeclaresTheEntrysMembersFirstForItsComSlots()
        Dim aNoms As New List(Of String)
        For Each m As MethodInfo In GetType(NEROLib.INeroDirectoryEntryContainer).GetMethods()
            aNoms.Add(m.Name)
        Next
        ' A COM interface is called by slot position, so the exact order matters: Size is declared
        ' as a plain method, and the two setters come last.
        Assert.Equal({"get_Name", "get_SubDirectory", "get_Content", "get_SourceFilePath", "Size", "get_FilePriority", "get_DirOrder", "get_id", "get_DataStartSec", "set_Size", "set_Flags"}, aNoms)
    End Sub

    <Fact>
    Public Sub EndUIOpensTheNeroBurnDialogThroughItsComCheck()
        Dim oEnd As New EndUI
        oEnd.strDossierSrc = GenerationTests.CreerAlbum()
        oEnd.Show()
        Using o As New Dialogues(DialogResult.Cancel)
            oEnd.btnGraverNero.PerformClick()
            Assert.Single(o.Textes)
            ' The single window must be the burn dialog, not the message saying the component is
            ' missing.
            Assert.DoesNotContain("Nero introuvable", o.Tout)
        End Using
        oEnd.Dispose()
    End Sub

End Class
