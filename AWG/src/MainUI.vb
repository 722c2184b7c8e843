' Drives generation of web pages and thumbnails for one source folder, whose path lives in
' ComboBox1. Each run measures the folder with Sizer, optionally cleans it with Cleaner, then runs
' Engine, and shows their progress events in the title bar and ProgressBar1. Tool windows (viewer,
' two file trees, folder properties, text viewer) are owned forms opened and closed through Show*
' properties that keep menu checks and toolbar buttons in step. A path change in the combo, the
' viewer or the first tree reaches the others through ActualiserLesFenetresOutils. Window flags,
' options and the last folder are read from awg-config.xml at Load and written back in Closing,
' and lastpath.txt holds the folder history.
Imports System.IO

Public Class MainUI

    ''' <summary>
    ''' Set just before closing after a language change in mnuLng_Click; nothing else in this class
    ''' sets it, so it stays False on an ordinary exit.
    ''' </summary>
    Friend ReLoad As Boolean = False
    ''' <summary>
    ''' Supplies the localized strings (txtAbort, txtWait, txtClose, ...) from the "AWG.MainUI"
    ''' resources of this assembly.
    ''' </summary>
    Private oLg As New Resources.ResourceManager("AWG.MainUI", GetType(MainUI).Module.Assembly)
    ''' <summary>
    ''' Licence state keyed on the executable path; Load, Generer, mnuRegLic_Click and
    ''' mnuAbout_Click all query it.
    ''' </summary>
    Private oL As New Pelnozo.Register(Application.ExecutablePath)

#Region "Utilisés dans les événements (AVEC, VidBefore, ...)"
    ''' <summary>
    ''' Text shown by the flash timers; code that sets it must also enable tmMsgFlash for it to
    ''' appear.
    ''' </summary>
    Friend sMemFlash As String      'Message flash
    ''' <summary>
    ''' Counts how often the flash text has been shown in the current blink cycle;
    ''' tmMsgFlashStop_Tick resets it to 0 after the third showing.
    ''' </summary>
    Friend iMemFlash As Integer
    ''' <summary>
    ''' Backing field only: set it through _WithSubs so the menu check and toolbar button follow,
    ''' because Generer, mnuSize_Click and mnuClear_Click read mnuGenererDansSubs.Checked rather
    ''' than this field.
    ''' </summary>
    Private m_WithSubs As Boolean   'Si true alors on genere pour tous les sous dossiers
    ''' <summary>
    ''' WithEvents: assigning a new worker hooks its progress events to the handlers below, and
    ''' setting Nothing unhooks them, so a worker's events reach this form only while the field
    ''' holds it.
    ''' </summary>
    Private WithEvents oEngine As Engine
    Private WithEvents oCleaner As Cleaner
    Private WithEvents oSizer As Sizer

    ''' <summary>
    ''' Keeps the field, the menu check and the toolbar button in one state; both the menu item and
    ''' the toolbar toggle through here.
    ''' </summary>
    Private Property _WithSubs() As Boolean
        Get
            Return m_WithSubs
        End Get
        Set(ByVal Value As Boolean)
            m_WithSubs = Value
            mnuGenererDansSubs.Checked = m_WithSubs
            tbbWithDirs.Pushed = m_WithSubs
        End Set
    End Property
    ''' <summary>
    ''' Same pattern as _WithSubs for the clean-before-generate option, which Generer reads from
    ''' mnuGenererClearBefore.Checked.
    ''' </summary>
    Private m_CleanBefore As Boolean
    Private Property _CleanBefore() As Boolean
        Get
            Return m_CleanBefore
        End Get
        Set(ByVal Value As Boolean)
            m_CleanBefore = Value
            mnuGenererClearBefore.Checked = m_CleanBefore
            tbbCleanBefore.Pushed = m_CleanBefore
        End Set
    End Property
#End Region

#Region "Viewer"
    ''' <summary>
    ''' Non-Nothing only while the viewer window is open; Generer, the PathChange handler and
    ''' ActualiserLesFenetresOutils test it before use.
    ''' </summary>
    Private WithEvents m_Viewer As ViewerUI

    ''' <summary>
    ''' Closing the viewer disposes it. Resetting the property clears the menu check and the toolbar
    ''' button; the field is dropped first, so that the property does not dispose the viewer again.
    ''' </summary>
    Private Sub m_Viewer_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_Viewer.Disposed
        m_Viewer = Nothing
        ShowOnAxBrowser = False
    End Sub
    ''' <summary>
    ''' The viewer's folder becomes the current source: the other tool windows follow it, and the
    ''' whole combo text is selected so typing replaces it.
    ''' </summary>
    Private Sub m_Viewer_PathChange() Handles m_Viewer.PathChange
        ActualiserLesFenetresOutils(m_Viewer.oDICurrentPath.FullName)
        ComboBox1.Text = m_Viewer.oDICurrentPath.FullName
        ComboBox1.SelectionStart = 0
        ComboBox1.SelectionLength = ComboBox1.Text.Length
    End Sub
    ''' <summary>
    ''' Restored from and saved to awg-config.xml under "ShowOnAxBrowser".
    ''' </summary>
    Private m_ShowOnAxBrowser As Boolean = False
    Private Property ShowOnAxBrowser() As Boolean
        Get
            Return m_ShowOnAxBrowser
        End Get
        Set(ByVal Value As Boolean)
            ' Setting True builds a fresh ViewerUI owned by this form, so it stays above the main
            ' window and closes with it; CurrentPath is given after Show, once the window exists.
            m_ShowOnAxBrowser = Value
            mnuFenResult.Checked = Value
            tbbViewerUI.Pushed = Value
            If m_ShowOnAxBrowser Then
                Me.Cursor = Cursors.AppStarting
                m_Viewer = New ViewerUI
                Me.AddOwnedForm(m_Viewer)
                Me.Cursor = Cursors.Default
                m_Viewer.Show()
                m_Viewer.CurrentPath = ComboBox1.Text
            Else
                ' Disposing raises Disposed, whose handler sets this property False again; that
                ' second pass finds the field already Nothing and stops there.
                If Not IsNothing(m_Viewer) Then
                    m_Viewer.Dispose()
                    m_Viewer = Nothing
                End If
            End If
        End Set
    End Property
    Private Sub mnuFenResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFenResult.Click
        ShowOnAxBrowser = Not ShowOnAxBrowser
    End Sub
#End Region

#Region "PropertiesByFolderDlg and CheckCheckedChanged"
    Private WithEvents m_SkyTreeViewUI As SkyTreeViewUI
    ''' <summary>
    ''' Same teardown order as the viewer: the field is cleared before the property is reset, so the
    ''' setter does not dispose the tree a second time.
    ''' </summary>
    Private Sub m_SkyTreeViewUI_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_SkyTreeViewUI.Disposed
        m_SkyTreeViewUI = Nothing
        ShowSkyTreeViewUI = False
    End Sub
    ''' <summary>
    ''' Same path propagation as the viewer's PathChange, taking the tree's _CurrentPath.
    ''' </summary>
    Private Sub m_SkyTreeViewUI_PathChange() Handles m_SkyTreeViewUI.PathChange
        ActualiserLesFenetresOutils(m_SkyTreeViewUI._CurrentPath)
        ComboBox1.Text = m_SkyTreeViewUI._CurrentPath
        ComboBox1.SelectionStart = 0
        ComboBox1.SelectionLength = ComboBox1.Text.Length
    End Sub
    Private m_ShowSkyTreeViewUI As Boolean = False
    Private Property ShowSkyTreeViewUI() As Boolean
        Get
            Return m_ShowSkyTreeViewUI
        End Get
        Set(ByVal Value As Boolean)
            ' The Windows XP check runs only when opening; refusing exits before the field, menu
            ' check and toolbar button change, so the toggle stays off. A saved "1" on an older
            ' system therefore shows this message during Load.
            If Value Then
                If Not MainAWG.OS_VersionIsXPAndMore() Then
                    MessageBox.Show("Option disponible à partir de Windows XP uniquement.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Property
                End If
            End If
            m_ShowSkyTreeViewUI = Value
            mnuFenSkyTreeViewUI.Checked = Value
            tbbSkyTreeViewUI.Pushed = Value
            If m_ShowSkyTreeViewUI Then
                Me.Cursor = Cursors.AppStarting
                m_SkyTreeViewUI = New SkyTreeViewUI
                Me.AddOwnedForm(m_SkyTreeViewUI)
                Me.Cursor = Cursors.Default
                m_SkyTreeViewUI.Show()
                ' The title is set after Show; the two file trees differ in their title and, for
                ' the second, its instance ID.
                m_SkyTreeViewUI._CurrentPath = ComboBox1.Text
                m_SkyTreeViewUI.Text = "Explorateur de fichiers"
            Else
                If Not m_SkyTreeViewUI Is Nothing Then
                    m_SkyTreeViewUI.Dispose()
                    Application.DoEvents()
                    m_SkyTreeViewUI = Nothing
                End If
            End If
        End Set
    End Property
    Private Sub mnuFenSkyTreeViewUI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFenSkyTreeViewUI.Click
        ShowSkyTreeViewUI = Not ShowSkyTreeViewUI
    End Sub


    ''' <summary>
    ''' Second file tree: unlike the first, its FileChange feeds the text viewer, and
    ''' ActualiserLesFenetresOutils does not update it.
    ''' </summary>
    Private WithEvents m_SkyTreeViewUI2 As SkyTreeViewUI
    Private Sub m_SkyTreeViewUI2_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_SkyTreeViewUI2.Disposed
        m_SkyTreeViewUI2 = Nothing
        ShowSkyTreeViewUI2 = False
    End Sub
    Private m_ShowSkyTreeViewUI2 As Boolean = False
    Private Property ShowSkyTreeViewUI2() As Boolean
        Get
            Return m_ShowSkyTreeViewUI2
        End Get
        Set(ByVal Value As Boolean)
            ' Same XP gate as the first tree.
            If Value Then
                If Not MainAWG.OS_VersionIsXPAndMore() Then
                    MessageBox.Show("Option disponible à partir de Windows XP uniquement.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Property
                End If
            End If
            m_ShowSkyTreeViewUI2 = Value
            mnuFenSkyTreeViewUI2.Checked = Value
            tbbSkyTreeViewUI2.Pushed = Value
            If m_ShowSkyTreeViewUI2 Then
                Me.Cursor = Cursors.AppStarting
                m_SkyTreeViewUI2 = New SkyTreeViewUI
                ' The instance ID is in place before Show, so the tree has it from its first
                ' display.
                m_SkyTreeViewUI2._InstanceID = "2" 'Dans la page web on est l'instance2
                Me.AddOwnedForm(m_SkyTreeViewUI2)
                Me.Cursor = Cursors.Default
                m_SkyTreeViewUI2.Show()
                m_SkyTreeViewUI2._CurrentPath = ComboBox1.Text
                m_SkyTreeViewUI2.Text = "Explorateur de fichiers 2"
            Else
                If Not m_SkyTreeViewUI2 Is Nothing Then
                    m_SkyTreeViewUI2.Dispose()
                    Application.DoEvents()
                    m_SkyTreeViewUI2 = Nothing
                End If
            End If
        End Set
    End Property
    Private Sub mnuFenSkyTreeViewUI2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFenSkyTreeViewUI2.Click
        ShowSkyTreeViewUI2 = Not ShowSkyTreeViewUI2
    End Sub
    ''' <summary>
    ''' Forwards the file picked in the second tree to the text viewer, only while that viewer is
    ''' open; file changes in the first tree are not forwarded.
    ''' </summary>
    Private Sub m_SkyTreeViewUI2_FileChange() Handles m_SkyTreeViewUI2.FileChange
        If Not m_ViewerText Is Nothing Then
            m_ViewerText._CurrentFile = m_SkyTreeViewUI2._CurrentFile
        End If

    End Sub


    Private WithEvents m_FolderPropertyUI As PropertiesByFolderUIFrm
    Private Sub chkFolderProperty_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    Private m_ShowFolderProperty As Boolean = False
    Private Property ShowFolderProperty() As Boolean
        Get
            Return m_ShowFolderProperty
        End Get
        Set(ByVal Value As Boolean)
            m_ShowFolderProperty = Value
            mnuFenProp.Checked = Value
            tbbPropertiesByFolders.Pushed = Value
            If m_ShowFolderProperty Then
                Me.Cursor = Cursors.AppStarting
                m_FolderPropertyUI = New PropertiesByFolderUIFrm
                Me.AddOwnedForm(m_FolderPropertyUI)
                ' Unlike the other tool windows, this one receives its path before Show.
                m_FolderPropertyUI.CurrentPath = ComboBox1.Text
                Me.Cursor = Cursors.Default
                m_FolderPropertyUI.Show()
            Else
                If Not IsNothing(m_FolderPropertyUI) Then
                    m_FolderPropertyUI.Dispose()
                    m_FolderPropertyUI = Nothing
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same teardown order as the viewer and the trees.
    ''' </summary>
    Private Sub m_FolderPropertyUI_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_FolderPropertyUI.Disposed
        m_FolderPropertyUI = Nothing
        ShowFolderProperty = False
    End Sub
    Private Sub mnuFenProp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFenProp.Click
        ShowFolderProperty = Not ShowFolderProperty
    End Sub
#End Region

#Region "ViewerText"
    ''' <summary>
    ''' The text viewer has no toolbar button; only its menu item and the saved "ShowViewerText"
    ''' flag open it, and only the second tree's FileChange feeds it.
    ''' </summary>
    Private WithEvents m_ViewerText As ViewerText
    Private m_ShowViewerText As Boolean = False
    Private Property ShowViewerText() As Boolean
        Get
            Return m_ShowViewerText
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
            End If
            m_ShowViewerText = Value
            mnuFenViewerText.Checked = Value
            If m_ShowViewerText Then
                Me.Cursor = Cursors.AppStarting
                m_ViewerText = New ViewerText
                Me.AddOwnedForm(m_ViewerText)
                Me.Cursor = Cursors.Default
                m_ViewerText.Show()
            Else
                If Not m_ViewerText Is Nothing Then
                    m_ViewerText.Dispose()
                    Application.DoEvents()
                    m_ViewerText = Nothing
                End If
            End If
        End Set
    End Property
    Private Sub m_ViewerText_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_ViewerText.Disposed
        m_ViewerText = Nothing
        ShowViewerText = False
    End Sub
    Private Sub mnuFenViewerText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFenViewerText.Click
        ShowViewerText = Not ShowViewerText
    End Sub

#End Region

#Region "Methods diverses"
    ''' <summary>
    ''' Pushes one path into the first tree, the viewer and the folder-properties window, whichever
    ''' are open; the second tree and the text viewer keep their own state. Called by the browse
    ''' button, the My Pictures menu, the debounced combo check and the PathChange handlers.
    ''' </summary>
    Private Sub ActualiserLesFenetresOutils(ByVal sPath As String)
        If Not m_SkyTreeViewUI Is Nothing Then
            m_SkyTreeViewUI._CurrentPath = sPath
        End If
        If Not IsNothing(m_Viewer) Then m_Viewer.CurrentPath = sPath
        If Not IsNothing(m_FolderPropertyUI) Then m_FolderPropertyUI.CurrentPath = sPath
    End Sub

#End Region

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        'Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        Me.Text = Application.ProductName
        ' The progress bar is laid over the combo box and shown there only while work runs;
        ' MainUI_ResizeA keeps the two aligned.
        ProgressBar1.Top = ComboBox1.Top
        ProgressBar1.Left = ComboBox1.Left
        ProgressBar1.Width = ComboBox1.Width
        ProgressBar1.Height = ComboBox1.Height
        ' Lays out the controls before Load; Load does it again after restoring the saved
        ' placement.
        MainUI_ResizeA()
    End Sub

    Private Sub MainUI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        PositionsDeFenetreRestaurer(Me, "")
        ' Mono scales the controls to its font just before Load, after the form's own Resize.
        MainUI_ResizeA()

        'Enregistrement ou 30 jours
        With oL
            ' An unregistered, expired licence offers registration and then closes the window
            ' whatever the outcome, before any history or settings are read; an unexpired one
            ' carries on.
            If Not .IsRegistered Then
                If .IsExpired Then
                    .Register()
                    ' Closed once Load has returned: Mono cannot close a form from inside its Load.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                    Exit Sub
                End If
            End If
        End With

        'LAST PATH : Charge les derniers dossiers sources winform1.combobox1.items
        Dim Fs As New FileStream(Path.Combine(Application.StartupPath, "lastpath.txt"), FileMode.OpenOrCreate, FileAccess.Read)
        ' OpenOrCreate creates an empty lastpath.txt on first run, so the loop then adds nothing.
        ' Each line becomes one history entry, in file order.
        Dim SR As New StreamReader(Fs, New System.Text.UTF8Encoding)
        ComboBox1.Items.Clear()
        With SR
            .BaseStream.Seek(0, SeekOrigin.Begin)
            ' Peek returns -1 at the end of the stream, so the last line is read even without a
            ' final newline.
            Do While .Peek() > -1
                ComboBox1.Items.Add(.ReadLine())
            Loop
            .Close()
        End With
        Fs.Close()
        ' Sentinel kept last in the list: choosing it in ComboBox1_SelectedIndexChanged clears the
        ' history, and Closing leaves it out when saving.
        ComboBox1.Items.Add("(vider cette liste)")

        'Derniers paramètres sauvegardés
        Dim oCfg As New MainAWG.Cfg
        ' Settings file next to the executable, shared with Closing and Generer.
        Dim sCfgFile As String = Path.Combine(Application.StartupPath, "awg-config.xml")


        'QCV
        If ComboBox1.Text = "" Then

            'LastDir
            ComboBox1.Text = oCfg.Read("LastDir", Environment.GetFolderPath(Environment.SpecialFolder.MyPictures), sCfgFile)
            ' Selecting the whole text lets the user overwrite the path by typing.
            ComboBox1.SelectionStart = 0
            ComboBox1.SelectionLength = ComboBox1.Text.Length

        End If

        ' Val turns "1" into 1 and "0" or any non-numeric text into 0, so only a non-zero number
        ' turns a flag on. The tool windows open here, after ComboBox1.Text is set, so each starts
        ' on the restored folder. Only the subfolders option defaults to on.
        ShowOnAxBrowser = Val(oCfg.Read("ShowOnAxBrowser", "0", sCfgFile)) <> 0
        ShowSkyTreeViewUI = Val(oCfg.Read("ShowSkyTreeViewUI", "0", sCfgFile)) <> 0
        ShowSkyTreeViewUI2 = Val(oCfg.Read("ShowSkyTreeViewUI2", "0", sCfgFile)) <> 0
        ShowFolderProperty = Val(oCfg.Read("ShowFolderProperty", "0", sCfgFile)) <> 0
        ShowViewerText = Val(oCfg.Read("ShowViewerText", "0", sCfgFile)) <> 0
        _CleanBefore = Val(oCfg.Read("m_CleanBefore", "0", sCfgFile)) <> 0
        _WithSubs = Val(oCfg.Read("m_WithSubs", "1", sCfgFile)) <> 0

    End Sub

    ''' <summary>
    ''' Each running worker (cleaner, engine, sizer, in that order) gets the same question. OK
    ''' aborts it but still cancels this close, so the user closes again once the work has stopped;
    ''' Cancel keeps the window open and leaves the handler.
    ''' </summary>
    Private Sub MainUI_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If oCleaner IsNot Nothing Then
            If oCleaner.ProgressAtWorking Then
                If MsgBox(oLg.GetString("txtAbort"), MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2, "") = vbOK Then
                    oCleaner.Abort()
                    ' After OK the method goes on to the next worker and then to the saving below,
                    ' with e.Cancel still True.
                    e.Cancel = True
                Else
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
        If oEngine IsNot Nothing Then
            If oEngine.ProgressAtWorking Then
                If MsgBox(oLg.GetString("txtAbort"), MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2, "") = vbOK Then
                    oEngine.Abort()
                    e.Cancel = True
                Else
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
        If oSizer IsNot Nothing Then
            If oSizer.ProgressAtWorking Then
                If MsgBox(oLg.GetString("txtAbort"), MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2, "") = vbOK Then
                    oSizer.Abort()
                    e.Cancel = True
                Else
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        ' Placement, flags and history are written only when no prompt above left the handler.
        PositionsDeFenetreSauver(Me, "")

        Dim oCfg As New MainAWG.Cfg
        Dim sCfgFile As String = Path.Combine(Application.StartupPath, "awg-config.xml")

        ' IIf picks "1" or "0"; Load reads these back through Val.
        oCfg.Write("ShowOnAxBrowser", IIf(ShowOnAxBrowser, "1", "0"), sCfgFile)
        oCfg.Write("ShowSkyTreeViewUI", IIf(ShowSkyTreeViewUI, "1", "0"), sCfgFile)
        oCfg.Write("ShowSkyTreeViewUI2", IIf(ShowSkyTreeViewUI2, "1", "0"), sCfgFile)
        oCfg.Write("ShowFolderProperty", IIf(ShowFolderProperty, "1", "0"), sCfgFile)
        oCfg.Write("ShowViewerText", IIf(ShowViewerText, "1", "0"), sCfgFile)
        oCfg.Write("m_CleanBefore", IIf(m_CleanBefore, "1", "0"), sCfgFile)
        oCfg.Write("m_WithSubs", IIf(m_WithSubs, "1", "0"), sCfgFile)

        'LAST PATH
        Dim Fs As New FileStream(Path.Combine(Application.StartupPath, "lastpath.txt"), FileMode.Create, FileAccess.Write)
        ' FileMode.Create truncates lastpath.txt, so it ends up holding exactly the current items
        ' in combo order, without the sentinel.
        Dim SW As New StreamWriter(Fs, New System.Text.UTF8Encoding)
        With SW
            .BaseStream.Seek(0, SeekOrigin.Begin)
            Dim Obj As Object
            For Each Obj In ComboBox1.Items
                If Obj.ToString() <> "(vider cette liste)" Then
                    .WriteLine(Obj.ToString())
                End If
            Next
            .Flush()
            .Close()
        End With
        SW.Close()
        Fs.Close()
    End Sub

#Region "UI : Resize, Barre outils, ..."
    ''' <summary>
    ''' Lays out one row under the toolbar. With margin 5, client width 600 and cmdBuild and
    ''' btnClose 75 wide each, the combo is 600 - (75 + 75 + 20) = 430 wide at left 5, and the
    ''' browse button starts at 430 + 10 = 440. cmdBuild follows 5 pixels later, and btnClose takes
    ''' cmdBuild's exact place, so when locking hides cmdBuild, btnClose sits there as the cancel
    ''' button.
    ''' </summary>
    Private Sub MainUI_ResizeA()
        Dim iLM As Integer = 5 'Largeur marge
        ' Skipped while minimized, when ClientSize does not reflect the visible layout.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        ComboBox1.Top = ToolBar1.Top + ToolBar1.Height
        ComboBox1.Left = iLM
        ComboBox1.Width = ClientSize.Width - (cmdBuild.Width + btnClose.Width + (iLM * 4))
        btnParcourir.Left = ComboBox1.Width + (iLM * 2)
        btnParcourir.Top = ComboBox1.Top
        cmdBuild.Left = btnParcourir.Left + btnParcourir.Width + iLM
        cmdBuild.Top = btnParcourir.Top
        btnClose.Left = cmdBuild.Left
        btnClose.Top = cmdBuild.Top

        ProgressBar1.Location = ComboBox1.Location
        ' The bar spans the combo and the browse button, covering both while they are hidden
        ' during work.
        ProgressBar1.Width = ComboBox1.Width + iLM + btnParcourir.Width
        ProgressBar1.Height = ComboBox1.Height
        ' Height is the non-client overhead (Me.Height - ClientSize.Height) plus the margin, one
        ' button row and the toolbar, so each layout pass snaps the form back to that height and
        ' only its width really changes.
        Me.Height = (Me.Height - Me.ClientSize.Height) + (iLM * 1) + btnParcourir.Height + ToolBar1.Height
    End Sub
    Private Sub MainUI_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        MainUI_ResizeA()
    End Sub

    'Suivi progression AWG
    Private Sub oEngine_ProgressChange() Handles oEngine.ProgressChange
        'Gère la valeur
        Try
            ' Assigning a value above Maximum throws, so an engine count that overshoots pins the
            ' bar at full instead.
            ProgressBar1.Value = oEngine.ProgressVal
        Catch ex As Exception
            ' The title then shows a rounded percentage: Value 30 of Maximum 120 gives 0.25 * 100,
            ' formatted as "25".
            ProgressBar1.Value = ProgressBar1.Maximum
        End Try
        '%
        Me.Text = ((ProgressBar1.Value / ProgressBar1.Maximum) * 100).ToString("0") & "% " & oLg.GetString("txtWait")
    End Sub
    ''' <summary>
    ''' A ProgressMax of -1 marks a run with no known total: only the title changes and the bar
    ''' stays hidden. Generer sets ProgressMax from the sizer's file count before Start.
    ''' </summary>
    Private Sub oEngine_ProgressStart() Handles oEngine.ProgressStart
        VerrouillerDeverrouillerUI(False)
        ' btnClose becomes the cancel button: its click closes the form, and MainUI_Closing then
        ' offers to abort the running worker.
        btnClose.Text = oLg.GetString("btnCloseCancel")
        If oEngine.ProgressMax = -1 Then
            Me.Text = "Préparation - " & oLg.GetString("txtWait")
        Else
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = oEngine.ProgressMax
            ProgressBar1.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Unlocks the controls, hides the bar, restores the product name as title and brings a
    ''' minimized window back to normal.
    ''' </summary>
    Private Sub oEngine_ProgressEnd() Handles oEngine.ProgressEnd
        VerrouillerDeverrouillerUI(True)
        ProgressBar1.Visible = False
        Me.Text = Application.ProductName
        btnClose.Text = oLg.GetString("txtClose")
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
    End Sub
    Private Sub oEngine_GlobalAborted() Handles oEngine.GlobalAborted
        Me.Text = "Arrêt demandé"
    End Sub

    'Suivi progression Nettoyer
    Private Sub oCleaner_ProgressStart() Handles oCleaner.ProgressStart
        ' The cleaner's total, the folder count passed through Nettoyer, is known from the start,
        ' so the bar is shown at once at its current value.
        VerrouillerDeverrouillerUI(False)
        btnClose.Text = oLg.GetString("btnCloseCancel")
        ProgressBar1.Maximum = oCleaner.ProgressMax
        ProgressBar1.Value = oCleaner.ProgressValue
        ProgressBar1.Visible = True
        Me.Text = oLg.GetString("txtWait")
    End Sub
    Private Sub oCleaner_ProgressEnd() Handles oCleaner.ProgressEnd
        VerrouillerDeverrouillerUI(True)
        btnClose.Text = oLg.GetString("txtClose")
        ProgressBar1.Visible = False
        Me.Text = Application.ProductName
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
    End Sub
    Private Sub oCleaner_ProgressChange() Handles oCleaner.ProgressChange
        'Gère la valeur
        Try
            ' Same overflow guard and percentage title as the engine handler.
            ProgressBar1.Value = oCleaner.ProgressValue
        Catch ex As Exception
            ProgressBar1.Value = ProgressBar1.Maximum
        End Try
        '%
        Me.Text = ((ProgressBar1.Value / ProgressBar1.Maximum) * 100).ToString("0") & "% " & oLg.GetString("txtWait")
    End Sub

    'Suivi progression Size
    Private Sub oSizer_ProgressChange() Handles oSizer.ProgressChange
        ' The sizer has no bar; its raw progress value is written as the title.
        Me.Text = oSizer.ProgressValue
    End Sub
    Private Sub oSizer_ProgressEnd() Handles oSizer.ProgressEnd
        VerrouillerDeverrouillerUI(True)
        btnClose.Text = oLg.GetString("txtClose")
        Me.Text = Application.ProductName
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
    End Sub
    Private Sub oSizer_ProgressStart() Handles oSizer.ProgressStart
        VerrouillerDeverrouillerUI(False)
        btnClose.Text = oLg.GetString("btnCloseCancel")
        Me.Text = "Préparation - " & oLg.GetString("txtWait")
    End Sub

    'Source, Générer, Menu
    Private Sub VerrouillerDeverrouillerUI(ByVal bVerrouiller1Deverrouiller0 As Boolean)
        ComboBox1.Visible = bVerrouiller1Deverrouiller0
        btnParcourir.Visible = bVerrouiller1Deverrouiller0
        cmdBuild.Visible = bVerrouiller1Deverrouiller0
        ToolBar1.Enabled = bVerrouiller1Deverrouiller0
        mnuHFile.Enabled = bVerrouiller1Deverrouiller0
        mnuHGenerer.Enabled = bVerrouiller1Deverrouiller0
        mnuHFenetres.Enabled = bVerrouiller1Deverrouiller0
        mnuHAbout.Enabled = bVerrouiller1Deverrouiller0
    End Sub
    Private Sub btnParcourir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParcourir.Click
        Dim Fbd As New FolderBrowserDialog
        Fbd.Description = ""
        Fbd.ShowNewFolderButton = False
        Dim sPath As String = ComboBox1.Text
        ' A typed path the dialog rejects must not block browsing, so any error from SelectedPath
        ' is ignored and the dialog opens at its default.
        If sPath <> "" Then
            Try
                Fbd.SelectedPath = sPath
            Catch ex As Exception

            End Try
        End If
        ' Only a confirmed, non-empty choice replaces the combo text and moves the tool windows.
        If Fbd.ShowDialog = DialogResult.OK Then
            If Fbd.SelectedPath <> "" Then
                ComboBox1.Text = Fbd.SelectedPath
                ComboBox1.SelectionStart = 0
                ComboBox1.SelectionLength = ComboBox1.Text.Length
                ActualiserLesFenetresOutils(ComboBox1.Text)
            End If
        End If
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        'Locked ? Demande d'abandon
        If ToolBar1.Enabled AndAlso ToolBar1.Visible Then
            ' An enabled, visible toolbar means no worker is running, so quitting is confirmed
            ' here; while locked, this is skipped and Close leads straight to the abort prompt in
            ' MainUI_Closing. Clearing oEngine unhooks its events.
            If MessageBox.Show("Ceci ferme l'application.", "AWG", MessageBoxButtons.OKCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) <> DialogResult.OK Then Exit Sub
            oEngine = Nothing
        End If
        'Ferme
        Me.Close()
    End Sub
#End Region

#Region "Menu et ToolBar Events"

    ''' <summary>
    ''' Runs one generation pass: build an Engine to check the folder, check the licence, record the
    ''' folder, measure it with Sizer, clean it if asked, then start the engine with the measured
    ''' totals. Each Start returns before its result is tested, and each stage can end the pass
    ''' early.
    ''' </summary>
    Private Sub Generer()

        '###########################################################################
        'Initialisation et vérification du dossier source (sr)
        '###########################################################################
        Try
            ' The Engine constructor throws on an unusable source; the message shows the path and
            ' the reason, and the pass ends.
            oEngine = New Engine(ComboBox1.Text, mnuGenererDansSubs.Checked)
        Catch ex As Exception
            MessageBox.Show(ComboBox1.Text & vbNewLine & vbNewLine & ex.Message & vbNewLine & vbNewLine & oLg.GetString("txtNoReady"), "AWG", MessageBoxButtons.OK, MessageBoxIcon.Information)
            oEngine = Nothing
        End Try
        If IsNothing(oEngine) Then Exit Sub
        Application.DoEvents()

        'QCV
        If Not oL.IsRegistered Then
            ' Same licence rule as in Load.
            If oL.IsExpired Then
                oL.Register()
                Me.Close()
            End If
        End If

        'Save les dernieres preferenes
        Dim oCfg As New MainAWG.Cfg
        ' LastDir is written as soon as the source passes the Engine check, even if a later stage
        ' stops the pass.
        Dim sCfgFile As String = Path.Combine(Application.StartupPath, "awg-config.xml")

        'LastDir
        oCfg.Write("LastDir", ComboBox1.Text, sCfgFile)

        'Source Path ComboBox1
        If ComboBox1.Items.Count > 0 Then
            ' FindString matches the start of an item regardless of case, so a path that is a
            ' prefix of an existing entry, such as "C:\Photos" while "C:\Photos\2020" is listed,
            ' is not added. New paths go to the top of the list.
            If ComboBox1.FindString(ComboBox1.Text) <= -1 Then
                'Source Path
                ComboBox1.Items.Insert(0, ComboBox1.Text)
            End If
        Else
            ComboBox1.Items.Add(ComboBox1.Text)
        End If

        '###########################################################################
        '                   Taille dossiers
        '###########################################################################
        Try
            ' The sizer pass supplies the folder and file counts that the clean and engine stages
            ' use as totals.
            oSizer = New Sizer(ComboBox1.Text, mnuGenererDansSubs.Checked)
        Catch ex As Exception
            MessageBox.Show(ComboBox1.Text & vbNewLine & vbNewLine & ex.Message & vbNewLine & vbNewLine & oLg.GetString("txtNoReady"), "AWG", MessageBoxButtons.OK, MessageBoxIcon.Information)
            oSizer = Nothing
        End Try
        If IsNothing(oSizer) Then Exit Sub
        oSizer.Start()
        ' A cancelled measure ends the pass with a flashed title message.
        If oSizer.ProgressCanceled Then
            sMemFlash = "Traitement interrompu"
            tmMsgFlash.Enabled = True
            oSizer = Nothing
            Exit Sub
        End If

        '###########################################################################
        '                   Si CleanBefore 
        '###########################################################################
        If mnuGenererClearBefore.Checked Then
            ' The clean keeps the _awg.xml properties (bWXMLs False) and uses the sizer's folder
            ' count as its total; a failed or cancelled clean ends the pass before the engine
            ' runs.
            If Not Nettoyer(oSizer.DIStart, mnuGenererDansSubs.Checked, False, oSizer.Results.FoldersCount) Then Exit Sub
        End If

        '###########################################################################
        '                   PROCESS        %
        '###########################################################################
        oEngine.oSizeBefore = oSizer.Results
        ' The engine gets the sizer results and the count of files it will handle as its progress
        ' total, so oEngine_ProgressStart shows a real bar instead of the -1 preparation text.
        oEngine.ProgressMax = oSizer.Results.FilesAWGCount
        ' Success refreshes the open viewer on the source, or else shows EndUI as a modal summary;
        ' failure and cancel only flash a localized message.
        Select Case oEngine.Start
            Case Engine.GenerateResultEnum.Success
                If Not IsNothing(m_Viewer) Then
                    m_Viewer.CurrentPath = oEngine.Src.FullName
                    m_Viewer.RefreshPage()

                Else
                    Dim EDUI As New EndUI
                    EDUI.TextBox1.Text = oEngine.Src.Name
                    EDUI.TextBox2.Text = oEngine.Src.FullName
                    EDUI.strDossierSrc = oEngine.Src.FullName
                    EDUI.strFirstFile = oEngine.FirstFile
                    EDUI.ShowDialog(Me)
                End If
            Case Engine.GenerateResultEnum.NoSucces
                sMemFlash = oLg.GetString("txtEchec")
                tmMsgFlash.Enabled = True
            Case Engine.GenerateResultEnum.Canceled
                sMemFlash = oLg.GetString("txtAborted")
                tmMsgFlash.Enabled = True
        End Select
        ' Clearing the field unhooks the engine's events and lets ShowResultDialog and Closing see
        ' that no run is active.
        oEngine = Nothing

    End Sub

    ''' <summary>
    ''' The two timers alternate: this one blanks the title and hands over to tmMsgFlashStop.
    ''' </summary>
    Private Sub tmMsgFlash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmMsgFlash.Tick
        tmMsgFlash.Enabled = False
        tmMsgFlashStop.Enabled = True
        Me.Text = ""
    End Sub
    ''' <summary>
    ''' Starting from iMemFlash 0, the stop ticks at 0, 1 and 2 show sMemFlash and restart the
    ''' blanking timer, and the tick at 3 restores the product name and resets the count, so the
    ''' message appears three times between four blanks.
    ''' </summary>
    Private Sub tmMsgFlashStop_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmMsgFlashStop.Tick
        tmMsgFlashStop.Enabled = False
        If iMemFlash = 3 Then
            Me.Text = Application.ProductName
            iMemFlash = 0
        Else
            tmMsgFlash.Enabled = True
            iMemFlash += 1
            Me.Text = sMemFlash
        End If
    End Sub

    Private Sub mnuParcourir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParcourir.Click
        ' Reuses the browse button's whole handler, dialog included.
        btnParcourir.PerformClick()
    End Sub

    Private Sub mnuSetMyPictures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetMyPictures.Click
        ComboBox1.Text = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
        ComboBox1.SelectionStart = 0
        ComboBox1.SelectionLength = ComboBox1.Text.Length
        ActualiserLesFenetresOutils(ComboBox1.Text)
    End Sub

    Private Sub mnuQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQuit.Click
        oEngine = Nothing
        Me.Close()
    End Sub

    Private Sub cmdBuild_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuild.Click
        Generer()
    End Sub
    Private Sub mnuGenererMaintenant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGenererMaintenant.Click
        Generer()
    End Sub

    Private Sub mnuGenererDansSubs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGenererDansSubs.Click
        _WithSubs = Not _WithSubs
    End Sub
    Private Sub mnuGenererClearBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGenererClearBefore.Click
        _CleanBefore = Not _CleanBefore
    End Sub

    Private Sub mnuIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Measures the source folder, with subfolders when the menu option is checked, and shows its
    ''' name and total file size as formatted by ToolsDiv.FormatSize; an error during the measure
    ''' just clears the sizer.
    ''' </summary>
    Private Sub mnuSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            oSizer = New Sizer(ComboBox1.Text, mnuGenererDansSubs.Checked)
        Catch ex As Exception
            MessageBox.Show(ComboBox1.Text & vbNewLine & vbNewLine & ex.Message & vbNewLine & vbNewLine & oLg.GetString("txtNoReady"), "AWG", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        'Si nothing : annuler ou inutile de continuer
        If IsNothing(oSizer) Then Exit Sub
        Try
            oSizer.Start()
            If oSizer.ProgressCanceled Then
                sMemFlash = "Traitement interrompu"
                ' The title changes at once, before the blinking starts.
                Me.Text = sMemFlash
                tmMsgFlash.Enabled = True
                oSizer = Nothing
                Exit Sub
            End If
            MessageBox.Show(oSizer.DIStart.Name & vbNewLine & vbNewLine & ToolsDiv.FormatSize(oSizer.Results.FilesSize), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            oSizer = Nothing
        Catch ex As Exception
            oSizer = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Removes generated files: the user chooses whether the _awg.xml properties go too, the sizer
    ''' counts the folders for the progress total, then Nettoyer runs the cleaner.
    ''' </summary>
    Private Sub mnuClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClear.Click
        Dim bWXMLs As Boolean
        Try
            oSizer = New Sizer(ComboBox1.Text, mnuGenererDansSubs.Checked)
        Catch ex As Exception
            MessageBox.Show(ComboBox1.Text & vbNewLine & vbNewLine & ex.Message & vbNewLine & vbNewLine & oLg.GetString("txtNoReady"), "AWG", MessageBoxButtons.OK, MessageBoxIcon.Information)
            oSizer = Nothing
        End Try
        'Si nothing : annuler ou inutile de continuer
        If IsNothing(oSizer) Then Exit Sub

        'MessageBox
        Dim strMsgBox As String = ""
        strMsgBox &= oSizer.DIStart.Name & vbNewLine & vbNewLine
        If mnuGenererDansSubs.Checked Then
            strMsgBox &= "AVEC les sous dossiers. (pour ne pas inclure les sous-dossiers, décochez 'Traiter aussi les sous-dossiers')" & vbNewLine & vbNewLine
        Else
            strMsgBox &= "SANS les sous dossiers. (pour inclure les sous-dossiers, cochez 'Traiter aussi les sous-dossiers')" & vbNewLine & vbNewLine
        End If
        strMsgBox &= "Ceci supprime les fichiers générés par AWG (pages web, miniatures et autre). "
        strMsgBox &= "Les autres fichiers déjà présents avant AWG ne seront pas supprimés." & vbNewLine & vbNewLine & vbNewLine
        strMsgBox &= "OUI = Supprimer tout, sauf les propriétés (personnalisations individuelles '_awg.xml')" & vbNewLine & vbNewLine
        strMsgBox &= "NON = Supprimer tout, même les propriétés (re-confirme)" & vbNewLine & vbNewLine
        strMsgBox &= "ANNULER = Ne rien supprimer" & vbNewLine & vbNewLine
        ' Yes keeps the _awg.xml properties; No removes them as well, but only after a second
        ' prompt whose default button is No. Cancel, or closing the box, deletes nothing.
        Select Case MessageBox.Show(strMsgBox, mnuClear.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            Case DialogResult.Yes
                bWXMLs = False
            Case DialogResult.No
                strMsgBox = ""
                strMsgBox &= "Êtes-vous sûr(e) de vouloir supprimer TOUS les fichiers AWG ?"
                If MessageBox.Show(strMsgBox, mnuClear.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Exit Sub
                bWXMLs = True
            Case DialogResult.Cancel
                Exit Sub
        End Select

        ' The measure runs after the questions, so nothing is scanned when the user backs out.
        oSizer.Start()
        If oSizer.ProgressCanceled Then
            sMemFlash = "Traitement interrompu"
            tmMsgFlash.Enabled = True
            oSizer = Nothing
            Exit Sub
        End If
        ' The end message appears only when the clean ran to completion.
        If Nettoyer(oSizer.DIStart, mnuGenererDansSubs.Checked, bWXMLs, oSizer.Results.FoldersCount) Then MsgBox(oLg.GetString("txtCleanEnd"), MsgBoxStyle.Information)

    End Sub

    ''' <summary>
    ''' Returns True only when the Cleaner was built and finished without being cancelled; after a
    ''' constructor error the message is shown and the function falls off the end, returning the
    ''' Boolean default False. bProcessMax carries the progress total, the sizer's folder count.
    ''' </summary>
    Private Function Nettoyer(ByRef oDIStart As System.IO.DirectoryInfo, ByVal bWSubs As Boolean, ByVal bWXMLs As Boolean, ByVal bProcessMax As Integer) As Boolean
        Try
            oCleaner = New Cleaner(oDIStart.FullName, bWSubs, bWXMLs, bProcessMax)
        Catch ex As Exception
            MessageBox.Show(ComboBox1.Text & vbNewLine & vbNewLine & ex.Message & vbNewLine & vbNewLine & oLg.GetString("txtNoReady"), "AWG", MessageBoxButtons.OK, MessageBoxIcon.Information)
            oCleaner = Nothing
        End Try
        If Not IsNothing(oCleaner) Then
            oCleaner.Start()
            Return Not oCleaner.ProgressCanceled
        End If
    End Function

    ''' <summary>
    ''' Shows StylesUI modally and disposes it once it closes.
    ''' </summary>
    Private Sub mnuStyles_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim oFrm As New StylesUI
        oFrm.ShowDialog()
        oFrm.Dispose()
    End Sub

    Private Sub mnuLng_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLng.Click
        ' Only a True result from LanguageSelect closes the form, with ReLoad marking the reason.
        If LanguageMod.LanguageSelect Then
            ReLoad = True
            Me.Close()
        End If
    End Sub

    Private Sub mnuRegLic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegLic.Click
        If oL.IsRegistered Then
            MessageBox.Show("Licence enregistrée à :" & vbNewLine & vbNewLine & oL.RegisteredBy)
        Else
            oL.Register()
        End If
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        'Infos au sujet de 
        Dim sAssembly As String = System.Reflection.Assembly.GetExecutingAssembly().Location
        Dim sPath As String = IO.Path.GetDirectoryName(sAssembly)
        Dim strMsgBox As String = ""
        strMsgBox &= Application.ProductName & vbNewLine
        strMsgBox &= "Version " & System.Diagnostics.FileVersionInfo.GetVersionInfo(sAssembly).FileVersion & vbNewLine & vbNewLine
        strMsgBox &= "Copyright © " & Now.Year.ToString & " Jean Martin - " & oLg.GetString("txtCopyright") & vbNewLine
        strMsgBox &= "www.logiciel.example - contact@logiciel.example" & vbNewLine & vbNewLine
        ' Appends the licence's sExpired text.
        strMsgBox &= oL.sExpired
        MessageBox.Show(strMsgBox, Application.CompanyName & " - " & oLg.GetString("txtAbout") & " AWG", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are told apart by their Tag strings, which must match these literals exactly; an
        ' unknown tag does nothing. Each toggle goes through the same property as its menu item,
        ' so both stay in step.
        Select Case e.Button.Tag
            Case "tbbRebuild"
                Generer()
            Case "tbbWithDirs"
                _WithSubs = Not _WithSubs
            Case "tbbCleanBefore"
                _CleanBefore = Not _CleanBefore
            Case "tbbPropertiesByFolders"
                ShowFolderProperty = Not ShowFolderProperty
            Case "tbbViewerUI"
                ShowOnAxBrowser = Not ShowOnAxBrowser
            Case "tbbSkyTreeViewUI"
                ShowSkyTreeViewUI = Not ShowSkyTreeViewUI
            Case "tbbSkyTreeViewUI2"
                ShowSkyTreeViewUI2 = Not ShowSkyTreeViewUI2
            Case "tbbResult"
                ShowResultDialog()
        End Select
    End Sub

    ''' <summary>
    ''' Restarting the timer on each change debounces typing: only a pause as long as the timer
    ''' interval leads to the folder check in the Tick handler.
    ''' </summary>
    Private Sub txtSrc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tmInhibEven_txtSrc_TextChanged.Stop()
        tmInhibEven_txtSrc_TextChanged.Start()
    End Sub
    Private Sub tmInhibEven_txtSrc_TextChanged_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmInhibEven_txtSrc_TextChanged.Tick
        tmInhibEven_txtSrc_TextChanged.Stop()
        ' An existing folder is pushed to the tool windows and reselected; a missing one only
        ' flashes a warning, and the windows stay on their last folder.
        If Directory.Exists(ComboBox1.Text) Then
            ActualiserLesFenetresOutils(ComboBox1.Text)
            ComboBox1.Text = ComboBox1.Text
            ComboBox1.SelectionStart = 0
            ComboBox1.SelectionLength = ComboBox1.Text.Length
        Else
            sMemFlash = "Dossier source introuvable"
            tmMsgFlash.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Same debounce as txtSrc_TextChanged; it also runs for text set in code, such as by the
    ''' PathChange handlers.
    ''' </summary>
    Private Sub ComboBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.TextChanged
        tmInhibEven_txtSrc_TextChanged.Stop()
        tmInhibEven_txtSrc_TextChanged.Start()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Choosing the sentinel and confirming empties the history except the sentinel and resets
        ' the source to My Pictures; declining blanks the combo text. lastpath.txt is rewritten
        ' only in Closing.
        If ComboBox1.Text = "(vider cette liste)" Then
            'Supprimer lastpath
            If MessageBox.Show("Ceci initialise l'historique des dossiers générés.", "AWG", MessageBoxButtons.OKCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) <> DialogResult.OK Then
                ComboBox1.Text = ""
                Exit Sub
            End If
            ComboBox1.Items.Clear()
            ComboBox1.Items.Add("(vider cette liste)")
            mnuSetMyPictures.PerformClick()

            Exit Sub
        End If
    End Sub


    Private Sub mnuPref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPref.Click
        ShowOptions(ComboBox1.Text, Me)
    End Sub

    Private Sub mnuAide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAide.Click
        AfficheAide("")
    End Sub

    Private Sub mnuOptionsPropParDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsPropParDef.Click
        ' Edits the default folder properties: a PropertiesByFolderC(True) loaded from
        ' _default.xml next to the executable is shown in the dialog's PropertyGrid, and
        ' IOFile(True) is called only when the dialog returns OK.
        Dim oFrm As New PropertiesByFolderUIDlg
        With oFrm
            Me.Cursor = Cursors.AppStarting
            .Custo = New PropertiesByFolderC(True)
            .Custo.LoadFrom(Path.Combine(Application.StartupPath, "_default.xml"))
            .PropertyGrid1.SelectedObject = .Custo
            .PropertyGrid1.Refresh()
            Me.Cursor = Cursors.Default
            If .ShowDialog() = DialogResult.OK Then
                .Custo.IOFile(True)
            End If
            .Dispose()
        End With
        oFrm = Nothing
    End Sub

#End Region

    Private Sub mnuResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResult.Click
        ShowResultDialog()
    End Sub
    ''' <summary>
    ''' Shows EndUI for the current source without generating, and does nothing while a generation
    ''' is running. A separate Engine, built with subfolders on and never started, supplies only the
    ''' source folder and its first file.
    ''' </summary>
    Public Sub ShowResultDialog()
        If Not IsNothing(oEngine) Then
            If oEngine.ProgressAtWorking Then
                Exit Sub
            End If
        End If
        Dim oE As Engine = Nothing
        Try
            oE = New Engine(ComboBox1.Text, True)
        Catch ex As Exception
            MessageBox.Show(ComboBox1.Text & vbNewLine & vbNewLine & ex.Message & vbNewLine & vbNewLine & oLg.GetString("txtNoReady"), "AWG", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        If oE Is Nothing Then Exit Sub
        Application.DoEvents()

        Dim EDUI As New EndUI
        EDUI.TextBox1.Text = oE.Src.Name
        EDUI.TextBox2.Text = oE.Src.FullName
        EDUI.strDossierSrc = oE.Src.FullName
        EDUI.strFirstFile = oE.FirstFile
        ' Unlike in Generer, this dialog is shown without an explicit owner.
        EDUI.ShowDialog()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Try
            ' Opens support.url from the program folder through the shell; any failure is shown as
            ' a message.
            Process.Start(Application.StartupPath & "\support.url")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub


End Class
