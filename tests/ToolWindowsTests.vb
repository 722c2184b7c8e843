''' <summary>
''' These xUnit tests drive the tool windows the way a user would. They click toolbar buttons
''' through reflection and menus through PerformClick, or set the windows' path properties directly.
''' They then check the events raised, window titles, disposal counts and the placement kept in
''' awg-config.xml next to the executable. Each test makes its own empty temporary folders. Two
''' tests share the config file, and the second reads back what closing a window wrote. Dialogues
''' scopes, built with a DialogResult, wrap the steps that show a message box, and their Textes or
''' Tout are checked afterwards.
''' </summary>
Public Class ToolWindowsTests

    Private Shared Function NouveauDossier() As String
        ' The GUID in "N" format is 32 hex digits with no dashes, so every call gives a fresh,
        ' empty folder. No test deletes these folders.
        Dim sDir As String = Path.Combine(Path.GetTempPath(), "awg-fen-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(sDir)
        Return sDir
    End Function

    ''' <summary>
    ''' Clicks a toolbar button, as the user does.
    ''' </summary>
    Friend Shared Sub Cliquer(oBar As ToolBar, oButton As ToolBarButton)
        ' OnButtonClick is protected, so it is reached by reflection. Calling it raises
        ' ButtonClick for the given button through the toolbar's own path, without mouse input.
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(oBar, {New ToolBarButtonClickEventArgs(oButton)})
    End Sub

    <Fact>
    Public Sub TheViewerRaisesPathChangeForAnotherFoldersIndexOnly()
        Dim sA As String = NouveauDossier(), sB As String = NouveauDossier()
        File.WriteAllText(Path.Combine(sA, "index.htm"), "<html><body>Album A</body></html>")
        File.WriteAllText(Path.Combine(sB, "index.htm"), "<html><body>Album B</body></html>")
        Directory.CreateDirectory(Path.Combine(sB, "_awg"))
        File.WriteAllText(Path.Combine(sB, "_awg", "_d.htm"), "<html><body>Pages</body></html>")
        Dim v As New ViewerUI, iChanges As Integer
        ' The handler counts every PathChange, so the asserts below can tell exactly which
        ' assignments raised one.
        AddHandler v.PathChange, Sub() iChanges += 1
        v.Show()
        v.CurrentPath = sA
        Assert.Equal(1, iChanges)
        ' The browser's first child is expected to be a TextBox showing the page text, so the
        ' loaded index of A can be checked.
        Assert.Contains("Album A", CType(v.AxWebBrowser1.Controls(0), TextBox).Text)
        v.CurrentPath = sB
        Assert.Equal(2, iChanges)
        Assert.Equal(sB, v.oDICurrentPath.FullName)
        ' Once the browser shows a page under _awg, a folder that has no index.htm raises no
        ' PathChange, and oDICurrentPath stays on B.
        v.AxWebBrowser1.Navigate2(Path.Combine(sB, "_awg", "_d.htm"))
        v.CurrentPath = NouveauDossier()
        Assert.Equal(2, iChanges)
        Assert.Equal(sB, v.oDICurrentPath.FullName)
        v.Dispose()
    End Sub

    <Fact>
    Public Sub TheViewersBlankPageLeavesAFolderWithNoAlbumInThePathBox()
        Dim sDir As String = NouveauDossier()
        Dim oMain As New MainUI
        ' The folder has no index.htm, so the viewer opens on a blank page, and the path box must
        ' keep the typed folder.
        oMain.ComboBox1.Text = sDir
        oMain.Show()
        Cliquer(oMain.ToolBar1, oMain.tbbViewerUI)
        Assert.Equal(sDir, oMain.ComboBox1.Text)
        ' The second click on the same button closes the viewer again.
        Cliquer(oMain.ToolBar1, oMain.tbbViewerUI)
        oMain.Dispose()
    End Sub

    <Fact>
    Public Sub AToolWindowIsDisposedOnceWhenHiddenOrWhenQuittingAndItsPlacementIsSaved()
        ' The config file sits beside the executable. Every value is read and written by key as a
        ' string through Cfg.
        Dim sCfg As String = Path.Combine(Application.StartupPath, "awg-config.xml"), oCfg As New MainAWG.Cfg
        Dim oMain As New MainUI, iDisposed As Integer
        oMain.Show()
        Try
            Cliquer(oMain.ToolBar1, oMain.tbbViewerUI)
            ' The viewer is found among the main window's owned forms, because the click creates
            ' it without returning it.
            Dim v As ViewerUI = CType(Array.Find(oMain.OwnedForms, Function(f) TypeOf f Is ViewerUI), ViewerUI)
            AddHandler v.Disposed, Sub() iDisposed += 1
            ' Hiding the viewer with its button disposes it exactly once and leaves the button
            ' unpushed.
            Cliquer(oMain.ToolBar1, oMain.tbbViewerUI)
            Assert.Equal(1, iDisposed)
            Assert.False(oMain.tbbViewerUI.Pushed)

            ' The menu builds a new viewer instance, so the Disposed handler is attached again.
            oMain.mnuFenResult.PerformClick()
            v = CType(Array.Find(oMain.OwnedForms, Function(f) TypeOf f Is ViewerUI), ViewerUI)
            AddHandler v.Disposed, Sub() iDisposed += 1
            ' These bounds are what quitting must save: Top 60 and Width 320 are read back below.
            v.Bounds = New Rectangle(40, 60, 320, 240)
            oMain.mnuQuit.PerformClick()
            Assert.True(oMain.IsDisposed)
            ' ShowOnAxBrowser "1" records that the viewer was open when the program quit.
            Assert.Equal("1", oCfg.Read("ShowOnAxBrowser", "", sCfg))
            ' Under Mono the tool windows outlive their owner until Main ends with Application.Exit,
            ' which closes them.
            v.Close()
            Assert.Equal(2, iDisposed)
            Assert.Equal("60", oCfg.Read("ViewerUITop", "", sCfg))
            Assert.Equal("320", oCfg.Read("ViewerUIWidth", "", sCfg))
        Finally
            ' The key is reset to "0" whether or not the asserts passed.
            oCfg.Write("ShowOnAxBrowser", "0", sCfg)
        End Try
    End Sub

    <Fact>
    Public Sub ThePropertiesWindowAddsEditsAndDeletesTheFoldersFile()
        Dim sDir As String = NouveauDossier()
        Dim f As New PropertiesByFolderUIFrm
        f.Show()
        f.CurrentPath = sDir
        ' A folder without _awg.xml shows inherited properties and hides the grid.
        Assert.EndsWith("(héritées)", f.Text)
        Assert.False(f.PropertyGrid1.Visible)

        ' Yes answers the confirmation that the button click brings up.
        Using New Dialogues(DialogResult.Yes)
            Cliquer(f.ToolBar1, f.tbbAddXml)
        End Using
        Dim sXml As String = Path.Combine(sDir, "_awg.xml")
        Assert.True(File.Exists(sXml))
        Assert.Equal("Propriétés de " & Path.GetFileName(sDir) & " (personnalisées)", f.Text)
        Assert.True(f.PropertyGrid1.Visible)

        ' Setting a property in the grid writes it into _awg.xml straight away, under the key
        ' _PrintTxt.
        CType(f.PropertyGrid1.SelectedObject, PropertiesByFolderC).PrintTxt = "Imprimer"
        Assert.Equal("Imprimer", New MainAWG.Cfg().Read("_PrintTxt", "", sXml))

        Using New Dialogues(DialogResult.Yes)
            Cliquer(f.ToolBar1, f.tbbDelXml)
        End Using
        Assert.False(File.Exists(sXml))
        Assert.EndsWith("(héritées)", f.Text)

        Dim sOther As String = NouveauDossier()
        f.CurrentPath = sOther
        Assert.Contains(Path.GetFileName(sOther), f.Text)

        ' A folder whose file can't be read shows the error and its own name, not the last one's.
        Dim sBad As String = NouveauDossier()
        ' "peut-être" is not a boolean value, so reading this file fails, and exactly one message
        ' is expected.
        File.WriteAllText(Path.Combine(sBad, "_awg.xml"), "<CFG><_WelcomePage Value=""peut-être""/></CFG>")
        Using o As New Dialogues(DialogResult.OK)
            f.CurrentPath = sBad
            Assert.Single(o.Textes)
        End Using
        Assert.Equal("Propriétés de " & Path.GetFileName(sBad) & " (personnalisées)", f.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub TheTextViewerShowsTextOrADotDump()
        Dim sDir As String = NouveauDossier()
        Dim sTxt As String = Path.Combine(sDir, "a.txt"), sBin As String = Path.Combine(sDir, "b.bin")
        File.WriteAllText(sTxt, "Bonjour")
        ' A zero-byte file is treated as binary and shows the binary notice instead of empty text.
        File.WriteAllBytes(sBin, {})
        Dim v As New ViewerText
        v._CurrentFile = sTxt
        Assert.Equal("Bonjour", v.TextBox1.Text)
        v._CurrentFile = sBin
        Assert.Contains("Fichier à contenu binaire", v.TextBox1.Text)
        v.Dispose()
    End Sub

    <Fact>
    Public Sub TheExplorerRaisesPathChangeAndFileChange()
        Dim sDir As String = NouveauDossier()
        Directory.CreateDirectory(Path.Combine(sDir, "Sous"))
        File.WriteAllText(Path.Combine(sDir, "Sous", "x.txt"), "x")
        Dim s As New SkyTreeViewUI, iPath As Integer, iFile As Integer
        AddHandler s.PathChange, Sub() iPath += 1
        AddHandler s.FileChange, Sub() iFile += 1
        s.Show()
        ' Setting _CurrentPath directly raises no PathChange. Only selecting a node in the tree
        ' raises one.
        s._CurrentPath = sDir
        Assert.Equal(0, iPath)
        s.FolderView1.SelectNode(Path.Combine(sDir, "Sous"), Nothing, True)
        Assert.Equal(1, iPath)
        Assert.Equal(Path.Combine(sDir, "Sous"), s._CurrentPath)
        ' Selecting the first item of the inner ListView raises FileChange and sets _CurrentFile.
        CType(s.FileView1.Controls(0), ListView).Items(0).Selected = True
        Assert.Equal(1, iFile)
        Assert.Equal(Path.Combine(sDir, "Sous", "x.txt"), s._CurrentFile)
        s.Dispose()

        Using o As New Dialogues()
            Dim oMain As New MainUI
            oMain.Show()
            ' Opening the explorer from the menu is expected to show the Windows XP notice and
            ' leave the menu unchecked.
            oMain.mnuFenSkyTreeViewUI.PerformClick()
            Assert.Contains("Option disponible à partir de Windows XP uniquement.", o.Tout)
            Assert.False(oMain.mnuFenSkyTreeViewUI.Checked)
            oMain.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub F12CyclesTheLayoutsAndThePlacementIsSavedAndRestored()
        Dim r As Rectangle = Screen.PrimaryScreen.WorkingArea
        Dim sCfg As String = Path.Combine(Application.StartupPath, "awg-config.xml"), oCfg As New MainAWG.Cfg
        ' A screen index saved before a screen was unplugged starts again on the primary screen.
        oCfg.Write("ViewerTextm_NextScreen", "3", sCfg)
        ' Position 0 means the first F12 moves the window to the first layout.
        oCfg.Write("ViewerTextm_NextPosition", "0", sCfg)
        Dim v As New ViewerText
        v.Show()
        ' F12 pressed in the text box, which has the focus.
        Dim m As Message = Message.Create(v.TextBox1.Handle, &H100, New IntPtr(Keys.F12), IntPtr.Zero)
        Dim aArgs() As Object = {m}
        ' The Message goes in an array because ProcessKeyMessage takes it ByRef.
        GetType(Control).GetMethod("ProcessKeyMessage", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(v.TextBox1, aArgs)
        Dim oKey As MethodInfo = GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' The first layout is the bottom-left quarter. With a 1920x1040 working area at 0,0 it is
        ' (0,520,960,520). CInt rounds halves to even, so a height of 1041 gives 520.
        Assert.Equal(New Rectangle(r.Left, r.Top + CInt(r.Height / 2), CInt(r.Width / 2), CInt(r.Height / 2)).ToString, v.Bounds.ToString)
        ' Seven more presses, numbers 2 to 8, reach the eighth layout, the right half.
        For i As Integer = 2 To 8
            oKey.Invoke(v, {New KeyEventArgs(Keys.F12)})
        Next
        Assert.Equal(New Rectangle(r.Left + CInt(r.Width / 2), r.Top, CInt(r.Width / 2), r.Height).ToString, v.Bounds.ToString)
        ' The ninth press starts the cycle again at the bottom-left quarter.
        oKey.Invoke(v, {New KeyEventArgs(Keys.F12)})
        Assert.Equal(r.Top + CInt(r.Height / 2), v.Top)
        Dim oBounds As Rectangle = v.Bounds
        ' Closing the window saves its placement, and a new ViewerText must reopen with the same
        ' bounds.
        v.Close()

        Dim v2 As New ViewerText
        v2.Show()
        Assert.Equal(oBounds.ToString, v2.Bounds.ToString)
        v2.Dispose()

        ' ToolsBoxTemplateUI keeps its own keys, prefixed with its type name. Calling NextPos
        ' directly gives the same first layout.
        oCfg.Write("ToolsBoxTemplateUIm_NextScreen", "3", sCfg)
        oCfg.Write("ToolsBoxTemplateUIm_NextPosition", "0", sCfg)
        Dim t As New ToolsBoxTemplateUI
        t.Show()
        t.NextPos()
        Assert.Equal(New Rectangle(r.Left, r.Top + CInt(r.Height / 2), CInt(r.Width / 2), CInt(r.Height / 2)).ToString, t.Bounds.ToString)
        t.Dispose()
    End Sub

End Class
