''' <summary>
''' Drives MainAWG and the main window through their dialogs, with Dialogues answering each window
''' in the queued order. Several answers are functions that fill the window before returning, as
''' CfgUI or an input box. Settings go to awg-config.xml beside the program, and registry values a
''' test changes are put back afterwards.
''' </summary>
Public Class MainJobsTests

    Private Shared ReadOnly sCfg As String = Path.Combine(Application.StartupPath, "awg-config.xml")

    ''' <summary>
    ''' Depth-first: a child's own controls are searched before its next sibling, the first match in
    ''' Controls order wins, and Nothing comes back when none is found.
    ''' </summary>
    Private Shared Function Controle(Of T As Control)(f As Control) As T
        For Each c As Control In f.Controls
            If TypeOf c Is T Then Return CType(c, T)
            Dim cc As T = Controle(Of T)(c)
            If cc IsNot Nothing Then Return cc
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub OptionsAreSavedAndABackgroundChangeAsksForARestart()
        Dim oCfg As New MainAWG.Cfg
        ' Clearing Bg first makes the new value a change, which brings up the restart message.
        oCfg.Write("Bg", "", sCfg)
        Using o As New Dialogues(New Func(Of Form, DialogResult)(
            Function(f)
                Dim oOptions As CfgUI = CType(f, CfgUI)
                Assert.Equal(oCfg.Read("Grv_CD", "700", sCfg), oOptions.TextBox1.Text)
                oOptions.txtWPW.Text = "notepad.exe"
                oOptions.txtBg.Text = "/tmp/fonds"
                Return DialogResult.OK
            End Function), DialogResult.OK)
            MainAWG.ShowOptions("/tmp/album", Nothing)
            Assert.Contains("relancer l'application", o.Tout)
        End Using
        Assert.Equal("notepad.exe", oCfg.Read("WPW", "", sCfg))
        Assert.Equal("/tmp/fonds", oCfg.Read("Bg", "", sCfg))

        Using o As New Dialogues(DialogResult.Cancel)
            MainAWG.ShowOptions("/tmp/album", Nothing)
            ' Cancel closes the options with no restart notice, so only one window appears.
            Assert.Single(o.Textes)
        End Using
    End Sub

    <Fact>
    Public Sub TheCdCapacityIsKeptFrom10To100000AndTryQuotesTheFolder()
        Dim f As New CfgUI
        f.Show()
        ' Saisir builds an answer that types its text into the first TextBox of the input window,
        ' then accepts it.
        Dim Saisir = Function(s As String) New Func(Of Form, DialogResult)(
            Function(oBox)
                Controle(Of TextBox)(oBox).Text = s
                Return DialogResult.OK
            End Function)
        Using o As New Dialogues(Saisir("5"), DialogResult.OK)
            f.Button3.PerformClick()
            ' 5 is below the lowest value, 10, so it is refused and the box keeps 700.
            Assert.Contains("entre 10 et 100 000", o.Tout)
        End Using
        Assert.Equal("700", f.TextBox1.Text)
        Using New Dialogues(Saisir("650"))
            f.Button3.PerformClick()
        End Using
        Assert.Equal("650", f.TextBox1.Text)

        f._CheminEncours = "/tmp/Mon album"
        f.txtWPW.Text = "publier"
        f.txtWPWArg.Text = "/s {0}"
        Using o As New Dialogues(DialogResult.Cancel)
            f.cmdTry.PerformClick()
            ' The path holds a space, so it is quoted where {0} stands: /s {0} becomes /s
            ' "/tmp/Mon album".
            Assert.Contains("/s ""/tmp/Mon album""", o.Tout)
        End Using
        ' A template naming an argument that does not exist is an error, and nothing is started.
        f.txtWPWArg.Text = "/s {1}"
        ' The second OK is never used, since only one window, the error, opens.
        Using o As New Dialogues(DialogResult.OK, DialogResult.OK)
            f.cmdTry.PerformClick()
            Assert.Single(o.Textes)
            Assert.DoesNotContain("Continuer ?", o.Tout)
        End Using
        f.Dispose()
    End Sub

    <Fact>
    Public Sub TheDefaultPropertiesAreSavedOnOkOnly()
        Dim sDefault As String = Path.Combine(Application.StartupPath, "_default.xml")
        Dim oMain As New MainUI
        oMain.Show()
        ' Changer sets the footer, then closes the dialog with the given result.
        Dim Changer = Function(s As String, r As DialogResult) New Func(Of Form, DialogResult)(
            Function(f)
                CType(f, PropertiesByFolderUIDlg).Custo.FooterTxt = s
                Return r
            End Function)
        Using New Dialogues(Changer("Enregistré", DialogResult.OK))
            oMain.mnuOptionsPropParDef.PerformClick()
        End Using
        Assert.Equal("Enregistré", New MainAWG.Cfg().Read("_FooterTxt", "", sDefault))
        Using New Dialogues(Changer("Annulé", DialogResult.Cancel))
            oMain.mnuOptionsPropParDef.PerformClick()
        End Using
        ' The cancelled footer never reaches _default.xml, so it still holds "Enregistré".
        Assert.Equal("Enregistré", New MainAWG.Cfg().Read("_FooterTxt", "", sDefault))
        oMain.Dispose()
    End Sub

    <Fact>
    Public Sub TheTrialIsShownRegistrationIsRefusedAndAnExpiredTrialCloses()
        Const sCle As String = "HKEY_CURRENT_USER\Software\Pelnozo\AWG\Essai"
        ' The first run's date, which the program keeps, is put back afterwards: the test must not
        ' lengthen the trial.
        Dim sPremier As Object = Nothing
        Try
            Dim oMain As New MainUI
            oMain.Show()
            ' Read after Show, so the first-run date is already stored.
            sPremier = Registry.GetValue(sCle, "PremierLancement", Nothing)
            Using o As New Dialogues(DialogResult.OK, DialogResult.OK)
                oMain.mnuAbout.PerformClick()
                oMain.mnuRegLic.PerformClick()
                Assert.Contains("jour(s) d'essai sur 30", o.Textes(0))
                Assert.Contains("refusé", o.Textes(1))
            End Using
            oMain.Dispose()

            ' A first run 30 days ago ends the trial, so showing the window brings the refusal and
            ' disposes it.
            Registry.SetValue(sCle, "PremierLancement", Date.Today.AddDays(-30).ToString("yyyy-MM-dd"))
            oMain = New MainUI
            Using o As New Dialogues(DialogResult.OK)
                oMain.Show()
                Application.DoEvents()
                Assert.Contains("refusé", o.Tout)
                Assert.True(oMain.IsDisposed)
            End Using
        Finally
            ' If no date was stored, nothing is written back.
            If sPremier IsNot Nothing Then Registry.SetValue(sCle, "PremierLancement", sPremier)
        End Try
    End Sub

    <Fact>
    Public Sub HistoryAndSettingsAreSavedOnCloseAndRestoredAtStart()
        Dim oMain As New MainUI
        oMain.Show()
        oMain.ComboBox1.Items.Insert(0, "/tmp/Album 1")
        ' The toggled setting must survive closing, which saves it with the history.
        oMain.mnuGenererDansSubs.PerformClick()
        Dim bSubs As Boolean = oMain.mnuGenererDansSubs.Checked
        oMain.Close()

        oMain = New MainUI
        oMain.Show()
        Assert.Equal("/tmp/Album 1", oMain.ComboBox1.Items(0))
        Assert.Equal("(vider cette liste)", oMain.ComboBox1.Items(oMain.ComboBox1.Items.Count - 1))
        Assert.Equal(bSubs, oMain.mnuGenererDansSubs.Checked)
        ' Toggling again puts the saved setting back as it was.
        oMain.mnuGenererDansSubs.PerformClick()

        Using New Dialogues(DialogResult.OK)
            ' Picking the last entry, the clear entry, and confirming with OK leaves only the
            ' pictures folder in the list.
            oMain.ComboBox1.SelectedIndex = oMain.ComboBox1.Items.Count - 1
        End Using
        Assert.Equal(1, oMain.ComboBox1.Items.Count)
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.MyPictures), oMain.ComboBox1.Text)

        oMain.ComboBox1.Text = "/tmp/awg-introuvable"
        Dim t As Date = Now.AddSeconds(3)
        ' Events are pumped for up to 3 seconds until the main window shows its message.
        While oMain.sMemFlash = "" AndAlso Now < t
            Application.DoEvents()
        End While
        Assert.Equal("Dossier source introuvable", oMain.sMemFlash)
        oMain.Close()
    End Sub

    <Fact>
    Public Sub CleaningAFolderThatIsGoneLeavesTheLastGeneratedAlbumAlone()
        Dim sDir As String = GenerationTests.CreerAlbum()
        Dim oMain As New MainUI
        oMain.Show()
        oMain.ComboBox1.Text = sDir
        Using New Dialogues(DialogResult.Cancel)
            oMain.cmdBuild.PerformClick()
        End Using
        Assert.True(File.Exists(Path.Combine(sDir, "index.htm")))

        oMain.ComboBox1.Text = Path.Combine(Path.GetTempPath(), "awg-absent-" & Guid.NewGuid.ToString("N"))
        ' Only one window opens for a missing folder, so the later answers go unused.
        Using o As New Dialogues(DialogResult.OK, DialogResult.Yes, DialogResult.OK)
            oMain.mnuClear.PerformClick()
            Assert.Single(o.Textes)
        End Using
        Assert.True(File.Exists(Path.Combine(sDir, "index.htm")))
        oMain.Dispose()
    End Sub

    <Fact>
    Public Sub MainEndsWithCode1OnAnArgumentThatIsNotAFolder()
        Dim oInfo As New ProcessStartInfo("mono", """" & Path.Combine(Application.StartupPath, "AWG.exe") & """ /tmp/awg-pas-un-dossier")
        oInfo.UseShellExecute = False
        Using p As Process = Process.Start(oInfo)
            ' The program must end within 60000 ms, with code 1 for a path that is not a folder.
            Assert.True(p.WaitForExit(60000))
            Assert.Equal(1, p.ExitCode)
        End Using
    End Sub

End Class
