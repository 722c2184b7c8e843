Option Explicit On 

Imports System
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.XPath
Imports System.Collections
Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.Security.Cryptography

''' <summary>
''' Holds the album-generation settings for one folder and shows them in a property grid, using the
''' attributes on each property for category, description, default value and drop-down list. The
''' settings are read from an XML file through MainAWG.Cfg and written back by IOFile(True).
''' IOFile(True) runs either on every change, when autosave is on, or when a caller asks for it.
''' </summary>
<DefaultProperty("FONT_FAMILY"), DescriptionAttribute("AWG PropertiesByFolder")> Public Class PropertiesByFolderC

    '++++++++++++++++++++++++
    Public Event eventIsDirty()
    ''' <summary>
    ''' Raised at the end of each load in IOFile, and each time IsDirty is set to True, after any
    ''' autosave has finished.
    ''' </summary>
    Public Event eventPropertyChange()
    ''' <summary>
    ''' Path of the XML file that IOFile reads and writes. It stays unset when the source folder is
    ''' the startup folder, and IOFile then returns without doing anything.
    ''' </summary>
    Private m_CurrentXMLFileName As String

    ''' <summary>
    ''' Backing flag for IsDirty. IOFile clears it directly, so clearing it never triggers another
    ''' save.
    ''' </summary>
    Private m_IsDirty As Boolean
    Private m_DISrc As DirectoryInfo
    Private m_PathSrc As String
    ''' <summary>
    ''' Base64 text of the background image last embedded by m_BACKGROUND_SauverEnFichier. It is ""
    ''' when no image name was given or the file was missing.
    ''' </summary>
    Private m_BGBinEnTexte As String
    ''' <summary>
    ''' Set by New(True). Setters that call IsReadOnlyForDefault then refuse the new value and show
    ''' a message. Setters without that call still accept changes.
    ''' </summary>
    Private m_ReadOnly As Boolean = False
    ''' <summary>
    ''' When True, each IsDirty = True writes the whole file at once. Only the three-argument
    ''' constructor can set it to True, and LoadFrom turns it off.
    ''' </summary>
    Private m_AutoSave As Boolean = False
    Friend m_IsPropaged As Boolean = False
    ''' <summary>
    ''' Copies the _Locale choice made in the three-argument constructor. Later changes through
    ''' Persistente do not update it.
    ''' </summary>
    Friend m_IsLocale As Boolean = False

    ''' <summary>
    ''' Points the object at an explicit XML file and reads it without running Init first, so the
    ''' object's earlier values are overwritten by what the file provides, each read given its
    ''' default. Autosave is turned off first, so later edits are not written until a caller saves.
    ''' When _Locale is already True and the folder is not the startup folder, IOFile reads that
    ''' folder's _awg.xml instead of sXmlFile.
    ''' </summary>
    Friend Sub LoadFrom(ByVal sXmlFile As String)
        m_AutoSave = False
        Dim Fi As New FileInfo(sXmlFile)
        m_PathSrc = Fi.Directory.FullName
        m_DISrc = New DirectoryInfo(m_PathSrc)
        m_CurrentXMLFileName = sXmlFile
        IOFile(False)
    End Sub

    ''' <summary>
    ''' Builds an object holding only the Init defaults, with no file bound. When bReadOnly is True,
    ''' the setters guarded by IsReadOnlyForDefault are locked.
    ''' </summary>
    Friend Sub New(ByVal bReadOnly As Boolean)
        m_ReadOnly = bReadOnly
        Init()
    End Sub
    Friend Sub New()
        Init()
    End Sub
    Friend Sub New(ByVal sPathSrc As String, ByVal ConfirmCreate As Boolean, ByVal AutoSave As Boolean)
        ' Init runs before m_AutoSave is assigned, so its IsDirty = False cannot start a save. Its
        ' values remain as the fallback when nothing is loaded.
        Init()

        Try
            m_AutoSave = AutoSave
            m_PathSrc = sPathSrc
            ' The string comparison that follows is exact and case-sensitive. A path that names
            ' the startup folder in a different form is treated as a different folder.
            m_DISrc = New DirectoryInfo(m_PathSrc)
            'S'il s'agit du même dossier, ne rien charger car les propriétés sont celles par défaut
            If Not m_PathSrc = Application.StartupPath Then
                'Vérifier si un fichier _awg.xml existe, sinon utiliser le fichier par défaut
                If File.Exists(Path.Combine(m_PathSrc, "_awg.xml")) Then
                    ' The folder has its own settings file, so it is both read from and saved to,
                    ' and the settings count as local.
                    m_CurrentXMLFileName = Path.Combine(m_PathSrc, "_awg.xml")
                    m_IsLocale = True
                    _Locale = True
                Else
                    ' The folder has no _awg.xml, so the shared _default.xml in the startup folder
                    ' supplies the values. A later save with _Locale still False is directed by
                    ' IOFile, not back to this file.
                    m_CurrentXMLFileName = Path.Combine(Application.StartupPath, "_default.xml")
                    m_IsLocale = False
                    _Locale = False
                End If
            End If

        Catch E As Exception
            ' Any failure is rethrown as a plain Exception that keeps only the message text.
            Throw New Exception(E.Message)
        End Try
        ' This read also runs for the startup folder. There m_CurrentXMLFileName is still Nothing,
        ' which VB treats as equal to "", so IOFile returns at once and the Init values stay.
        IOFile(False)
    End Sub

    ''' <summary>
    ''' Resets every stored setting to the value of its d_ constant, or to "" or True/False, so a
    ''' fresh object matches the DefaultValue attributes the property grid compares against. _Locale
    ''' is not touched.
    ''' </summary>
    Friend Sub Init()
        _Propagate = True
        _IncludeSubDirs = True
        _Password = ""
        _WelcomePage = False
        _ReturnLink = True
        _PrintTxt = ""
        _Free1Txt = ""
        _Free2Txt = ""
        _FooterTxt = ""
        _FooterUrl = ""
        _FooterTrg = ""
        _Style = ""
        _Diaporama = True
        _DiaporamaDelay = d_DiaporamaDelay
        _BACKGROUND = ""
        ' The colour constants are HTML colour names. For example, "Black" parses to Color.Black,
        ' and IOFile writes it back as "Black".
        _BACKGROUND_COLOR = ColorTranslator.FromHtml(PropertiesByFolderC.d_BACKGROUND_COLOR)
        _COLOR = ColorTranslator.FromHtml(PropertiesByFolderC.d_COLOR)
        _FONT_FAMILY = PropertiesByFolderC.d_FONT_FAMILY
        _FONT_SIZE = PropertiesByFolderC.d_FONT_SIZE
        _Transition = True
        _ThumbsEffect = True
        _ThumbsMaxCols = PropertiesByFolderC.d_ThumbsMaxCols
        _ThumbsSize = PropertiesByFolderC.d_ThumbsSize
        _ThumbsSmallSize = PropertiesByFolderC.d_ThumbsSmallSize
        _HR_css = ""
        ' Setting False only stores the flag and leaves the setter before the autosave and event
        ' branches.
        IsDirty = False
    End Sub
    ''' <summary>
    ''' The dirty flag is also the save trigger. Every public setter assigns True after storing its
    ''' value. With autosave on, this writes the file and then raises eventPropertyChange.
    ''' </summary>
    Friend Property IsDirty() As Boolean
        Get
            Return m_IsDirty
        End Get
        Set(ByVal value As Boolean)
            m_IsDirty = value
            If Not m_IsDirty Then Exit Property
            If m_AutoSave Then
                ' IOFile(True) ends by clearing m_IsDirty, so event handlers see IsDirty as False
                ' after an autosave and True otherwise.
                IOFile(True)
            End If
            RaiseEvent eventPropertyChange()
        End Set
    End Property
    ''' <summary>
    ''' Reads (False) or writes (True) every setting in the current XML file. Both directions first
    ''' work out which file applies and stop early when there is no folder, no file name, or a
    ''' folder that does not exist. A save also removes stale password cache folders and leaves the
    ''' file hidden and read-only. Each key is passed to MainAWG.Cfg with its default.
    ''' </summary>
    Friend Sub IOFile(ByVal bOpenFalseSaveTrue As Boolean)
        Dim CFG As New MainAWG.Cfg, CurrentCfg As String = "", Fi As FileInfo = Nothing, sMDP As String = "", Di As DirectoryInfo = Nothing
        If IsNothing(m_DISrc) Then Exit Sub
        If m_CurrentXMLFileName = "" Then Exit Sub
        If Not m_DISrc.Exists Then Exit Sub
        ' The startup folder holds the shared defaults, so the redirections below apply only to
        ' other folders. The comparison is an exact string match.
        If Not m_DISrc.FullName = Application.StartupPath Then
            ' Saving with local settings switched off while the folder still has an _awg.xml
            ' removes that file (clearing hidden and read-only first so Delete can succeed) and
            ' redirects the save to _awg.xml in the startup folder.
            If bOpenFalseSaveTrue AndAlso File.Exists(Path.Combine(m_DISrc.FullName, "_awg.xml")) AndAlso Not _Locale Then
                Fi = New FileInfo(Path.Combine(m_DISrc.FullName, "_awg.xml"))
                Fi.Attributes = Fi.Attributes And Not FileAttributes.Hidden 'Fichier non caché
                Fi.Attributes = Fi.Attributes And Not FileAttributes.ReadOnly
                Fi.Delete()
                Fi = New FileInfo(Path.Combine(Application.StartupPath, "_awg.xml"))
                m_CurrentXMLFileName = Fi.FullName
            End If
            ' With local settings on, the folder's own _awg.xml is always the target, whatever
            ' file was loaded before. SaveOnLocal relies on this.
            If _Locale Then
                m_CurrentXMLFileName = Path.Combine(m_DISrc.FullName, "_awg.xml")
            End If
        End If

        Fi = New FileInfo(m_CurrentXMLFileName)
        CurrentCfg = Fi.FullName
        ' The file is left hidden and read-only after each save, so those attributes are lifted
        ' first to let the writes below replace its content.
        If bOpenFalseSaveTrue AndAlso Fi.Exists Then
            Fi.Attributes = Fi.Attributes And Not FileAttributes.Hidden 'Fichier non caché
            Fi.Attributes = Fi.Attributes And Not FileAttributes.ReadOnly
        End If
        With CFG
            If bOpenFalseSaveTrue Then
                '+++++++++++++++++++++++++Sauvegarde vers un fichier _awg.xml++++++++++++++++++++++++++++++++++++++++++++++++++
                'Si un mot de passe est déjà défini (et sans le modifier), ne rien affecter
                Dim sMDPExistant As String = .Read("_Password", "", CurrentCfg)
                ' Before writing, the password already stored is decrypted and compared with the
                ' current one.
                If Not sMDPExistant = "" Then
                    ' When the password changes, the cache folder named after the old one, next to
                    ' the settings file, is deleted with all its contents. For example, a stored
                    ' "abc" and a new "xyz" remove the folder "_awg.abc". An unchanged password
                    ' deletes nothing.
                    If Not MotDePasse(sMDPExistant, False) = _Password Then
                        Di = New DirectoryInfo(Path.Combine(Fi.Directory.FullName, "_awg." & MotDePasse(sMDPExistant, False)))
                        'Si un mot de passe était déjà défini, le stockage de fichier cache vers le mot de passe existant doit être effacé car on stocke maintenant vers le futur mot de passe
                        If Di.Exists Then Di.Delete(True)
                    End If
                End If
                'Si un mot de passe est défini ou change, il faut refaire un stockage de fichier cache
                If Not _Password = "" Then
                    ' The password is saved as Base64 of its encrypted form. A password also
                    ' forces the welcome page on. That is assigned to the field directly, so
                    ' IsDirty is not set again during the save.
                    .Write("_Password", MotDePasse(_Password, True), CurrentCfg) 'Crypte 1 ou 0
                    'Contrainte
                    If Not _WelcomePage Then _WelcomePage = True
                Else
                    'Le mot de passe est enlevé.
                    .Write("_Password", "", CurrentCfg)
                End If
                ' Booleans are stored as "1" or "0". The read branch turns them back with CType,
                ' which accepts these digits as well as "True" and "False".
                .Write("_WelcomePage", CType(IIf(_WelcomePage, "1", "0"), String), CurrentCfg)
                .Write("_Propagate", CType(IIf(_Propagate, "1", "0"), String), CurrentCfg)
                .Write("_ReturnLink", CType(IIf(_ReturnLink, "1", "0"), String), CurrentCfg)
                .Write("_IncludeSubDirs", CType(IIf(_IncludeSubDirs, "1", "0"), String), CurrentCfg)
                .Write("_PrintTxt", _PrintTxt, CurrentCfg)
                .Write("_Free1Txt", _Free1Txt, CurrentCfg)
                .Write("_Free2Txt", _Free2Txt, CurrentCfg)
                .Write("_FooterTxt", _FooterTxt, CurrentCfg)
                .Write("_FooterUrl", _FooterUrl, CurrentCfg)
                .Write("_FooterTrg", _FooterTrg, CurrentCfg)
                .Write("_Diaporama", CType(IIf(_Diaporama, "1", "0"), String), CurrentCfg)
                ' Numeric settings are kept as strings throughout, so they are written as they
                ' were entered and checked in their setters.
                .Write("_DiaporamaDelay", _DiaporamaDelay, CurrentCfg)
                .Write("_Style", _Style, CurrentCfg)
                .Write("_BACKGROUND", _BACKGROUND, CurrentCfg)
                ' Colours are stored as HTML text. A named colour gives its name, for example
                ' Color.White becomes "White". An unnamed one gives "#RRGGBB". FromHtml on reading
                ' accepts both forms.
                .Write("_COLOR", ColorTranslator.ToHtml(_COLOR), CurrentCfg)
                .Write("_BACKGROUND_COLOR", ColorTranslator.ToHtml(_BACKGROUND_COLOR), CurrentCfg)
                .Write("_FONT_FAMILY", _FONT_FAMILY, CurrentCfg)
                .Write("_FONT_SIZE", _FONT_SIZE, CurrentCfg)
                .Write("_Transition", CType(IIf(_Transition, "1", "0"), String), CurrentCfg)
                .Write("_ThumbsEffect", CType(IIf(_ThumbsEffect, "1", "0"), String), CurrentCfg)
                .Write("_ThumbsMaxCols", _ThumbsMaxCols, CurrentCfg)
                .Write("_ThumbsSize", _ThumbsSize, CurrentCfg)
                .Write("_ThumbsSmallSize", _ThumbsSmallSize, CurrentCfg)
                .Write("_HR_css", _HR_css, CurrentCfg)
            Else
                '+++++++++++++++++++++++++Ouverture d'un fichier _awg.xml++++++++++++++++++++++++++++++++++++++++++++++++++
                'Attention au mal formé
                _WelcomePage = CType(.Read("_WelcomePage", "0", CurrentCfg), Boolean)
                ' CType from string to Boolean accepts "1", "0", "True" and "False". Any other
                ' text raises InvalidCastException and stops the load partway. A missing
                ' _Propagate key reads as "0", that is False, unlike the True that Init gives.
                _Propagate = CType(.Read("_Propagate", "0", CurrentCfg), Boolean)
                ' CType(True, String) is "True", so a missing key reads as True.
                _ReturnLink = CType(.Read("_ReturnLink", CType(True, String), CurrentCfg), Boolean)
                _IncludeSubDirs = CType(.Read("_IncludeSubDirs", CType(True, String), CurrentCfg), Boolean)
                ' An empty stored password means none. Otherwise the Base64 text is decoded and
                ' decrypted by MotDePasse, which raises FormatException on text that is not valid
                ' Base64.
                sMDP = .Read("_Password", "", CurrentCfg)
                If Not sMDP = "" Then
                    _Password = MotDePasse(sMDP, False)
                Else
                    _Password = ""
                End If
                ' The default is built from the d_Diaporama constant as "1" or "0", the same
                ' encoding the save branch writes.
                _Diaporama = CType(.Read("_Diaporama", CType(IIf(d_Diaporama, "1", "0"), String), CurrentCfg), Boolean)
                _DiaporamaDelay = .Read("_DiaporamaDelay", PropertiesByFolderC.d_DiaporamaDelay, CurrentCfg)

                _PrintTxt = .Read("_PrintTxt", "", CurrentCfg)
                _Free1Txt = .Read("_Free1Txt", "", CurrentCfg)
                _Free2Txt = .Read("_Free2Txt", "", CurrentCfg)
                _FooterTxt = .Read("_FooterTxt", "", CurrentCfg)
                _FooterUrl = .Read("_FooterUrl", "", CurrentCfg)
                _FooterTrg = .Read("_FooterTrg", "", CurrentCfg)
                _Style = .Read("_Style", "", CurrentCfg)
                _BACKGROUND = .Read("_BACKGROUND", "", CurrentCfg)
                ' A missing colour key falls back to the colour name in the constant, which
                ' FromHtml then parses.
                _BACKGROUND_COLOR = ColorTranslator.FromHtml(.Read("_BACKGROUND_COLOR", PropertiesByFolderC.d_BACKGROUND_COLOR, CurrentCfg))
                _COLOR = ColorTranslator.FromHtml(.Read("_COLOR", PropertiesByFolderC.d_COLOR, CurrentCfg))
                _FONT_FAMILY = .Read("_FONT_FAMILY", PropertiesByFolderC.d_FONT_FAMILY, CurrentCfg)
                _FONT_SIZE = .Read("_FONT_SIZE", PropertiesByFolderC.d_FONT_SIZE, CurrentCfg)
                _Transition = CType(.Read("_Transition", CType(True, String), CurrentCfg), Boolean)
                _ThumbsEffect = CType(.Read("_ThumbsEffect", CType(True, String), CurrentCfg), Boolean)
                _ThumbsMaxCols = .Read("_ThumbsMaxCols", PropertiesByFolderC.d_ThumbsMaxCols, CurrentCfg)
                _ThumbsSize = .Read("_ThumbsSize", PropertiesByFolderC.d_ThumbsSize, CurrentCfg)
                _ThumbsSmallSize = .Read("_ThumbsSmallSize", PropertiesByFolderC.d_ThumbsSmallSize, CurrentCfg)
                _HR_css = .Read("_HR_css", "", CurrentCfg)
                ' The event is raised only after a load. Saves reach listeners through the IsDirty
                ' setter instead.
                RaiseEvent eventPropertyChange()
            End If
        End With

        'Attributes Read + Hidden
        If bOpenFalseSaveTrue Then
            ' After a save, the settings file is hidden and marked read-only again. A later save
            ' or background embed must lift both attributes first.
            Fi = New FileInfo(m_CurrentXMLFileName)
            If Fi.Exists Then
                Fi.Attributes = Fi.Attributes Or FileAttributes.Hidden 'Fichier caché
                Fi.Attributes = Fi.Attributes Or FileAttributes.ReadOnly 'Fichier en lecture seule
            End If
        End If
        ' Cleared on the field, not through IsDirty, so the end of a save cannot start another
        ' save or raise the event.
        m_IsDirty = False
    End Sub

    ''' <summary>
    ''' Forces the settings to belong to the source folder and saves them. Through the _Locale
    ''' branch in IOFile, this writes the folder's own _awg.xml even if the values were loaded from
    ''' _default.xml.
    ''' </summary>
    Friend Sub SaveOnLocal()
        _Locale = True
        IOFile(True)
    End Sub

    ''' <summary>
    ''' Recreates the embedded background image as a real file in DITrg. It reads the Base64 text
    ''' and the original file name that m_BACKGROUND_SauverEnFichier stored in the current XML file.
    ''' </summary>
    Friend Sub AwgImgBgSaveTo(ByVal DITrg As DirectoryInfo)
        'Extraire l'image du document source
        Dim xmlDoc As New Xml.XmlDocument
        xmlDoc.Load(m_CurrentXMLFileName)
        Dim fsBg As System.IO.FileStream
        Dim bytes() As Byte
        Dim xmlNode As Xml.XmlNode
        Dim sExt As String
        ' When the file has no _BACKGROUND element, a detached empty one stands in. Its empty text
        ' makes the method return on the next line without writing anything.
        If IsNothing(xmlDoc.GetElementsByTagName("_BACKGROUND").Item(0)) Then xmlNode = xmlDoc.CreateElement("_BACKGROUND") Else xmlNode = xmlDoc.GetElementsByTagName("_BACKGROUND").Item(0)
        If xmlNode.InnerText = "" Then Exit Sub
        If xmlNode.Attributes("Value").Value = "" Then Exit Sub

        ' Only the extension of the stored name is kept. For example, "texture.jpg" gives ".jpg",
        ' and the output file is "_awg.bg.jpg", the name AwgCssToString refers to.
        sExt = New FileInfo(xmlNode.Attributes("Value").Value).Extension

        ' FileMode.Create replaces any image written by an earlier run.
        fsBg = New System.IO.FileStream(Path.Combine(DITrg.FullName, "_awg.bg" & sExt), IO.FileMode.Create, IO.FileAccess.Write)
        bytes = System.Convert.FromBase64String(xmlNode.InnerText)
        fsBg.Write(bytes, 0, bytes.Length)
        fsBg.Flush()
        fsBg.Close()

    End Sub

    ''' <summary>
    ''' Writes the stylesheet used by pages in subfolders as _awg.css in DITrg, with the system's
    ''' default code page.
    ''' </summary>
    Friend Sub AwgCssSaveTo(ByVal DITrg As DirectoryInfo)
        Dim fsCSS As New FileStream(Path.Combine(DITrg.FullName, "_awg.css"), IO.FileMode.Create, IO.FileAccess.Write)
        Dim writer As New StreamWriter(fsCSS, System.Text.Encoding.Default)
        ' FileMode.Create has just emptied the file, so seeking to the end leaves the position at
        ' 0 and the text is written from the start.
        writer.BaseStream.Seek(0, SeekOrigin.End)
        With writer
            .WriteLine(AwgCssToString(False))
            .Flush()
            .Close()
        End With
        fsCSS.Close()
    End Sub

    ''' <summary>
    ''' Builds the album's CSS text from the appearance settings. bForHead selects the
    ''' background-image path for the root page header (True) or for the _awg.css used by subfolder
    ''' pages (False). The link and hover colours reuse the text and background colours collected in
    ''' the first part.
    ''' </summary>
    Friend Function AwgCssToString(ByVal bForHead As Boolean) As String
        Dim sBgcolor As String = "", sColor As String = ""
        Dim sBody As String = ""
        ' Color is a structure, so the boxed value passed to IsNothing is never Nothing. These two
        ' rules are always emitted, and sColor and sBgcolor are always filled for the link rules
        ' below.
        If Not IsNothing(COLOR) Then
            sColor = ColorTranslator.ToHtml(COLOR)
            sBody += " COLOR: " & sColor & ";"
        End If
        If Not IsNothing(BACKGROUND_COLOR) Then
            sBgcolor = ColorTranslator.ToHtml(BACKGROUND_COLOR)
            sBody += " BACKGROUND-COLOR: " & sBgcolor & ";"
        End If
        If Not IsNothing(FONT_FAMILY) Then
            ' The font name is wrapped in single quotes so names containing spaces, such as Times
            ' New Roman, stay one value.
            sBody += " FONT-FAMILY: '" & FONT_FAMILY & "';"
        End If
        If Not IsNothing(FONT_SIZE) Then
            sBody += " FONT-SIZE: " & FONT_SIZE & ";"
        End If
        ' The image path depends on the page's place and on the password. With a password, the
        ' root header uses '_awg.bg.jpg' and subfolder CSS uses '../_awg.bg.jpg'. Without one, the
        ' root uses '_awg/_awg.bg.jpg' and subfolders use '_awg.bg.jpg'.
        If Not BACKGROUND = "" Then
            Dim sExt As String = New FileInfo(BACKGROUND).Extension
            If bForHead Then
                'C'est insérer dans le header (document à la racine)
                If Not Password = "" Then
                    sBody += " BACKGROUND-IMAGE: url('_awg.bg" & sExt & "');"
                Else
                    sBody += " BACKGROUND-IMAGE: url('_awg/_awg.bg" & sExt & "');"
                End If
            Else
                'C'est de l'extension (document dans des sous dossiers)
                If Not Password = "" Then
                    sBody += " BACKGROUND-IMAGE: url('../_awg.bg" & sExt & "');"
                Else
                    sBody += " BACKGROUND-IMAGE: url('_awg.bg" & sExt & "');"
                End If
            End If
        End If

        Dim sThumbs As String = ""
        ' The pixelate filter rule for thumbnails is added only when ThumbsEffect is on.
        If ThumbsEffect Then
            sThumbs &= " .Thumb" & vbTab & "    {filter: progid:DXImageTransform.Microsoft.Pixelate(MaxSquare=0,Duration=0);}" & vbTab & vbCrLf
        End If
        sThumbs &= " A:link" & vbTab & "    {text-decoration: none;  COLOR: " & sColor & ";}" & vbTab & vbCrLf
        sThumbs &= " A:active" & vbTab & "{text-decoration: none;  COLOR: " & sColor & ";}" & vbTab & vbCrLf
        sThumbs &= " A:visited" & vbTab & "{text-decoration: none;  COLOR: " & sColor & ";}" & vbTab & vbCrLf
        ' Hover swaps the two colours. With the defaults White on Black, a hovered link shows
        ' black text on a white background.
        sThumbs &= " A:hover" & vbTab & "{text-decoration: none;  COLOR: " & sBgcolor & "; BACKGROUND-COLOR: " & sColor & ";}" & vbTab & vbCrLf
        sThumbs &= " BODY       {" & sBody & "}" & vbCrLf
        ' TABLE gets FONT_SIZE as its own rule, in addition to BODY.
        sThumbs &= " TABLE      {FONT-SIZE: " & FONT_SIZE & ";}" & vbCrLf
        sThumbs &= " HR         { COLOR: " & sColor & "}"
        Return sThumbs

    End Function


    ''' <summary>
    ''' Encrypts (True) or decrypts (False) the stored password, and returns "" for empty input in
    ''' both directions. Encrypting takes the cipher text, turns it into UTF-8 bytes and then into
    ''' Base64. Decrypting runs the same steps in reverse, so the UTF-8 step restores exactly the
    ''' characters Encryptor produced.
    ''' </summary>
    Private Function MotDePasse(ByVal sEntree As String, ByVal bCrypte1Décrypte0 As Boolean) As String
        Dim aByte() As Byte, aByte64() As Byte
        Dim uniEnc As New System.Text.UTF8Encoding

        If sEntree = "" Then Return ""
        If bCrypte1Décrypte0 Then
            ' For example, a 5-character password becomes 8 cipher bytes after block padding.
            ' Those become 8 characters, up to 16 UTF-8 bytes, and at most 24 Base64 characters.
            aByte = uniEnc.GetBytes(Encryptor.Encrypt(sEntree))
            Return Convert.ToBase64String(aByte)
        Else
            aByte64 = Convert.FromBase64String(sEntree)
            Return Encryptor.Decrypt(New String(uniEnc.GetChars(aByte64)))
        End If
    End Function

    ''' <summary>
    ''' Offers the names of the subfolders of res\sty under the startup folder as suggestions while
    ''' still allowing free text. Each call scans the disk again, and a missing folder raises
    ''' DirectoryNotFoundException.
    ''' </summary>
    Private Class StyleConverter
        Inherits StringConverter

        Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
            Return False
        End Function

        Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
            Dim Coll As ICollection = collStyle()
            Return New StandardValuesCollection(Coll)
        End Function
        ''' <summary>
        ''' The collection holds DirectoryInfo objects, not strings. The grid therefore shows each
        ''' entry through its text form.
        ''' </summary>
        Friend Shared Function collStyle() As Collection
            'Class lent. Envisager de la supprimer si besoin de gagner un peu de performance.
            Dim Di As New DirectoryInfo(Path.Combine(Application.StartupPath, "res\sty"))
            Dim Coll As New Collection, Sdi As DirectoryInfo
            For Each Sdi In Di.GetDirectories
                Coll.Add(Sdi)
            Next
            Return Coll
        End Function
    End Class
    ''' <summary>
    ''' Gives FooterTrg a drop-down of the standard HTML target names. Because the list is not
    ''' exclusive, any other frame name can still be typed.
    ''' </summary>
    Private Class TargetNameConverter
        Inherits StringConverter

        Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
            Return False
        End Function

        Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
            Dim TargetNames() As String = {"_blank", "_self", "_parent", "_top"}
            Return New StandardValuesCollection(TargetNames)
        End Function
    End Class
    ''' <summary>
    ''' Symmetric triple-DES encryption of short strings with a fixed key and vector. The cipher
    ''' bytes are returned as a string, one character per byte.
    ''' </summary>
    Private Class Encryptor
        ''' <summary>
        ''' One shared provider is used. Each call creates a new encryptor or decryptor from it with
        ''' the same key and vector, so no state carries over between calls.
        ''' </summary>
        Private Shared des As New TripleDESCryptoServiceProvider
        Private Shared ReadOnly Property Key() As Byte()
            Get
                ' The key is a fixed text padded with null characters to 24, the key length for
                ' triple DES, then turned into bytes with the default code page.
                Return Encoding.Default.GetBytes("Album Web Generator".PadRight(24, vbNullChar))
            End Get
        End Property
        Private Shared ReadOnly Property Vector() As Byte()
            Get
                Return Encoding.Default.GetBytes("Album Web Generator".PadRight(8, vbNullChar))
            End Get
        End Property
        ''' <summary>
        ''' Encrypt and Decrypt differ only in the transform they pass to Transform, which does the
        ''' byte handling for both.
        ''' </summary>
        Public Shared Function Encrypt(ByVal Text As String) As String
            Return Transform(Text, des.CreateEncryptor(Key, Vector))
        End Function

        Public Shared Function Decrypt(ByVal encryptedText As String) As String
            Return Transform(encryptedText, des.CreateDecryptor(Key, Vector))
        End Function

        ''' <summary>
        ''' Converts the text to bytes with a single-byte code page, pushes them through the
        ''' transform into memory, and converts the result back with the same code page.
        ''' FlushFinalBlock is needed for the last padded block. Without it, the output would be
        ''' short and decryption would fail.
        ''' </summary>
        Private Shared Function Transform(ByVal Text As String, ByVal CryptoTransform As ICryptoTransform) As String
            Dim stream As New System.IO.MemoryStream
            Dim cryptStream As New CryptoStream(stream, CryptoTransform, CryptoStreamMode.Write)
            ' The cipher bytes live in a string, so the code page must keep every byte: the system's
            ' one when it is single-byte, as the files written so far used, else Latin-1.
            Dim oOctets As Encoding = Encoding.Default
            If Not oOctets.IsSingleByte Then oOctets = Encoding.GetEncoding("iso-8859-1")
            Dim buffer As Byte() = oOctets.GetBytes(Text)
            cryptStream.Write(buffer, 0, buffer.Length)
            cryptStream.FlushFinalBlock()
            Return oOctets.GetString(stream.ToArray)
        End Function
    End Class
    ''' <summary>
    ''' Gives FONT_FAMILY a drop-down of font names, with the default first. The list is not
    ''' exclusive, so any installed font name can be typed.
    ''' </summary>
    Private Class FontFamilyNameConverter
        Inherits StringConverter

        Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
            Return False
        End Function

        Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
            Dim FontFamilyNames() As String = {d_FONT_FAMILY, "Times New Roman", "Bookman Old Style", "Arial", "Century Gothic", "Century", "Comic Sans MS", "Courier New", "Modern", "Stencil", "Impact", "Secret Service Typewriter", "Monotype Corsiva", "EnglischeSchT Bold"}
            Return New StandardValuesCollection(FontFamilyNames)
        End Function
    End Class
    Private Class FontSizeConverter
        Inherits StringConverter

        Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
            Return False
        End Function

        Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
            ' These are the CSS absolute font-size keywords from smallest to largest. The default,
            ' x-small, sits in second place.
            Dim FontSizes() As String = {"xx-small", d_FONT_SIZE, "small", "medium", "large", "x-large", "xx-large"}
            Return New StandardValuesCollection(FontSizes)
        End Function
    End Class
    ''' <summary>
    ''' Shared by ThumbsSize and ThumbsSmallSize. It suggests pixel sizes in ascending order, with
    ''' the defaults 96 and 192 in their sorted places. Every entry lies inside the 32–480 range
    ''' their setters accept.
    ''' </summary>
    Private Class ThumbsSizeConverter
        Inherits StringConverter

        Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
            Return False
        End Function

        Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
            Dim ThumbsSize() As String = {"32", "64", d_ThumbsSmallSize, "128", d_ThumbsSize, "256", "320", "480"}
            Return New StandardValuesCollection(ThumbsSize)
        End Function
    End Class
    ''' <summary>
    ''' Suggests sample CSS declarations for HR_css. The empty first entry lets the grid clear the
    ''' value.
    ''' </summary>
    Private Class CSSModelsConverter
        Inherits StringConverter

        Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
            Return False
        End Function

        Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
            Dim BalisesCss() As String = {"", "VISIBILITY: hidden", "BACKGROUND-COLOR: red", "TEXT-ALIGN: right", "BORDER-TOP: green 10px solid", _
            "PADDING-RIGHT: 6px; PADDING-LEFT: 6px; PADDING-BOTTOM: 6px; PADDING-TOP: 6px", "POSITION: absolute; LEFT: 10px; TOP: 80%"}
            Return New StandardValuesCollection(BalisesCss)
        End Function
    End Class

#Region "Properties"
    ''' <summary>
    ''' The source folder that IOFile checks and that the background temp file is written to.
    ''' Replacing it does not change m_CurrentXMLFileName, and it is hidden from the grid.
    ''' </summary>
    <BrowsableAttribute(False)> _
    Public Property Src() As DirectoryInfo
        Get
            Return m_DISrc
        End Get
        Set(ByVal Value As DirectoryInfo)
            m_DISrc = Value
        End Set
    End Property

    ''' <summary>
    ''' True when the settings belong to the source folder's own _awg.xml. IOFile uses this flag on
    ''' every save to choose between that file and the startup folder's file.
    ''' </summary>
    Private _Locale As Boolean
    Private Const d_Locale As Boolean = False
    ''' <summary>
    ''' Hidden from the grid. Switching it off and saving deletes the folder's _awg.xml (see
    ''' IOFile). The setter is refused in read-only default mode.
    ''' </summary>
    <DescriptionAttribute("Défini si ces options sont spécifiques à ce dossier. Un petit fichier '_awg.xml' (1ko) est créé dans le dossier pour appliquer cette propriété. Elle est obligatoirement sur True si vous souhaitez définir un mot de passe. (True=Oui, False=Non)"), BrowsableAttribute(False), DefaultValueAttribute(d_Locale), BindableAttribute(False), DesignOnlyAttribute(False), CategoryAttribute("Divers"), ReadOnlyAttribute(False)> _
    Public Property Persistente() As Boolean
        Get
            Return _Locale
        End Get
        Set(ByVal Value As Boolean)
            If IsReadOnlyForDefault() Then Exit Property
            _Locale = Value
            IsDirty = True
        End Set
    End Property

    ''' <summary>
    ''' Stored as "1"/"0" under _ReturnLink. A missing key reads as True.
    ''' </summary>
    Private _ReturnLink As Boolean
    Private Const d_ReturnLink As Boolean = True
    <DefaultValueAttribute(d_ReturnLink), BindableAttribute(False), DesignOnlyAttribute(False), ReadOnlyAttribute(False), BrowsableAttribute(True), DescriptionAttribute("Indique si le lien 'Retour' est ajouté. Sur False=Non, évite de pouvoir naviguer vers le dossier parent. (True=Oui, False=Non)"), CategoryAttribute("Divers")> _
    Public Property ReturnLink() As Boolean
        Get
            Return _ReturnLink
        End Get
        Set(ByVal Value As Boolean)
            If IsReadOnlyForDefault() Then Exit Property
            _ReturnLink = Value
            IsDirty = True
        End Set
    End Property

    ''' <summary>
    ''' Stored under _Propagate. This is the only boolean whose missing key reads back as False,
    ''' even though Init and its default say True.
    ''' </summary>
    Private _Propagate As Boolean
    Private Const d_Propagate As Boolean = True
    <DescriptionAttribute("Défini si ces options s'appliquent aussi aux autres sous dossiers. La propagation se poursuit jusqu'au prochain fichier _awg.xml puis reprend au _awg.xml parent. (True=Oui, False=Non)"), CategoryAttribute("Divers"), DefaultValueAttribute(d_Propagate), BindableAttribute(False), DesignOnlyAttribute(False), ReadOnlyAttribute(False), BrowsableAttribute(True)> _
    Public Property Propagate() As Boolean
        Get
            Return _Propagate
        End Get
        Set(ByVal Value As Boolean)
            If IsReadOnlyForDefault() Then Exit Property
            _Propagate = Value
            IsDirty = True
        End Set
    End Property

    Private _IncludeSubDirs As Boolean
    Private Const d_IncludeSubDirs As Boolean = True
    <DescriptionAttribute("Défini s'il faut ajouter les liens qui pointent vers les sous dossiers. (True=Oui, False=Non)"), CategoryAttribute("Divers"), BrowsableAttribute(True), DesignOnlyAttribute(False), ReadOnlyAttribute(False), BindableAttribute(False), DefaultValueAttribute(d_IncludeSubDirs)> _
    Public Property IncludeSubDirs() As Boolean
        Get
            Return _IncludeSubDirs
        End Get
        Set(ByVal Value As Boolean)
            If IsReadOnlyForDefault() Then Exit Property
            _IncludeSubDirs = Value
            IsDirty = True
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the grid and not guarded by IsReadOnlyForDefault, so it can change in read-only
    ''' default mode.
    ''' </summary>
    Private _Diaporama As Boolean
    Private Const d_Diaporama As Boolean = True
    <BrowsableAttribute(False), CategoryAttribute("Divers"), DescriptionAttribute("Indique si un diaporama est ajouté à l'album. (True=Oui, False=Non)"), BindableAttribute(False), DesignOnlyAttribute(False), ReadOnlyAttribute(False), DefaultValueAttribute(d_Diaporama)> _
    Public Property Diaporama() As Boolean
        Get
            Return _Diaporama
        End Get
        Set(ByVal Value As Boolean)
            _Diaporama = Value
            IsDirty = True
        End Set
    End Property

    ''' <summary>
    ''' The delay in seconds is kept as text, for example "10". It is written to the file and read
    ''' back unchanged.
    ''' </summary>
    Private _DiaporamaDelay As String
    Private Const d_DiaporamaDelay As String = "10"
    <BrowsableAttribute(True), BindableAttribute(False), CategoryAttribute("Divers"), DefaultValueAttribute(d_DiaporamaDelay), DescriptionAttribute("Si un diaporama est créé, indique le délai en seconde entre les images : valeur comprise entre 1 et 3600."), DesignOnlyAttribute(False), ReadOnlyAttribute(False)> _
    Public Property DiaporamaDelay() As String
        Get
            Return _DiaporamaDelay
        End Get
        Set(ByVal Value As String)
            ' CType accepts numeric text only. Non-numeric input raises InvalidCastException
            ' before the range check. An out-of-range value such as "0" or "3601" shows a message
            ' and keeps the old delay.
            If CType(Value, Integer) < 1 Or CType(Value, Integer) > 3600 Then
                MessageBox.Show("Entrez une valeur comprise entre 1 et 3600.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Property
            End If
            _DiaporamaDelay = Value
            IsDirty = True
        End Set
    End Property

    ''' <summary>
    ''' Forced to True whenever a non-empty password is set, both by the Password setter and during
    ''' a save.
    ''' </summary>
    Private _WelcomePage As Boolean
    Private Const d_WelcomePage As Boolean = False
    <CategoryAttribute("Page d'accueil*"), DescriptionAttribute("Indique si une première page d'accueil de type 'Bienvenue' est créée. Cette propriété n'est pas propagée. (True=Oui, False=Non)"), BrowsableAttribute(True), BindableAttribute(False), ReadOnlyAttribute(False), DesignOnlyAttribute(False), DefaultValueAttribute(d_WelcomePage)> _
    Public Property WelcomePage() As Boolean
        Get
            Return _WelcomePage
        End Get
        Set(ByVal Value As Boolean)
            If IsReadOnlyForDefault() Then Exit Property
            _WelcomePage = Value
            IsDirty = True
        End Set
    End Property


    ''' <summary>
    ''' The plain password is kept in memory. It is encrypted only in the file, and it also names
    ''' the cache folder "_awg.&lt;password&gt;" that IOFile deletes when the password changes.
    ''' </summary>
    Private _Password As String
    Private Const d_Password As String = ""
    <CategoryAttribute("Page d'accueil*"), DefaultValueAttribute(d_Password), BindableAttribute(False), DesignOnlyAttribute(False), ReadOnlyAttribute(False), DescriptionAttribute("Si une première page 'Entrer - Sortir' est créée, indique un mot de passe à saisir sur 'Entrer'. Un mot de passe ici n'est efficace que si l'album est publié sur un serveur web (Internet/Intranet)."), BrowsableAttribute(True)> _
    Public Property Password() As String
        Get
            Return _Password
        End Get
        Set(ByVal Value As String)
            If IsReadOnlyForDefault() Then Exit Property
            Dim Di As DirectoryInfo
            Try
                ' The DirectoryInfo is built only to test that the text is valid in a path.
                ' Characters not allowed in a name raise an exception, and the value is rejected.
                ' An empty value passes, because it only names My Pictures itself.
                Di = New DirectoryInfo(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyPictures), Value))
            Catch ex As Exception
                MessageBox.Show("Ce mot de passe est incorrect. Essayez plutôt avec un format de nom de fichier.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Property
            End Try
            _Password = Value
            ' _Password is stored before the welcome page is forced, so with autosave on, the save
            ' triggered by WelcomePage already includes the new password. IsDirty = True then
            ' saves a second time.
            If Not _Password = "" AndAlso Not _WelcomePage Then WelcomePage = True
            IsDirty = True
        End Set
    End Property

#Region "Pied de page"
    ''' <summary>
    ''' This text and Free2Txt are guarded against read-only default mode. The footer properties
    ''' below are not.
    ''' </summary>
    Private _Free1Txt As String
    Private Const d_Free1Txt As String = ""
    <CategoryAttribute("Page d'accueil*"), BindableAttribute(False), ReadOnlyAttribute(False), BrowsableAttribute(True), DescriptionAttribute("Si une première page 'Entrer - Sortir' est créée, indique un texte libre."), DesignOnlyAttribute(False), DefaultValueAttribute("")> _
    Public Property Free1Txt() As String
        Get
            Return _Free1Txt
        End Get
        Set(ByVal Value As String)
            If IsReadOnlyForDefault() Then Exit Property
            _Free1Txt = Value
            IsDirty = True
        End Set
    End Property


    Private _Free2Txt As String
    Private Const d_Free2Txt As String = ""
    <DescriptionAttribute("Si une première page 'Entrer - Sortir' est créée, indique un deuxième texte libre."), CategoryAttribute("Page d'accueil*"), DefaultValueAttribute(""), BindableAttribute(False), ReadOnlyAttribute(False), BrowsableAttribute(True), DesignOnlyAttribute(False)> _
    Public Property Free2Txt() As String
        Get
            Return _Free2Txt
        End Get
        Set(ByVal Value As String)
            If IsReadOnlyForDefault() Then Exit Property
            _Free2Txt = Value
            IsDirty = True
        End Set
    End Property

    'Printing
    Private _PrintTxt As String
    ''' <summary>
    ''' An empty text means no print command. The setter has no read-only check.
    ''' </summary>
    Private Const d_PrintTxt As String = ""
    <DescriptionAttribute("Si cette propriété est définie, ajoute une commande d'impression en pied de page. Indiquez seulement le texte, par exemple 'Imprimer'."), DesignOnlyAttribute(False), BrowsableAttribute(True), CategoryAttribute("Pied de page"), DefaultValueAttribute(""), BindableAttribute(False), ReadOnlyAttribute(False)> _
    Public Property PrintTxt() As String
        Get
            Return _PrintTxt
        End Get
        Set(ByVal Value As String)
            _PrintTxt = Value
            IsDirty = True
        End Set
    End Property

    Private _FooterTxt As String
    Private Const d_FooterTxt As String = ""
    <CategoryAttribute("Pied de page"), DefaultValueAttribute(""), DescriptionAttribute("Indique un texte libre pour le pied de page. Il peut s'agir d'un lien web (url) ou d'un email. Si c'est le cas, renseignez aussi la propriété FooterUrl."), BindableAttribute(False), ReadOnlyAttribute(False), BrowsableAttribute(True), DesignOnlyAttribute(False)> _
    Public Property FooterTxt() As String
        Get
            Return _FooterTxt
        End Get
        Set(ByVal Value As String)
            _FooterTxt = Value
            IsDirty = True
        End Set
    End Property

    ''' <summary>
    ''' Pairs with FooterTxt. Any text is accepted; nothing here checks the URL form.
    ''' </summary>
    Private _FooterUrl As String
    Private Const d_FooterUrl As String = ""
    <CategoryAttribute("Pied de page"), BrowsableAttribute(True), DescriptionAttribute("Indique l'URL de la propriété FooterTxt. Par exemple, pour une page web http://www.monsite.example ou pour un email mailto:monemail@monsite.example ."), DesignOnlyAttribute(False), DefaultValueAttribute(""), BindableAttribute(False), ReadOnlyAttribute(False)> _
    Public Property FooterUrl() As String
        Get
            Return _FooterUrl
        End Get
        Set(ByVal Value As String)
            _FooterUrl = Value
            IsDirty = True
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the grid, but the TargetNameConverter list applies wherever the grid shows it.
    ''' </summary>
    Private _FooterTrg As String
    Private Const d_FooterTrg As String = ""
    <DefaultValueAttribute(""), TypeConverterAttribute(GetType(PropertiesByFolderC.TargetNameConverter)), BindableAttribute(False), CategoryAttribute("Pied de page"), DesignOnlyAttribute(False), ReadOnlyAttribute(False), DescriptionAttribute("Indique la fenêtre cible de la propriété FooterUrl. Facultatif, indiquez _blank pour ouvrir une nouvelle fenêtre."), BrowsableAttribute(False)> _
    Public Property FooterTrg() As String
        Get
            Return _FooterTrg
        End Get
        Set(ByVal Value As String)
            _FooterTrg = Value
            IsDirty = True
        End Set
    End Property
#End Region


    ''' <summary>
    ''' Has no public property. It is only reset by Init and moved through the file by IOFile.
    ''' </summary>
    Private _Style As String
    Private Const d_Style As String = ""

    ''' <summary>
    ''' Stored as "1"/"0". A missing key reads as True.
    ''' </summary>
    Private _Transition As Boolean
    Private Const d_Transition As Boolean = True
    <CategoryAttribute("Apparence"), DefaultValueAttribute(True), BindableAttribute(False), DesignOnlyAttribute(False), ReadOnlyAttribute(False), BrowsableAttribute(True), DescriptionAttribute("Défini si un effet visuel de transition se produit à l'ouverture d'une page. Ne concerne pas le diaporama, qui lui, à toujours un effet de transition. (True=Oui, False=Non)")> _
    Public Property Transition() As Boolean
        Get
            Return _Transition
        End Get
        Set(ByVal Value As Boolean)
            _Transition = Value
            IsDirty = True
        End Set
    End Property


    ''' <summary>
    ''' Written to CSS as the body background and as the hover text colour of links.
    ''' </summary>
    Private _BACKGROUND_COLOR As Color
    Private Const d_BACKGROUND_COLOR As String = "Black"
    <CategoryAttribute("Apparence"), DescriptionAttribute("Indique la couleur de fond de la page."), DefaultValueAttribute(d_BACKGROUND_COLOR)> _
    Public Property BACKGROUND_COLOR() As Color
        Get
            Return _BACKGROUND_COLOR
        End Get
        Set(ByVal Value As Color)
            _BACKGROUND_COLOR = Value
            IsDirty = True
        End Set
    End Property
    Private _COLOR As Color
    Private Const d_COLOR As String = "White"
    <CategoryAttribute("Apparence"), DescriptionAttribute("Indique la couleur du texte."), DefaultValueAttribute(d_COLOR)> _
    Public Property COLOR() As Color
        Get
            Return _COLOR
        End Get
        Set(ByVal Value As Color)
            _COLOR = Value
            IsDirty = True
        End Set
    End Property
    ''' <summary>
    ''' Inserted into the BODY rule inside single quotes.
    ''' </summary>
    Private _FONT_FAMILY As String
    Private Const d_FONT_FAMILY As String = "Verdana"
    <CategoryAttribute("Apparence"), DescriptionAttribute("Indique le nom de la police de caractère. Vous pouvez y mettre le nom de votre choix ou en choisir une dans la liste."), DefaultValueAttribute(d_FONT_FAMILY), TypeConverter(GetType(PropertiesByFolderC.FontFamilyNameConverter))> _
    Public Property FONT_FAMILY() As String
        Get
            Return _FONT_FAMILY
        End Get
        Set(ByVal Value As String)
            _FONT_FAMILY = Value
            IsDirty = True
        End Set
    End Property

    ''' <summary>
    ''' Free CSS text, used unquoted in both the BODY and TABLE rules.
    ''' </summary>
    Private _FONT_SIZE As String
    Private Const d_FONT_SIZE As String = "x-small"
    <CategoryAttribute("Apparence"), DefaultValueAttribute(d_FONT_SIZE), TypeConverter(GetType(PropertiesByFolderC.FontSizeConverter)), DescriptionAttribute("Indique la taille de la police de caractère. Vous pouvez y mettre la valeur de votre choix. Il est recommandé d'utiliser une valeur relative telle que proposée dans la liste.")> _
    Public Property FONT_SIZE() As String
        Get
            Return _FONT_SIZE
        End Get
        Set(ByVal Value As String)
            _FONT_SIZE = Value
            IsDirty = True
        End Set
    End Property


    ''' <summary>
    ''' Only the file name is kept in _BACKGROUND, while the image bytes themselves are embedded in
    ''' the XML file. AwgImgBgSaveTo later writes them out, and AwgCssToString points pages at them.
    ''' </summary>
    <CategoryAttribute("Apparence"), DescriptionAttribute("Indique l'image pour la texture de fond des pages. Le dossier par défaut peut être défini dans Fichier>Options. De nombreux sites en proposent gratuitement tel que http://www.grsites.com/textures/ ou autre..."), Editor(GetType(UIFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)), FileDialogFilter("Images (*.jpeg,*.gif,*.png)|*.jpeg;*.jpg;*.gif;*.png|Tous (*.*)|*.*", "")> _
    Public Property BACKGROUND() As String
        Get
            Return _BACKGROUND
        End Get
        Set(ByVal Value As String)
            If Not Value = "" Then
                Dim Fi As New FileInfo(Value)
                ' For example, a chosen path ending in \textures\wood.jpg is kept as "wood.jpg".
                ' The full path is passed on below so the image can be read.
                _BACKGROUND = Fi.Name
            Else
                _BACKGROUND = ""
            End If
            ' The image is embedded before IsDirty is set, so an autosave that follows works on
            ' the file that already contains it. An empty value writes an empty element.
            m_BACKGROUND_SauverEnFichier(Value)
            IsDirty = True
        End Set
    End Property
    Private _BACKGROUND As String
    Private Const d_BACKGROUND As String = ""

#Region "Miniatures"
    ''' <summary>
    ''' Column count for the thumbnail grid, kept as text.
    ''' </summary>
    Private _ThumbsMaxCols As String
    Private Const d_ThumbsMaxCols As String = "4"
    <DefaultValueAttribute(d_ThumbsMaxCols), DescriptionAttribute("Indique le nombre de colonne dans la mosaïque de miniature : valeur comprise entre 2 et 50."), BindableAttribute(False), ReadOnlyAttribute(False), BrowsableAttribute(True), DesignOnlyAttribute(False), CategoryAttribute("Miniatures")> _
    Public Property ThumbsMaxCols() As String
        Get
            Return _ThumbsMaxCols
        End Get
        Set(ByVal Value As String)
            ' Numeric text outside 2–50 is rejected with a message, and the old value stays.
            ' Non-numeric text raises InvalidCastException.
            If CType(Value, Integer) < 2 Or CType(Value, Integer) > 50 Then
                MessageBox.Show("Entrez une valeur comprise entre 2 et 50.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Property
            End If
            _ThumbsMaxCols = Value
            IsDirty = True
        End Set
    End Property

    Private _ThumbsEffect As Boolean
    Private Const d_ThumbsEffect As Boolean = True
    <DefaultValueAttribute(d_ThumbsEffect), DesignOnlyAttribute(False), BindableAttribute(False), ReadOnlyAttribute(False), DescriptionAttribute("Défini si un effet de pixélisation se produit lorsque l'on passe la souris sur une miniature. (True=Oui, False=Non)"), BrowsableAttribute(True), CategoryAttribute("Miniatures")> _
    Public Property ThumbsEffect() As Boolean
        Get
            Return _ThumbsEffect
        End Get
        Set(ByVal Value As Boolean)
            _ThumbsEffect = Value
            IsDirty = True
        End Set
    End Property


    Private _ThumbsSize As String
    Private Const d_ThumbsSize As String = "192"
    <DesignOnlyAttribute(False), DefaultValueAttribute(d_ThumbsSize), DescriptionAttribute("Indique la taille en pixel des miniatures. (Par défaut=192)"), ReadOnlyAttribute(False), BrowsableAttribute(True), BindableAttribute(False), CategoryAttribute("Miniatures"), TypeConverter(GetType(PropertiesByFolderC.ThumbsSizeConverter))> _
    Public Property ThumbsSize() As String
        Get
            Return _ThumbsSize
        End Get
        Set(ByVal Value As String)
            ' Accepts 32 to 480 pixels. For example, "16" is rejected and "192" is accepted.
            If CType(Value, Integer) < 32 Or CType(Value, Integer) > 480 Then
                MessageBox.Show("Entrez une valeur comprise entre 32 et 480.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Property
            End If
            _ThumbsSize = Value
            IsDirty = True
        End Set
    End Property

    Private _ThumbsSmallSize As String
    Private Const d_ThumbsSmallSize As String = "96"
    <BindableAttribute(False), TypeConverter(GetType(PropertiesByFolderC.ThumbsSizeConverter)), DescriptionAttribute("Indique la taille en pixel des miniatures du volet de détails. (Par défaut=96)"), DesignOnlyAttribute(False), DefaultValueAttribute(d_ThumbsSmallSize), ReadOnlyAttribute(False), BrowsableAttribute(True), CategoryAttribute("Miniatures")> _
    Public Property ThumbsSmallSize() As String
        Get
            Return _ThumbsSmallSize
        End Get
        Set(ByVal Value As String)
            ' Same 32–480 check as ThumbsSize, for the small thumbnails.
            If CType(Value, Integer) < 32 Or CType(Value, Integer) > 480 Then
                MessageBox.Show("Entrez une valeur comprise entre 32 et 480.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Property
            End If
            _ThumbsSmallSize = Value
            IsDirty = True
        End Set
    End Property

    Private _ThumbsBC As Color
    Private Const d_ThumbsBC As String = "Black"
#End Region


#Region "Balises et classes en CSS"
    ''' <summary>
    ''' Free CSS for the horizontal rule, with CSSModelsConverter suggestions. It is hidden from the
    ''' grid and saved as _HR_css.
    ''' </summary>
    Private _HR_css As String
    Private Const d_HR_css As String = ""
    <DefaultValueAttribute(d_HR_css), BindableAttribute(False), CategoryAttribute("Balises et classes en CSS"), DescriptionAttribute("HR est la balise de la ligne horizontale."), DesignOnlyAttribute(False), ReadOnlyAttribute(False), BrowsableAttribute(False), TypeConverterAttribute(GetType(PropertiesByFolderC.CSSModelsConverter))> _
    Public Property HR_css() As String
        Get
            Return _HR_css
        End Get
        Set(ByVal Value As String)
            _HR_css = Value
            IsDirty = True
        End Set
    End Property
#End Region


#End Region

    ''' <summary>
    ''' Returns the whole image file as Base64 text, or "" for an empty name or a missing file.
    ''' Every 3 bytes become 4 characters, so a 3,000-byte image gives 4,000 characters.
    ''' </summary>
    Private Function m_BACKGROUND_ChargeEnBin(ByVal sImgFileName As String) As String
        'Créer un chaîne de type texte contenant l'image
        If sImgFileName = "" Then Return ""
        Dim Fi As New FileInfo(sImgFileName)
        If Not Fi.Exists Then Return ""
        Dim fs As New FileStream(sImgFileName, FileMode.Open)
        ' The buffer is sized from the file length. Convert.ToInt32 raises OverflowException for
        ' files of 2 GB or more.
        Dim aBuffer(Convert.ToInt32(fs.Length) - 1) As Byte
        fs.Read(aBuffer, 0, aBuffer.Length)
        fs.Close()
        Return Convert.ToBase64String(aBuffer)
    End Function
    ''' <summary>
    ''' Embeds an image in the current XML file as a _BACKGROUND element. The element carries the
    ''' file name in a Value attribute and the Base64 bytes as its text. The changed document is
    ''' saved to a temporary _awg-bin.xml in the source folder, which then replaces the settings
    ''' file. The current file must exist, because XmlDocument.Load raises an exception otherwise.
    ''' </summary>
    Private Sub m_BACKGROUND_SauverEnFichier(ByVal sImgFileName As String)
        Dim xmlDoc As New Xml.XmlDocument, xmlNode As Xml.XmlNode
        xmlDoc.Load(m_CurrentXMLFileName)
        Dim xmlAttr As XmlAttribute, xmlAttr1 As XmlAttribute
        ' With no element yet, a new one is created with its Value attribute.
        If IsNothing(xmlDoc.GetElementsByTagName("_BACKGROUND").Item(0)) Then
            xmlNode = xmlDoc.CreateElement("_BACKGROUND")
            xmlAttr = xmlDoc.CreateAttribute("Value")
            xmlAttr.Value = Path.GetFileName(sImgFileName)
            xmlNode.Attributes.Append(xmlAttr)
        Else
            'Réinitialise le noeud et ses attributes
            xmlNode = xmlDoc.GetElementsByTagName("_BACKGROUND").Item(0)
            xmlAttr1 = xmlDoc.CreateAttribute("Value")
            xmlAttr1.Value = Path.GetFileName(sImgFileName)
            xmlNode.Attributes.Append(xmlAttr1)
            xmlNode.InnerText = ""
            xmlNode.InnerXml = ""
        End If
        m_BGBinEnTexte = m_BACKGROUND_ChargeEnBin(sImgFileName)

        xmlNode.AppendChild(xmlDoc.CreateTextNode(m_BGBinEnTexte))
        ' AppendChild moves an element already in the document to the end of the root, so there is
        ' always exactly one _BACKGROUND element.
        xmlDoc.DocumentElement.AppendChild(xmlNode)
        Dim sFile As String = Path.Combine(m_DISrc.FullName, "_awg-bin.xml")

        ' A failed save is only reported. No temporary file then exists, so the check below leaves
        ' the settings file untouched.
        Try
            xmlDoc.Save(sFile)
            xmlDoc = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        'Supprimer le fichier, copier le fichier temporaire à la place, supprimer le fichier temporaire.
        Dim Fi As New FileInfo(sFile)
        ' The settings file is unlocked, deleted, replaced by a copy of the temporary file, and
        ' locked again as hidden and read-only. The temporary file is then deleted.
        If Fi.Exists Then
            Dim Fo As New FileInfo(m_CurrentXMLFileName)
            If Fo.Exists Then
                Fo.Attributes = Fo.Attributes And Not FileAttributes.Hidden 'Fichier non caché
                Fo.Attributes = Fo.Attributes And Not FileAttributes.ReadOnly
            End If
            Fo.Delete()
            Fi.CopyTo(m_CurrentXMLFileName)
            Fi.Delete()
            If Fo.Exists Then
                Fo.Attributes = Fo.Attributes Or FileAttributes.Hidden 'Fichier caché
                Fo.Attributes = Fo.Attributes Or FileAttributes.ReadOnly 'Fichier en lecture seule
            End If

        End If

    End Sub

#Region "GetPrivate"
    ''' <summary>
    ''' Returns m_ReadOnly and shows the explanation whenever it is True. Setters call it first and
    ''' leave without storing when it returns True.
    ''' </summary>
    Private Function IsReadOnlyForDefault() As Boolean
        If m_ReadOnly Then
            MessageBox.Show("Cette propriété n'est pas disponible en mode 'Propriétés par défaut'.", "", MessageBoxButtons.OK)
        End If
        IsReadOnlyForDefault = m_ReadOnly
    End Function
#End Region

End Class
