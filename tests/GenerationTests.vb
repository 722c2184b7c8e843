''' <summary>
''' Builds a small album in temp and runs the generator, properties, cleaner and error paths over
''' it. CreerAlbum makes Vacances with a 400x300 grande.jpg, a 64x48 petite.png and Plage/mer.jpg.
''' Generer runs Sizer first and hands its results to Engine, the order MainUI follows. Each test
''' starts from a new album, and some copy the _default.xml found beside the program as the album's
''' _awg.xml.
''' </summary>
Public Class GenerationTests

    ''' <summary>
    ''' A folder with a large and a small picture, and a subfolder with one picture.
    ''' </summary>
    Friend Shared Function CreerAlbum() As String
        ' The GUID parent keeps each album apart, while the fixed name Vacances lets other tests
        ' look for it on a disc or in a burn area.
        Dim sDir As String = Path.Combine(Path.GetTempPath(), "awg-album-" & Guid.NewGuid.ToString("N"), "Vacances")
        Directory.CreateDirectory(Path.Combine(sDir, "Plage"))
        Using b As New Bitmap(400, 300)
            b.Save(Path.Combine(sDir, "grande.jpg"), Imaging.ImageFormat.Jpeg)
            b.Save(Path.Combine(sDir, "Plage", "mer.jpg"), Imaging.ImageFormat.Jpeg)
        End Using
        Using b As New Bitmap(64, 48)
            ' The small picture gets no .s or .b copies; pages link the original through
            ' ../petite.png.
            b.Save(Path.Combine(sDir, "petite.png"), Imaging.ImageFormat.Png)
        End Using
        Return sDir
    End Function

    ''' <summary>
    ''' Measures then generates, as MainUI.Generer joins Sizer and Engine.
    ''' </summary>
    Friend Shared Function Generer(sDir As String, bWithSubs As Boolean, Optional oEngine As Engine = Nothing) As Engine.GenerateResultEnum
        Dim oSizer As New Sizer(sDir, bWithSubs)
        oSizer.Start()
        ' Taking an existing engine lets a caller attach handlers before the run, as the cancel
        ' test does with ProgressChange.
        If oEngine Is Nothing Then oEngine = New Engine(sDir, bWithSubs)
        oEngine.oSizeBefore = oSizer.Results
        ' The engine's progress total and size baseline come from the Sizer, so the Sizer must
        ' have run first.
        oEngine.ProgressMax = oSizer.Results.FilesAWGCount
        ' Any window the engine opens is cancelled, since no answers are queued.
        Using New Dialogues()
            Return oEngine.Start()
        End Using
    End Function

    <Fact>
    Public Sub GeneratingWithSubfoldersMakesTheAlbumPages()
        Dim sDir As String = CreerAlbum()
        Assert.Equal(Engine.GenerateResultEnum.Success, Generer(sDir, True))

        Dim sAwg As String = Path.Combine(sDir, "_awg")
        Dim oXml As New XmlDocument
        oXml.Load(Path.Combine(sAwg, "_dir.xml"))
        ' Count is 2, for grande.jpg and petite.png; mer.jpg belongs to Plage and is listed there.
        Assert.Equal("2", oXml.SelectSingleNode("/Dir/Files/@Count").Value)
        Assert.Equal(New FileInfo(Path.Combine(sDir, "grande.jpg")).Length.ToString, oXml.SelectSingleNode("/Dir/Files/F[@NameC='grande.jpg']/@Size").Value)
        Assert.Equal("64", oXml.SelectSingleNode("/Dir/Files/F[@NameC='petite.png']/@ImgW").Value)
        Assert.Equal("Plage", oXml.SelectSingleNode("/Dir/Dirs/D/@Name").Value)

        ' With two pictures, one page and one d page exist for each: 1.htm and 2.htm, 1d.htm and
        ' 2d.htm.
        For Each sFile As String In {"grande.s.jpeg", "grande.b.jpeg", "_d.htm", "_m.htm", "1.htm", "2.htm", "1d.htm", "2d.htm", "_awg.css"}
            Assert.True(File.Exists(Path.Combine(sAwg, sFile)), sFile)
        Next
        Assert.False(File.Exists(Path.Combine(sAwg, "petite.s.jpeg")))
        Assert.False(File.Exists(Path.Combine(sAwg, "petite.b.jpeg")))
        Assert.Contains("_awg/_d.htm", File.ReadAllText(Path.Combine(sDir, "index.htm")))
        Dim sPage As String = File.ReadAllText(Path.Combine(sAwg, "_d.htm"))
        Assert.Contains("grande.s.jpeg", sPage)
        Assert.Contains("../petite.png", sPage)
        Assert.Contains("../Plage/index.htm", sPage)
        Assert.Contains("2.htm", File.ReadAllText(Path.Combine(sAwg, "1.htm")))
        ' The first d page refreshes to the second.
        Assert.Contains("url=2d.htm", File.ReadAllText(Path.Combine(sAwg, "1d.htm")))

        Assert.True(File.Exists(Path.Combine(sDir, "Plage", "index.htm")))
        Assert.True(File.Exists(Path.Combine(sDir, "Plage", "_awg", "1.htm")))
        ' The statistics page is written beside the program, not in the album.
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "_stat.htm")))
    End Sub

    <Fact>
    Public Sub APasswordNamesTheFolderAndRemovesThePlainOne()
        Dim sDir As String = CreerAlbum()
        ' A plain _awg folder is made first, so its removal under a password can be seen.
        Directory.CreateDirectory(Path.Combine(sDir, "_awg"))
        File.Copy(Path.Combine(Application.StartupPath, "_default.xml"), Path.Combine(sDir, "_awg.xml"), True)
        Dim oProps As New PropertiesByFolderC(sDir, False, True)
        oProps.Password = "secret"

        Assert.Equal(Engine.GenerateResultEnum.Success, Generer(sDir, False))
        Assert.False(Directory.Exists(Path.Combine(sDir, "_awg")))
        Assert.True(File.Exists(Path.Combine(sDir, "_awg.secret", "_d.htm")))
        ' index.htm carries the prefix "_awg." as a quoted string of its own.
        Assert.Contains("""_awg.""", File.ReadAllText(Path.Combine(sDir, "index.htm")))
    End Sub

    <Fact>
    Public Sub AFoldersPropertiesLoadWithoutLossAndKeepEachNewBackground()
        Dim sDir As String = CreerAlbum()
        Dim sXml As String = Path.Combine(sDir, "_awg.xml")
        File.Copy(Path.Combine(Application.StartupPath, "_default.xml"), sXml, True)
        ' The footer is written straight into the copied XML, so LoadFrom must read it back and
        ' leave the file in place.
        Call New MainAWG.Cfg().Write("_FooterTxt", "Pied", sXml)
        Dim oProps As New PropertiesByFolderC(True)
        oProps.LoadFrom(sXml)
        Assert.True(File.Exists(sXml))
        Assert.Equal("Pied", oProps.FooterTxt)

        oProps = New PropertiesByFolderC(sDir, False, False)
        oProps.BACKGROUND = Path.Combine(sDir, "grande.jpg")
        ' Two backgrounds are set in a row; the last one, a PNG, is what gets saved, as
        ' _awg.bg.png.
        oProps.BACKGROUND = Path.Combine(sDir, "petite.png")
        Dim oTrg As DirectoryInfo = Directory.CreateDirectory(Path.Combine(sDir, "_awg"))
        oProps.AwgImgBgSaveTo(oTrg)
        Assert.True(File.Exists(Path.Combine(oTrg.FullName, "_awg.bg.png")))
    End Sub

    <Fact>
    Public Sub APasswordAlsoNamesTheFolderWhereTheSystemsTextEncodingIsUtf8()
        ' APasswordNamesTheFolderAndRemovesThePlainOne in a process whose default text encoding is
        ' UTF-8, which keeps no byte above 127 on its own.
        Dim oInfo As New ProcessStartInfo("mono", "xunit.console.exe AWG.Tests.dll -method AWG.Tests.GenerationTests.APasswordNamesTheFolderAndRemovesThePlainOne")
        oInfo.WorkingDirectory = Application.StartupPath
        oInfo.UseShellExecute = False
        oInfo.RedirectStandardOutput = True
        ' The child process runs the password test with a UTF-8 default encoding.
        oInfo.EnvironmentVariables("LC_ALL") = "C.UTF-8"
        Using p As Process = Process.Start(oInfo)
            ' Output is read to the end before waiting, so a full pipe cannot block the child; the
            ' wait allows 120000 ms, two minutes.
            Dim sSortie As String = p.StandardOutput.ReadToEnd()
            Assert.True(p.WaitForExit(120000))
            ' Exit code 0 means the child's test passed; its output is shown otherwise.
            Assert.True(p.ExitCode = 0, sSortie)
        End Using
    End Sub

    <Fact>
    Public Sub CleaningRemovesWhatGenerationMadeAndKeepsOrDeletesTheProperties()
        Dim sDir As String = CreerAlbum()
        File.Copy(Path.Combine(Application.StartupPath, "_default.xml"), Path.Combine(sDir, "_awg.xml"), True)
        Generer(sDir, True)

        Using New Dialogues()
            ' With these arguments, the generated _awg folders and index pages go in both folders,
            ' while _awg.xml and the pictures stay.
            Dim oCleaner As New Cleaner(sDir, True, False, 2)
            oCleaner.Start()
            Assert.False(oCleaner.ProgressCanceled)
        End Using
        Assert.False(Directory.Exists(Path.Combine(sDir, "_awg")))
        Assert.False(Directory.Exists(Path.Combine(sDir, "Plage", "_awg")))
        Assert.False(File.Exists(Path.Combine(sDir, "index.htm")))
        Assert.False(File.Exists(Path.Combine(sDir, "Plage", "index.htm")))
        Assert.True(File.Exists(Path.Combine(sDir, "_awg.xml")))
        Assert.True(File.Exists(Path.Combine(sDir, "grande.jpg")))

        Using New Dialogues()
            ' The second run, with the other flags, deletes _awg.xml too.
            Dim oCleaner As New Cleaner(sDir, False, True, 1)
            oCleaner.Start()
        End Using
        Assert.False(File.Exists(Path.Combine(sDir, "_awg.xml")))
    End Sub

    <Fact>
    Public Sub AMissingOrUnwritableFolderAndACancelledRunTakeTheirErrorPaths()
        Assert.Throws(Of DirectoryNotFoundException)(Function() New Engine(Path.Combine(Path.GetTempPath(), "awg-absent-" & Guid.NewGuid.ToString), True))
        Assert.Throws(Of DirectoryNotFoundException)(Function() New Sizer(Path.Combine(Path.GetTempPath(), "awg-absent-" & Guid.NewGuid.ToString), True))
        ' /proc exists but cannot take the generated files, so any exception is accepted.
        Assert.ThrowsAny(Of Exception)(Function() New Engine("/proc", True))

        Dim sDir As String = CreerAlbum()
        Dim oEngine As New Engine(sDir, True)
        ' Aborting on the first progress event stops the run before the subfolder gets its index
        ' page.
        AddHandler oEngine.ProgressChange, Sub() oEngine.Abort()
        Assert.Equal(Engine.GenerateResultEnum.Canceled, Generer(sDir, True, oEngine))
        Assert.False(File.Exists(Path.Combine(sDir, "Plage", "index.htm")))
    End Sub

End Class
