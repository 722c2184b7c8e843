' Builds HTML gallery pages for one folder. The constructor chooses the folder's settings, reusing
' a propagated PropertiesByFolderC unless the folder has its own _awg.xml. Start then prepares a
' hidden output subfolder, copies the default style files and calls DirToXml_CreateDirToXml. That
' method writes _dir.xml describing each listed file and optional subfolders, makes thumbnails
' through DirToXml_CreateThumbHighRes, and renders one page per file through
' DirToXml_CreateFicHtmlIndividuel. Start finally runs XSLT sheets over _dir.xml; Abort sets the
' cancel flag that both the file loop and Start's result check.
Option Strict On
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Xsl
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Text

Friend Class GenImg
    ''' <summary>
    ''' Raised by Abort after the cancel flag is set, so handlers already see m_ProgressCanceled as
    ''' True.
    ''' </summary>
    Public Event Aborted()
    ''' <summary>
    ''' Raised once per file processed in DirToXml_CreateDirToXml, right after m_ProgressCurValue is
    ''' incremented.
    ''' </summary>
    Public Event ProgressChange()
    ''' <summary>
    ''' Folder whose pages are being generated; m_DI_awg is its output subfolder, named _awg or
    ''' _awg.&lt;password&gt;.
    ''' </summary>
    Private m_DICurr As DirectoryInfo
    Private m_DI_awg As DirectoryInfo
    ''' <summary>
    ''' Starting folder of the run; when it equals m_DICurr, Start copies its name and its parent's
    ''' name into the statistics titles.
    ''' </summary>
    Private m_DIOrig As DirectoryInfo
    ''' <summary>
    ''' Neighbouring folders used only to emit the NameP/NamePE and NameS/NameSE navigation
    ''' attributes; either may be Nothing.
    ''' </summary>
    Private m_DIPrec As DirectoryInfo
    Private m_DISuiv As DirectoryInfo
    Private m_PropFCurr As PropertiesByFolderC
    ''' <summary>
    ''' Cleared at the start of Start and set by Abort; the file loop stops and Start returns False
    ''' once it is True.
    ''' </summary>
    Private m_ProgressCanceled As Boolean
    Private m_ProgressCurValue As Long
    Friend oStatCumulée As Statistiques
    ''' <summary>
    ''' Only its IsRegistered value is read, in DirToXml_CreateThumbHighRes, to decide whether a
    ''' caption is drawn on thumbnails.
    ''' </summary>
    Friend oL As Pelnozo.Register =
        New Pelnozo.Register(Application.ExecutablePath)

    ''' <summary>
    ''' Called by the error paths in this class and usable from outside; it only flags cancellation,
    ''' so work stops at the next check of m_ProgressCanceled.
    ''' </summary>
    Public Sub Abort()
        m_ProgressCanceled = True
        RaiseEvent Aborted()
    End Sub
    ''' <summary>
    ''' oStatCumul receives counter updates from this instance, and oPropPropaged is ByRef so the
    ''' caller gets back the settings chosen here and can pass them on to the next folder.
    ''' </summary>
    Public Sub New(
        ByVal oOrigine As DirectoryInfo,
        ByVal oDossAGenerer As DirectoryInfo,
        ByRef oStatCumul As Statistiques,
        ByVal oDPrec As DirectoryInfo,
        ByVal oDSuiv As DirectoryInfo,
        ByRef oPropPropaged As PropertiesByFolderC)
        m_DIOrig = oOrigine
        m_DICurr = oDossAGenerer
        m_DIPrec = oDPrec
        m_DISuiv = oDSuiv
        oStatCumulée = oStatCumul
        oStatCumulée.NbDeDossierAWG += 1
        ' A folder with its own _awg.xml drops any inherited settings and loads its own, which
        ' then become the ones handed back to the caller.
        If File.Exists(Path.Combine(oDossAGenerer.FullName, "_awg.xml")) Then
            oPropPropaged = Nothing
        End If
        If oPropPropaged Is Nothing Then
            m_PropFCurr = New PropertiesByFolderC(
                oDossAGenerer.FullName, False, False)
            oPropPropaged = m_PropFCurr
        Else
            ' Inherited settings are reused only when Propagate is set. WelcomePage and Password
            ' are cleared on that shared object, so inheriting folders get no password folder and
            ' take the welcome-page branch in Start.
            If Not oPropPropaged.Propagate Then
                m_PropFCurr = New PropertiesByFolderC(
                    oDossAGenerer.FullName, False, False)
                oPropPropaged = m_PropFCurr
            Else
                m_PropFCurr = oPropPropaged
                m_PropFCurr.WelcomePage = False
                m_PropFCurr.Password = ""
            End If
        End If
    End Sub
    Public Function Start() As Boolean
        Me.m_ProgressCanceled = False
        ' The _awg folder and generated file names are appended to this path, so deep folders are
        ' refused before any file is touched.
        If m_DICurr.FullName.Length > 250 Then
            MessageBox.Show(
                "La profondeur des dossiers dépasse 250 caractères.",
                "AWG",
                MessageBoxButtons.OK,
                MessageBoxIcon.Warning)
            Application.DoEvents()
            Abort()
            Exit Function
        End If

        Dim colFilesAWG As Collection
        Dim DirStyCurr As DirectoryInfo
        Dim iIdx As Integer
        Dim iCnt As Integer
        Dim WithWelcomePage As Boolean
        Dim oFI As FileInfo
        Dim formAWG_Basic As String

        ' The output folder name carries the password, e.g. password "abc" gives "_awg.abc", so
        ' the pages are reached only through that name.
        If m_PropFCurr.Password = "" Then
            formAWG_Basic = "_awg"
        Else
            formAWG_Basic = "_awg." & m_PropFCurr.Password
        End If
        ' With a password, an existing plain _awg folder is removed so that only the
        ' password-named folder holds generated pages; a failure aborts the folder.
        If m_PropFCurr.Password <> "" Then
            'Suppression du dossier _awg classique
            Dim diBasic As New DirectoryInfo(Path.Combine(m_DICurr.FullName, "_awg"))
            If diBasic.Exists Then
                Try
                    diBasic.Delete(True)
                Catch ex As Exception
                    MessageBox.Show(
                        m_DICurr.FullName & vbCrLf & vbCrLf & ex.Message,
                        "AWG",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Warning)
                    Abort()
                    Exit Function
                End Try
            End If
        End If

        m_DI_awg = New DirectoryInfo(Path.Combine(m_DICurr.FullName, formAWG_Basic))
        ' Refresh makes m_DI_awg see the folder just created through its parent before its
        ' attributes are set.
        If Not m_DI_awg.Exists Then
            'Création d'un dossier _awg caché
            m_DI_awg.Parent.CreateSubdirectory(formAWG_Basic)
            m_DI_awg.Refresh()
            m_DI_awg.Attributes = FileAttributes.Hidden
        Else
            'Suppression du dossier _awg existant en ne conservant que les images et _dir.xml
            Dim bClean As Boolean = False
            Try
                If bClean Then
                    m_DI_awg.Delete(True)
                    m_DI_awg.Parent.CreateSubdirectory(formAWG_Basic)
                    m_DI_awg.Attributes = FileAttributes.Hidden
                Else
                    ' Only _dir.xml and .jpeg thumbnails survive, so DirToXml_CreateDirToXml can
                    ' reuse cached image data and the thumbnails already on disk instead of
                    ' rebuilding them. The style files copied next use CopyTo without overwrite,
                    ' which depends on this clean-up having removed them.
                    For Each f As FileInfo In m_DI_awg.GetFiles("*.*")
                        If f.Name <> "_dir.xml" AndAlso f.Extension.ToLower <> ".jpeg" Then f.Delete()
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show(
                    m_DICurr.FullName & vbCrLf & vbCrLf & ex.Message,
                    "AWG",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Warning)
                Abort()
                Exit Function
            End Try
        End If

        ' Titles are recorded only for the run's starting folder. Nested folders leave the
        ' cumulated titles unchanged.
        If m_DIOrig.FullName = m_DICurr.FullName Then
            oStatCumulée.sTitre = m_DIOrig.Name
            ' A drive's root has no parent folder.
            If m_DIOrig.Parent IsNot Nothing Then oStatCumulée.sTitreParent = m_DIOrig.Parent.Name
        End If
        'Quand Thumbs.db existe, pas de raison de le sauver avec le dossier
        If File.Exists(m_DICurr.FullName & "\Thumbs.db") Then
            Try
                File.Delete(m_DICurr.FullName & "\Thumbs.db")
            Catch ex As Exception
            End Try
        End If
        ' Style resources always come from the _default folder under the application's res\sty
        ' path.
        DirStyCurr = New DirectoryInfo(Application.StartupPath & "\res\sty\_default")
        WithWelcomePage = False
        colFilesAWG = MainAWG.collFilesAWGStyle(DirStyCurr)
        For iIdx = 1 To colFilesAWG.Count
            oFI = CType(colFilesAWG(iIdx), FileInfo)
            ' The first four characters of each style file name are dropped on copy, e.g.
            ' "abcdstyle.css" becomes "style.css" in the output folder.
            oFI.CopyTo(m_DI_awg.FullName & "\" & oFI.Name.Remove(0, 4))
        Next

        ' Despite its name, WithWelcomePage becomes True when the static i_by_fs.htm is copied as
        ' index.htm. That flag then stops the XSLT step below from overwriting index.htm.
        If m_PropFCurr.Password = "" AndAlso m_PropFCurr.WelcomePage = False Then
            oFI = New FileInfo(DirStyCurr.FullName & "\i_by_fs.htm")
            oFI.CopyTo(m_DICurr.FullName & "\index.htm", True)
            WithWelcomePage = True
        End If
        ' The stylesheet is generated from the settings only when no _awg.css was supplied by the
        ' copied style files.
        If Not File.Exists(m_DI_awg.FullName & "\_awg.css") Then
            m_PropFCurr.AwgCssSaveTo(m_DI_awg)
        End If
        ' With a password the background image goes into the gallery folder itself, otherwise into
        ' the output folder.
        If m_PropFCurr.Password <> "" Then
            m_PropFCurr.AwgImgBgSaveTo(m_DI_awg.Parent)
        Else
            m_PropFCurr.AwgImgBgSaveTo(m_DI_awg)
        End If
        ' _dir.xml must be complete before the transforms below, since every page sheet reads it.
        DirToXml_CreateDirToXml()

        ' Each sheet writes one page from _dir.xml: dir.xslt gives _d.htm, mos.xslt gives _m.htm,
        ' and i.xslt gives the folder's index.htm. Each success bumps its own statistics counter.
        Dim oT As New XslTransform
        Try
            oT.Load(Application.StartupPath & "\res\sty\_default\dir.xslt")
            oT.Transform(
                Path.Combine(m_DI_awg.FullName, "_dir.xml"),
                Path.Combine(m_DI_awg.FullName, "_d.htm"),
                Nothing)
            oStatCumulée.NbDePgDir += 1
            oT.Load(Application.StartupPath & "\res\sty\_default\mos.xslt")
            oT.Transform(
                Path.Combine(m_DI_awg.FullName, "_dir.xml"),
                Path.Combine(m_DI_awg.FullName, "_m.htm"),
                Nothing)
            oStatCumulée.NbDePgMosaic += 1
            If WithWelcomePage = False Then
                oT.Load(Application.StartupPath & "\res\sty\_default\i.xslt")
                oT.Transform(
                    Path.Combine(m_DI_awg.FullName, "_dir.xml"),
                    Path.Combine(m_DI_awg.Parent.FullName, "index.htm"),
                    Nothing)
                oStatCumulée.NbDePgIndex += 1
            End If
        Catch ex As Exception
            MessageBox.Show(
                m_DICurr.FullName & vbCrLf & vbCrLf &
                ex.Message,
                "AWG - XML Transform",
                MessageBoxButtons.OK,
                MessageBoxIcon.Warning)
            Abort()
            Exit Function
        End Try

        ' Abort may have been called during the file loop, from the per-file dialog or an event
        ' handler, which turns an otherwise finished run into False.
        If m_ProgressCanceled Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Writes the new listing to _dirN.xml and replaces _dir.xml only at the end. The old _dir.xml
    ''' stays readable as a cache of image data while the new one is written.
    ''' </summary>
    Private Sub DirToXml_CreateDirToXml()
        Dim oDD As DirectoryInfo = m_DI_awg.Parent
        Dim colFilesAWG As Collection
        Dim oFI As FileInfo
        Dim oFIPre As FileInfo
        Dim oFISuiv As FileInfo
        Dim colFoldersAWG As Collection
        Dim oDFold As DirectoryInfo
        Dim iIdx As Integer
        Dim bHasInterestingXML As Boolean
        Dim bIsPortrait As Boolean
        Dim oImg As Bitmap
        Dim oImgThumb As Bitmap
        Dim TailleImg As Long
        Dim bCreateThumbSmall As Boolean
        Dim bCreateThumbLarge As Boolean
        Dim FilePathMem As String
        Dim FilePath As String
        Dim FilePathTmp As String
        Dim xmlDoc As XmlDocument
        Dim xmlSl As XmlNodeList
        Dim xmlAt As XmlAttribute
        Dim TailleTotale As Long

        'Charge le XML actuel s'il existe pour en extraire des infos
        'qui ne seront pas recalculées ( time des vignettes )
        FilePath = Path.Combine(m_DI_awg.FullName, "_dir.xml")
        bHasInterestingXML = False
        ' The previous listing is loaded only to reuse image attributes; if none exists xmlDoc
        ' stays Nothing and every image is read from disk.
        If File.Exists(FilePath) Then
            xmlDoc = New XmlDocument()
            xmlDoc.Load(FilePath)
        End If
        'Créer un nouveau XML
        FilePathMem = Path.Combine(m_DI_awg.FullName, "_dirN.xml")
        Dim xtw As New XmlTextWriter(FilePathMem, Encoding.UTF8)
        TailleTotale = 0
        With xtw
            .Formatting = Formatting.Indented
            .Indentation = 3
            .WriteStartDocument()
            .WriteComment(" Created by AWG - www.pelnozo.com ")
            .WriteStartElement("Dir")
            .WriteAttributeString("Name", oDD.Name)
            ' The output folder's parent's parent is the gallery folder's parent, so its name is
            ' needed for the page header data.
            .WriteAttributeString("Parent.Name", oDD.Parent.Name)
            .WriteAttributeString("LastWriteTime", CStr(oDD.LastWriteTime))
            .WriteAttributeString("LastAccessTime", CStr(oDD.LastAccessTime))
            .WriteAttributeString("CreationTime", CStr(oDD.CreationTime))
            If m_DISuiv IsNot Nothing Then
                .WriteAttributeString("NameS", Path.GetFileNameWithoutExtension(m_DISuiv.Name))
                .WriteAttributeString("NameSE", MainAWG.ConvStringToWeb(m_DISuiv.Name, False))
            End If
            If m_DIPrec IsNot Nothing Then
                .WriteAttributeString("NameP", Path.GetFileNameWithoutExtension(m_DIPrec.Name))
                .WriteAttributeString("NamePE", MainAWG.ConvStringToWeb(m_DIPrec.Name, False))
            End If
            ' Folder settings are copied into the Awg element as attributes so the XSLT sheets can
            ' read them. Optional text settings are written only when non-empty, and flags only
            ' when True, as "1".
            .WriteStartElement("Awg")
                .WriteAttributeString("C", m_PropFCurr.ThumbsMaxCols)
                If m_PropFCurr.PrintTxt <> "" Then .WriteAttributeString("PrintTxt", m_PropFCurr.PrintTxt)
                If m_PropFCurr.FooterUrl <> "" Then .WriteAttributeString("FooterUrl", m_PropFCurr.FooterUrl)
                If m_PropFCurr.FooterTxt <> "" Then .WriteAttributeString("FooterTxt", m_PropFCurr.FooterTxt)
                If m_PropFCurr.Transition Then .WriteAttributeString("Transition", "1")
                If m_PropFCurr.IncludeSubDirs Then .WriteAttributeString("IncludeSubDirs", "1")
                If m_PropFCurr.ReturnLink Then .WriteAttributeString("ReturnLink", "1")
                ' P is "0" or "1" depending on whether a password is set; the password itself is
                ' not written.
                .WriteAttributeString("P", CType(IIf(m_PropFCurr.Password = "", "0", "1"), String))
                .WriteAttributeString("Free1Txt", m_PropFCurr.Free1Txt)
                .WriteAttributeString("Free2Txt", m_PropFCurr.Free2Txt)
                If m_PropFCurr.BACKGROUND <> "" Then .WriteAttributeString("css_bg", m_PropFCurr.BACKGROUND)
                .WriteAttributeString("css_bgc", ColorTranslator.ToHtml(m_PropFCurr.BACKGROUND_COLOR))
                .WriteAttributeString("css_color", ColorTranslator.ToHtml(m_PropFCurr.COLOR))
                If m_PropFCurr.FONT_FAMILY <> "" Then .WriteAttributeString("css_font", m_PropFCurr.FONT_FAMILY)
                If m_PropFCurr.FONT_SIZE <> "" Then .WriteAttributeString("css_fontsize", m_PropFCurr.FONT_SIZE)
            .WriteEndElement()

            'Analyse des fichiers
            .WriteStartElement("Files")
            ' Count is written before the loop, so it reflects all listed files even if the loop
            ' is cancelled part way.
            colFilesAWG = MainAWG.collFilesWithoutAWG(oDD)
            .WriteAttributeString("Count", CStr(colFilesAWG.Count))
            For iIdx = 1 To colFilesAWG.Count
                'Ajouter toutes les informations dans la balise F.
                oFI = CType(colFilesAWG(iIdx), FileInfo)
                .WriteStartElement("F")
                .WriteAttributeString("Idx", iIdx.ToString)
                .WriteAttributeString("NameC", oFI.Name)
                .WriteAttributeString("NameE", MainAWG.ConvStringToWeb(Path.GetFileNameWithoutExtension(oFI.Name), False))
                .WriteAttributeString("NameCF", MainAWG.ConvStringToWeb(oFI.Name, False))
                .WriteAttributeString("Name", Path.GetFileNameWithoutExtension(oFI.Name))
                .WriteAttributeString("Extension", oFI.Extension)
                .WriteAttributeString("Size", CStr(oFI.Length))
                TailleTotale += oFI.Length
                .WriteAttributeString("SizeF", MainAWG.ToolsDiv.FormatSize(oFI.Length))
                .WriteAttributeString("CreationTime", CStr(oFI.CreationTime))
                .WriteAttributeString("CreationTimeF", oFI.CreationTime.ToShortDateString)
                .WriteAttributeString("LastAccessTime", CStr(oFI.LastAccessTime))
                .WriteAttributeString("LastAccessTimeT", oFI.LastAccessTime.ToShortDateString)
                .WriteAttributeString("LastWriteTime", CStr(oFI.LastWriteTime))
                .WriteAttributeString("LastWriteTimeT", oFI.LastWriteTime.ToShortDateString)

                ' The flag is re-armed for each file whenever a previous listing exists, because a
                ' failed lookup below clears it for that file only.
                If xmlDoc IsNot Nothing Then
                    bHasInterestingXML = True
                End If
                If bHasInterestingXML Then
                    Try
                        ' The lookup is by exact file name. A file absent from the old listing
                        ' yields Nothing, the member access throws, and the catch switches this
                        ' file to reading the image.
                        Dim oNodeCurrent As Xml.XmlNode =
                            xmlDoc.SelectSingleNode("descendant::F[@NameC='" & oFI.Name & "']")
                        ' An old entry without ImgF counts as having no cached image data, so the
                        ' image is analysed again.
                        If oNodeCurrent.SelectSingleNode("@ImgF") Is Nothing Then
                            bHasInterestingXML = False
                            Exit Try
                        End If
                        .WriteAttributeString("MinS", oNodeCurrent.SelectSingleNode("@MinS").InnerText)
                        .WriteAttributeString("MinB", oNodeCurrent.SelectSingleNode("@MinB").InnerText)
                        .WriteAttributeString("ImgF", oNodeCurrent.SelectSingleNode("@ImgF").InnerText)
                        .WriteAttributeString("ImgH", oNodeCurrent.SelectSingleNode("@ImgH").InnerText)
                        .WriteAttributeString("ImgW", oNodeCurrent.SelectSingleNode("@ImgW").InnerText)
                        .WriteAttributeString("ImgP", oNodeCurrent.SelectSingleNode("@ImgP").InnerText)
                        bIsPortrait = CBool(oNodeCurrent.SelectSingleNode("@ImgP").InnerText)
                        .WriteAttributeString("ImgR", oNodeCurrent.SelectSingleNode("@ImgR").InnerText)
                    Catch ex As Exception
                        bHasInterestingXML = False
                    End Try
                End If

                ' Without cached data the image is opened to measure it. Portrait means height
                ' greater than width, and the longer side is compared with each thumbnail size.
                If Not bHasInterestingXML Then
                    Try
                        oImg = CType(Bitmap.FromFile(oFI.FullName), Bitmap)
                        bIsPortrait = (oImg.Size.Height > oImg.Size.Width)
                        TailleImg = CType(IIf(bIsPortrait, oImg.Size.Height, oImg.Size.Width), Long)
                        ' Example: a 1200x800 image with small size 100 and large size 640 has
                        ' longer side 1200, so both MinS and MinB are "1", and name.s.jpeg and
                        ' name.b.jpeg are saved.
                        bCreateThumbSmall = (TailleImg > CDbl(m_PropFCurr.ThumbsSmallSize))
                        bCreateThumbLarge = (TailleImg > CDbl(m_PropFCurr.ThumbsSize))
                        .WriteAttributeString("MinS", CType(IIf(bCreateThumbSmall, "1", "0"), String))
                        .WriteAttributeString("MinB", CType(IIf(bCreateThumbLarge, "1", "0"), String))
                        .WriteAttributeString("ImgF", oImg.PixelFormat.ToString)
                        .WriteAttributeString("ImgH", oImg.Size.Height.ToString)
                        .WriteAttributeString("ImgW", oImg.Size.Width.ToString)
                        .WriteAttributeString("ImgP", CType(IIf(bIsPortrait, "1", "0"), String))
                        ' ImgR is written as vertical resolution, then "x", then horizontal
                        ' resolution.
                        .WriteAttributeString(
                            "ImgR", _
                            String.Format("{0}x{1}", oImg.VerticalResolution.ToString, oImg.HorizontalResolution.ToString))
                        If bCreateThumbSmall Then
                            oImgThumb = CType(DirToXml_CreateThumbHighRes(oImg, m_PropFCurr.ThumbsSmallSize), Bitmap)
                            oImgThumb.Save(
                                Path.Combine(m_DI_awg.FullName, Path.GetFileNameWithoutExtension(oFI.Name) & ".s.jpeg"),
                                Imaging.ImageFormat.Jpeg)
                            oImgThumb.Dispose()
                        End If
                        If bCreateThumbLarge Then
                            oImgThumb = CType(DirToXml_CreateThumbHighRes(oImg, m_PropFCurr.ThumbsSize), Bitmap)
                            oImgThumb.Save(
                                Path.Combine(m_DI_awg.FullName, Path.GetFileNameWithoutExtension(oFI.Name) & ".b.jpeg"),
                                Imaging.ImageFormat.Jpeg)
                            oImgThumb.Dispose()
                        End If
                        oImg.Dispose()
                    Catch ex As Exception
                        If oImg IsNot Nothing Then oImg.Dispose()
                    End Try
                End If
                .WriteEndElement()

                ' Previous and next names are passed without extension and are empty at the ends
                ' of the list, e.g. the first file gets no Pr attribute and the last no Sv.
                oFISuiv = Nothing
                If iIdx < colFilesAWG.Count Then oFISuiv = CType(colFilesAWG(iIdx + 1), FileInfo)
                Dim strSv As String
                If oFISuiv Is Nothing Then
                    strSv = ""
                Else
                    strSv = Path.GetFileNameWithoutExtension(oFISuiv.Name)
                End If
                Dim strPr As String
                If oFIPre Is Nothing Then
                    strPr = ""
                Else
                    strPr = Path.GetFileNameWithoutExtension(oFIPre.Name)
                End If
                DirToXml_CreateFicHtmlIndividuel(oFI, bIsPortrait, iIdx, strPr, strSv)
                oFIPre = oFI
                oStatCumulée.NbDeFichiersCompatiblesAWG += 1
                m_ProgressCurValue += 1
                RaiseEvent ProgressChange()
                ' DoEvents lets the interface process a cancel request before the flag is tested,
                ' and leaving the loop still closes the Files element.
                Application.DoEvents()
                If m_ProgressCanceled Then Exit For
            Next
            .WriteEndElement()

            'Analyse des dossiers
            If m_PropFCurr.IncludeSubDirs Then
                .WriteStartElement("Dirs")
                colFoldersAWG = MainAWG.collFoldersWithoutAWG(oDD)
                .WriteAttributeString("Count", CStr(colFoldersAWG.Count))
                For iIdx = 1 To colFoldersAWG.Count
                    oDFold = CType(colFoldersAWG(iIdx), DirectoryInfo)
                    .WriteStartElement("D")
                    .WriteAttributeString("Name", Path.GetFileNameWithoutExtension(oDFold.Name))
                    .WriteAttributeString("NameE", MainAWG.ConvStringToWeb(oDFold.Name, False))
                    .WriteAttributeString("Extension", oDFold.Extension)
                    .WriteAttributeString("CreationTime", CStr(oDFold.CreationTime))
                    .WriteAttributeString("LastAccessTime", CStr(oDFold.LastAccessTime))
                    .WriteAttributeString("LastWriteTime", CStr(oDFold.LastWriteTime))
                    .WriteEndElement()
                Next
                .WriteEndElement()
            End If

            ' Closing the writer before reloading the file is needed so the XML is complete and
            ' the file is no longer held open.
            .WriteEndElement()
            .Flush()
            .Close()
        End With

        ' The total size is known only after the loop, and the writer cannot go back to an already
        ' written start tag. The file is therefore reloaded and the Size attribute appended to the
        ' first Files element.
        xmlDoc = New XmlDocument() : xmlDoc.Load(FilePathMem)
        xmlSl = xmlDoc.GetElementsByTagName("Files")
        xmlAt = xmlDoc.CreateAttribute("Size")
        xmlAt.Value = MainAWG.ToolsDiv.FormatSize(TailleTotale)
        xmlSl.Item(0).Attributes.Append(xmlAt)
        xmlDoc.Save(FilePathMem)
        ' Any error while swapping the files is ignored, which leaves the previous _dir.xml or the
        ' _dirN.xml file in place.
        Try
            File.Delete(FilePath)
            File.Move(FilePathMem, FilePath)
        Catch ex As Exception
        End Try

        'fichier tmp : Tester s'il reste des choses
        FilePathTmp = Path.Combine(m_DI_awg.FullName, "_tmp.xml")
        If File.Exists(FilePathTmp) Then
            Try
                File.Delete(FilePathTmp)
            Catch ex As Exception
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Builds a one-element XML document for a single file and transforms it into its own page.
    ''' Example: index 3 gives 3.htm, and 3d.htm when Diaporama is set.
    ''' </summary>
    Private Sub DirToXml_CreateFicHtmlIndividuel(
        ByVal oFi As FileInfo, _
        ByVal bIsPortrait As Boolean, _
        ByVal idxCur As Integer, _
        ByVal strPr As String, _
        ByVal strSv As String)

        Dim xmlDoc As New XmlDocument()
        Dim xd As XmlDeclaration
        Dim xe As XmlElement
        Dim xaCurrentIdx As XmlAttribute
        Dim xaNameC As XmlAttribute
        Dim xaNameE As XmlAttribute
        Dim xaName As XmlAttribute
        Dim xaP As XmlAttribute
        Dim xaDiapo As XmlAttribute
        Dim xaT As XmlAttribute
        Dim FilePath As String
        Dim ft As XslTransform

        FilePath = Path.Combine(m_DI_awg.FullName, "_tmp.xml")
        ' The declaration goes in first and the File element after it, so File becomes the
        ' document element.
        xd = xmlDoc.CreateXmlDeclaration("1.0", Nothing, Nothing)
        xmlDoc.InsertBefore(xd, xmlDoc.DocumentElement)
        xe = xmlDoc.CreateElement("File")
        xmlDoc.InsertAfter(xe, xd)
        xaCurrentIdx = xmlDoc.CreateAttribute("CurrentIdx")
        xaCurrentIdx.InnerText = CStr(idxCur)
        xe.SetAttributeNode(xaCurrentIdx)
        xaNameC = xmlDoc.CreateAttribute("NameC")
        xaNameC.InnerText = oFi.Name
        xe.SetAttributeNode(xaNameC)
        xaNameE = xmlDoc.CreateAttribute("NameE")
        xaNameE.InnerText = MainAWG.ConvStringToWeb(oFi.Name, False)
        xe.SetAttributeNode(xaNameE)
        xaName = xmlDoc.CreateAttribute("Name")
        xaName.InnerText = Path.GetFileNameWithoutExtension(oFi.Name)
        xe.SetAttributeNode(xaName)
        xaP = xmlDoc.CreateAttribute("P")
        xaP.InnerText = CStr(IIf(bIsPortrait, "1", "0"))
        xe.SetAttributeNode(xaP)
        xaDiapo = xmlDoc.CreateAttribute("Diapo")
        xaDiapo.InnerText = m_PropFCurr.DiaporamaDelay
        xe.SetAttributeNode(xaDiapo)
        xaT = xmlDoc.CreateAttribute("T")
        xaT.InnerText = CStr(IIf(m_PropFCurr.Transition, "1", "0"))
        xe.SetAttributeNode(xaT)
        If m_PropFCurr.PrintTxt <> "" Then
            Dim xaPrintTxt As XmlAttribute
            xaPrintTxt = xmlDoc.CreateAttribute("PrintTxt")
            xaPrintTxt.InnerText = m_PropFCurr.PrintTxt
            xe.SetAttributeNode(xaPrintTxt)
        End If
        If strPr <> "" Then
            Dim xaPr As XmlAttribute
            xaPr = xmlDoc.CreateAttribute("Pr")
            xaPr.InnerText = strPr
            xe.SetAttributeNode(xaPr)
        End If
        If strSv <> "" Then
            Dim xaSv As XmlAttribute
            xaSv = xmlDoc.CreateAttribute("Sv")
            xaSv.InnerText = strSv
            xe.SetAttributeNode(xaSv)
        End If

        ' Save overwrites _tmp.xml left from the previous file, so the transform below reads only
        ' this file's data.
        xmlDoc.Save(FilePath)

        ft = New XslTransform()
        Try
            ft.Load(Application.StartupPath & "\res\sty\_default\id.xslt")
            ft.Transform(
                FilePath, Path.Combine(m_DI_awg.FullName, idxCur.ToString & ".htm"), _
                Nothing)
            If m_PropFCurr.Diaporama Then
                ft.Load(Application.StartupPath & "\res\sty\_default\idd.xslt")
                ft.Transform(
                    FilePath, Path.Combine(m_DI_awg.FullName, idxCur.ToString & "d.htm"), _
                    Nothing)
            End If
        Catch ex As Exception
            If MessageBox.Show(
                oFi.Name & vbCrLf & vbCrLf & _
                ex.Message & _
                vbCrLf & vbCrLf & _
                "Continuer ?",
                "AWG - XML Indiv. Transform",
                MessageBoxButtons.YesNo,
                MessageBoxIcon.Error) = DialogResult.No Then
                Abort()
            End If
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Scales the image so its longer side fits the thumbnail size minus a 2-pixel border on each
    ''' side. The returned bitmap has exactly the scaled dimensions, and the caller saves and
    ''' disposes it.
    ''' </summary>
    Private Function DirToXml_CreateThumbHighRes(ByVal imgSrc As Image, ByVal sThumbsSize As String) As Image
        Dim bmSource As New Bitmap(imgSrc)
        Dim BorderWidth As Integer = 2
        Dim ThumbSize As Integer = CInt(sThumbsSize)
        Dim ThumbSizeWithoutBorder As Integer = ThumbSize - (BorderWidth * 2)
        Dim NewHeight As Integer
        Dim NewWidth As Integer
        Dim LeftPos As Integer
        Dim TopPos As Integer
        ' Example with size 100 (96 without border): an 800x600 image gives 96x72, a 600x800 image
        ' gives 72x96. A square image takes the Else branch and gives 96x96.
        If bmSource.Width > bmSource.Height Then
            NewWidth = ThumbSizeWithoutBorder
            NewHeight = CInt(ThumbSizeWithoutBorder / bmSource.Width * bmSource.Height)
            LeftPos = 0
            TopPos = CInt((ThumbSizeWithoutBorder - NewHeight) / 2)
        Else
            NewWidth = CInt(ThumbSizeWithoutBorder / bmSource.Height * bmSource.Width)
            NewHeight = ThumbSizeWithoutBorder
            LeftPos = CInt((ThumbSizeWithoutBorder - NewWidth) / 2)
            TopPos = 0
        End If
        Dim bmThumb As New Bitmap(NewWidth, NewHeight)
        Dim grPhoto As Graphics = Graphics.FromImage(bmThumb)
        Dim imRectangle As New Rectangle
        imRectangle.Width = NewWidth
        imRectangle.Height = NewHeight
        imRectangle.X = 0
        imRectangle.Y = 0
        grPhoto.DrawImage(bmSource, imRectangle)
        Dim Monrandom As New Random()

        ' Random.Next(1, 5) returns 1 to 4, so when IsRegistered is False about one thumbnail in
        ' four gets the evaluation caption in its top-left corner.
        If oL.IsRegistered = False AndAlso Monrandom.Next(1, 5) = 3 Then
            grPhoto.DrawString(
                "Evaluation d'AWG" & vbCrLf & "© Pelnozo.com",
                New Font("Arial", 7),
                New SolidBrush(Color.White),
                5, 5)
        End If
        ' Only the Graphics and the copied source are disposed here; imgSrc stays owned and
        ' disposed by the caller.
        grPhoto.Dispose()
        bmSource.Dispose()

        Return bmThumb
    End Function
End Class
