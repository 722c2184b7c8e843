Partial Class MainUI
    Inherits System.Windows.Forms.Form

    'La méthode substituée Dispose du formulaire pour nettoyer la liste des composants.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnParcourir As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents mnuLng As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRegLic As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuClear As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSetMyPictures As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents tmMsgFlash As System.Windows.Forms.Timer
    Friend WithEvents tmMsgFlashStop As System.Windows.Forms.Timer
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFenProp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFenResult As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuParcourir As System.Windows.Forms.MenuItem
    Friend WithEvents mnuQuit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHGenerer As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGenererMaintenant As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGenererDansSubs As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGenererClearBefore As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHFenetres As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHAbout As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents tmInhibEven_txtSrc_TextChanged As System.Windows.Forms.Timer
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents tbbPropertiesByFolders As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbViewerUI As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbWithDirs As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbCleanBefore As System.Windows.Forms.ToolBarButton
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdBuild As System.Windows.Forms.Button
    Friend WithEvents mnuPref As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsPropParDef As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAide As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFenSkyTreeViewUI As System.Windows.Forms.MenuItem
    Friend WithEvents tbbSkyTreeViewUI As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbResult As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuResult As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFenSkyTreeViewUI2 As System.Windows.Forms.MenuItem
    Friend WithEvents tbbSkyTreeViewUI2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuFenViewerText As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    ' Note : la procédure suivante est requise par le Concepteur Windows Form
    ' Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    ' Ne pas la modifier à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MainUI))
        Me.btnParcourir = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.btnClose = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.mnuLng = New System.Windows.Forms.MenuItem
        Me.mnuRegLic = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.mnuSetMyPictures = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuClear = New System.Windows.Forms.MenuItem
        Me.tmMsgFlash = New System.Windows.Forms.Timer(Me.components)
        Me.tmMsgFlashStop = New System.Windows.Forms.Timer(Me.components)
        Me.mnuFenProp = New System.Windows.Forms.MenuItem
        Me.mnuFenResult = New System.Windows.Forms.MenuItem
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuHFile = New System.Windows.Forms.MenuItem
        Me.mnuParcourir = New System.Windows.Forms.MenuItem
        Me.mnuOptionsPropParDef = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.mnuPref = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.mnuQuit = New System.Windows.Forms.MenuItem
        Me.mnuHGenerer = New System.Windows.Forms.MenuItem
        Me.mnuGenererMaintenant = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuGenererDansSubs = New System.Windows.Forms.MenuItem
        Me.mnuGenererClearBefore = New System.Windows.Forms.MenuItem
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.mnuResult = New System.Windows.Forms.MenuItem
        Me.mnuHFenetres = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuFenSkyTreeViewUI = New System.Windows.Forms.MenuItem
        Me.mnuFenSkyTreeViewUI2 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.mnuFenViewerText = New System.Windows.Forms.MenuItem
        Me.mnuHAbout = New System.Windows.Forms.MenuItem
        Me.mnuAide = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.tbbPropertiesByFolders = New System.Windows.Forms.ToolBarButton
        Me.tbbViewerUI = New System.Windows.Forms.ToolBarButton
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.tbbWithDirs = New System.Windows.Forms.ToolBarButton
        Me.tbbCleanBefore = New System.Windows.Forms.ToolBarButton
        Me.tbbSep1 = New System.Windows.Forms.ToolBarButton
        Me.tbbSep2 = New System.Windows.Forms.ToolBarButton
        Me.tbbSkyTreeViewUI = New System.Windows.Forms.ToolBarButton
        Me.tbbSkyTreeViewUI2 = New System.Windows.Forms.ToolBarButton
        Me.tbbSep3 = New System.Windows.Forms.ToolBarButton
        Me.tbbResult = New System.Windows.Forms.ToolBarButton
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.tmInhibEven_txtSrc_TextChanged = New System.Windows.Forms.Timer(Me.components)
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.cmdBuild = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnParcourir
        '
        Me.btnParcourir.AccessibleDescription = resources.GetString("btnParcourir.AccessibleDescription")
        Me.btnParcourir.AccessibleName = resources.GetString("btnParcourir.AccessibleName")
        Me.btnParcourir.Anchor = CType(resources.GetObject("btnParcourir.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnParcourir.BackgroundImage = CType(resources.GetObject("btnParcourir.BackgroundImage"), System.Drawing.Image)
        Me.btnParcourir.Dock = CType(resources.GetObject("btnParcourir.Dock"), System.Windows.Forms.DockStyle)
        Me.btnParcourir.Enabled = CType(resources.GetObject("btnParcourir.Enabled"), Boolean)
        Me.btnParcourir.FlatStyle = CType(resources.GetObject("btnParcourir.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnParcourir.Font = CType(resources.GetObject("btnParcourir.Font"), System.Drawing.Font)
        Me.btnParcourir.Image = CType(resources.GetObject("btnParcourir.Image"), System.Drawing.Image)
        Me.btnParcourir.ImageAlign = CType(resources.GetObject("btnParcourir.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnParcourir.ImageIndex = CType(resources.GetObject("btnParcourir.ImageIndex"), Integer)
        Me.btnParcourir.ImeMode = CType(resources.GetObject("btnParcourir.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnParcourir.Location = CType(resources.GetObject("btnParcourir.Location"), System.Drawing.Point)
        Me.btnParcourir.Name = "btnParcourir"
        Me.btnParcourir.RightToLeft = CType(resources.GetObject("btnParcourir.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnParcourir.Size = CType(resources.GetObject("btnParcourir.Size"), System.Drawing.Size)
        Me.btnParcourir.TabIndex = CType(resources.GetObject("btnParcourir.TabIndex"), Integer)
        Me.btnParcourir.Text = resources.GetString("btnParcourir.Text")
        Me.btnParcourir.TextAlign = CType(resources.GetObject("btnParcourir.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnParcourir.Visible = CType(resources.GetObject("btnParcourir.Visible"), Boolean)
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = resources.GetString("FolderBrowserDialog1.Description")
        Me.FolderBrowserDialog1.SelectedPath = resources.GetString("FolderBrowserDialog1.SelectedPath")
        '
        'btnClose
        '
        Me.btnClose.AccessibleDescription = resources.GetString("btnClose.AccessibleDescription")
        Me.btnClose.AccessibleName = resources.GetString("btnClose.AccessibleName")
        Me.btnClose.Anchor = CType(resources.GetObject("btnClose.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackgroundImage = CType(resources.GetObject("btnClose.BackgroundImage"), System.Drawing.Image)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Dock = CType(resources.GetObject("btnClose.Dock"), System.Windows.Forms.DockStyle)
        Me.btnClose.Enabled = CType(resources.GetObject("btnClose.Enabled"), Boolean)
        Me.btnClose.FlatStyle = CType(resources.GetObject("btnClose.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnClose.Font = CType(resources.GetObject("btnClose.Font"), System.Drawing.Font)
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = CType(resources.GetObject("btnClose.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnClose.ImageIndex = CType(resources.GetObject("btnClose.ImageIndex"), Integer)
        Me.btnClose.ImeMode = CType(resources.GetObject("btnClose.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnClose.Location = CType(resources.GetObject("btnClose.Location"), System.Drawing.Point)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.RightToLeft = CType(resources.GetObject("btnClose.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnClose.Size = CType(resources.GetObject("btnClose.Size"), System.Drawing.Size)
        Me.btnClose.TabIndex = CType(resources.GetObject("btnClose.TabIndex"), Integer)
        Me.btnClose.Text = resources.GetString("btnClose.Text")
        Me.btnClose.TextAlign = CType(resources.GetObject("btnClose.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnClose.Visible = CType(resources.GetObject("btnClose.Visible"), Boolean)
        '
        'ProgressBar1
        '
        Me.ProgressBar1.AccessibleDescription = resources.GetString("ProgressBar1.AccessibleDescription")
        Me.ProgressBar1.AccessibleName = resources.GetString("ProgressBar1.AccessibleName")
        Me.ProgressBar1.Anchor = CType(resources.GetObject("ProgressBar1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.BackgroundImage = CType(resources.GetObject("ProgressBar1.BackgroundImage"), System.Drawing.Image)
        Me.ProgressBar1.Dock = CType(resources.GetObject("ProgressBar1.Dock"), System.Windows.Forms.DockStyle)
        Me.ProgressBar1.Enabled = CType(resources.GetObject("ProgressBar1.Enabled"), Boolean)
        Me.ProgressBar1.Font = CType(resources.GetObject("ProgressBar1.Font"), System.Drawing.Font)
        Me.ProgressBar1.ImeMode = CType(resources.GetObject("ProgressBar1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ProgressBar1.Location = CType(resources.GetObject("ProgressBar1.Location"), System.Drawing.Point)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.RightToLeft = CType(resources.GetObject("ProgressBar1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ProgressBar1.Size = CType(resources.GetObject("ProgressBar1.Size"), System.Drawing.Size)
        Me.ProgressBar1.TabIndex = CType(resources.GetObject("ProgressBar1.TabIndex"), Integer)
        Me.ProgressBar1.Text = resources.GetString("ProgressBar1.Text")
        Me.ProgressBar1.Visible = CType(resources.GetObject("ProgressBar1.Visible"), Boolean)
        '
        'mnuLng
        '
        Me.mnuLng.Enabled = CType(resources.GetObject("mnuLng.Enabled"), Boolean)
        Me.mnuLng.Index = 7
        Me.mnuLng.Shortcut = CType(resources.GetObject("mnuLng.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuLng.ShowShortcut = CType(resources.GetObject("mnuLng.ShowShortcut"), Boolean)
        Me.mnuLng.Text = resources.GetString("mnuLng.Text")
        Me.mnuLng.Visible = CType(resources.GetObject("mnuLng.Visible"), Boolean)
        '
        'mnuRegLic
        '
        Me.mnuRegLic.Enabled = CType(resources.GetObject("mnuRegLic.Enabled"), Boolean)
        Me.mnuRegLic.Index = 5
        Me.mnuRegLic.Shortcut = CType(resources.GetObject("mnuRegLic.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuRegLic.ShowShortcut = CType(resources.GetObject("mnuRegLic.ShowShortcut"), Boolean)
        Me.mnuRegLic.Text = resources.GetString("mnuRegLic.Text")
        Me.mnuRegLic.Visible = CType(resources.GetObject("mnuRegLic.Visible"), Boolean)
        '
        'mnuAbout
        '
        Me.mnuAbout.Enabled = CType(resources.GetObject("mnuAbout.Enabled"), Boolean)
        Me.mnuAbout.Index = 3
        Me.mnuAbout.Shortcut = CType(resources.GetObject("mnuAbout.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuAbout.ShowShortcut = CType(resources.GetObject("mnuAbout.ShowShortcut"), Boolean)
        Me.mnuAbout.Text = resources.GetString("mnuAbout.Text")
        Me.mnuAbout.Visible = CType(resources.GetObject("mnuAbout.Visible"), Boolean)
        '
        'mnuSetMyPictures
        '
        Me.mnuSetMyPictures.Enabled = CType(resources.GetObject("mnuSetMyPictures.Enabled"), Boolean)
        Me.mnuSetMyPictures.Index = 1
        Me.mnuSetMyPictures.Shortcut = CType(resources.GetObject("mnuSetMyPictures.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuSetMyPictures.ShowShortcut = CType(resources.GetObject("mnuSetMyPictures.ShowShortcut"), Boolean)
        Me.mnuSetMyPictures.Text = resources.GetString("mnuSetMyPictures.Text")
        Me.mnuSetMyPictures.Visible = CType(resources.GetObject("mnuSetMyPictures.Visible"), Boolean)
        '
        'MenuItem2
        '
        Me.MenuItem2.Enabled = CType(resources.GetObject("MenuItem2.Enabled"), Boolean)
        Me.MenuItem2.Index = 2
        Me.MenuItem2.Shortcut = CType(resources.GetObject("MenuItem2.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem2.ShowShortcut = CType(resources.GetObject("MenuItem2.ShowShortcut"), Boolean)
        Me.MenuItem2.Text = resources.GetString("MenuItem2.Text")
        Me.MenuItem2.Visible = CType(resources.GetObject("MenuItem2.Visible"), Boolean)
        '
        'mnuClear
        '
        Me.mnuClear.Enabled = CType(resources.GetObject("mnuClear.Enabled"), Boolean)
        Me.mnuClear.Index = 5
        Me.mnuClear.Shortcut = CType(resources.GetObject("mnuClear.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuClear.ShowShortcut = CType(resources.GetObject("mnuClear.ShowShortcut"), Boolean)
        Me.mnuClear.Text = resources.GetString("mnuClear.Text")
        Me.mnuClear.Visible = CType(resources.GetObject("mnuClear.Visible"), Boolean)
        '
        'tmMsgFlash
        '
        Me.tmMsgFlash.Interval = 400
        '
        'tmMsgFlashStop
        '
        Me.tmMsgFlashStop.Interval = 150
        '
        'mnuFenProp
        '
        Me.mnuFenProp.Enabled = CType(resources.GetObject("mnuFenProp.Enabled"), Boolean)
        Me.mnuFenProp.Index = 1
        Me.mnuFenProp.Shortcut = CType(resources.GetObject("mnuFenProp.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuFenProp.ShowShortcut = CType(resources.GetObject("mnuFenProp.ShowShortcut"), Boolean)
        Me.mnuFenProp.Text = resources.GetString("mnuFenProp.Text")
        Me.mnuFenProp.Visible = CType(resources.GetObject("mnuFenProp.Visible"), Boolean)
        '
        'mnuFenResult
        '
        Me.mnuFenResult.Enabled = CType(resources.GetObject("mnuFenResult.Enabled"), Boolean)
        Me.mnuFenResult.Index = 0
        Me.mnuFenResult.Shortcut = CType(resources.GetObject("mnuFenResult.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuFenResult.ShowShortcut = CType(resources.GetObject("mnuFenResult.ShowShortcut"), Boolean)
        Me.mnuFenResult.Text = resources.GetString("mnuFenResult.Text")
        Me.mnuFenResult.Visible = CType(resources.GetObject("mnuFenResult.Visible"), Boolean)
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHFile, Me.mnuHGenerer, Me.mnuHFenetres, Me.mnuHAbout})
        Me.MainMenu1.RightToLeft = CType(resources.GetObject("MainMenu1.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'mnuHFile
        '
        Me.mnuHFile.Enabled = CType(resources.GetObject("mnuHFile.Enabled"), Boolean)
        Me.mnuHFile.Index = 0
        Me.mnuHFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuParcourir, Me.mnuSetMyPictures, Me.MenuItem2, Me.mnuOptionsPropParDef, Me.MenuItem7, Me.mnuPref, Me.MenuItem5, Me.mnuLng, Me.mnuQuit})
        Me.mnuHFile.Shortcut = CType(resources.GetObject("mnuHFile.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuHFile.ShowShortcut = CType(resources.GetObject("mnuHFile.ShowShortcut"), Boolean)
        Me.mnuHFile.Text = resources.GetString("mnuHFile.Text")
        Me.mnuHFile.Visible = CType(resources.GetObject("mnuHFile.Visible"), Boolean)
        '
        'mnuParcourir
        '
        Me.mnuParcourir.Enabled = CType(resources.GetObject("mnuParcourir.Enabled"), Boolean)
        Me.mnuParcourir.Index = 0
        Me.mnuParcourir.Shortcut = CType(resources.GetObject("mnuParcourir.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuParcourir.ShowShortcut = CType(resources.GetObject("mnuParcourir.ShowShortcut"), Boolean)
        Me.mnuParcourir.Text = resources.GetString("mnuParcourir.Text")
        Me.mnuParcourir.Visible = CType(resources.GetObject("mnuParcourir.Visible"), Boolean)
        '
        'mnuOptionsPropParDef
        '
        Me.mnuOptionsPropParDef.Enabled = CType(resources.GetObject("mnuOptionsPropParDef.Enabled"), Boolean)
        Me.mnuOptionsPropParDef.Index = 3
        Me.mnuOptionsPropParDef.Shortcut = CType(resources.GetObject("mnuOptionsPropParDef.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuOptionsPropParDef.ShowShortcut = CType(resources.GetObject("mnuOptionsPropParDef.ShowShortcut"), Boolean)
        Me.mnuOptionsPropParDef.Text = resources.GetString("mnuOptionsPropParDef.Text")
        Me.mnuOptionsPropParDef.Visible = CType(resources.GetObject("mnuOptionsPropParDef.Visible"), Boolean)
        '
        'MenuItem7
        '
        Me.MenuItem7.Enabled = CType(resources.GetObject("MenuItem7.Enabled"), Boolean)
        Me.MenuItem7.Index = 4
        Me.MenuItem7.Shortcut = CType(resources.GetObject("MenuItem7.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem7.ShowShortcut = CType(resources.GetObject("MenuItem7.ShowShortcut"), Boolean)
        Me.MenuItem7.Text = resources.GetString("MenuItem7.Text")
        Me.MenuItem7.Visible = CType(resources.GetObject("MenuItem7.Visible"), Boolean)
        '
        'mnuPref
        '
        Me.mnuPref.Enabled = CType(resources.GetObject("mnuPref.Enabled"), Boolean)
        Me.mnuPref.Index = 5
        Me.mnuPref.Shortcut = CType(resources.GetObject("mnuPref.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuPref.ShowShortcut = CType(resources.GetObject("mnuPref.ShowShortcut"), Boolean)
        Me.mnuPref.Text = resources.GetString("mnuPref.Text")
        Me.mnuPref.Visible = CType(resources.GetObject("mnuPref.Visible"), Boolean)
        '
        'MenuItem5
        '
        Me.MenuItem5.Enabled = CType(resources.GetObject("MenuItem5.Enabled"), Boolean)
        Me.MenuItem5.Index = 6
        Me.MenuItem5.Shortcut = CType(resources.GetObject("MenuItem5.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem5.ShowShortcut = CType(resources.GetObject("MenuItem5.ShowShortcut"), Boolean)
        Me.MenuItem5.Text = resources.GetString("MenuItem5.Text")
        Me.MenuItem5.Visible = CType(resources.GetObject("MenuItem5.Visible"), Boolean)
        '
        'mnuQuit
        '
        Me.mnuQuit.Enabled = CType(resources.GetObject("mnuQuit.Enabled"), Boolean)
        Me.mnuQuit.Index = 8
        Me.mnuQuit.Shortcut = CType(resources.GetObject("mnuQuit.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuQuit.ShowShortcut = CType(resources.GetObject("mnuQuit.ShowShortcut"), Boolean)
        Me.mnuQuit.Text = resources.GetString("mnuQuit.Text")
        Me.mnuQuit.Visible = CType(resources.GetObject("mnuQuit.Visible"), Boolean)
        '
        'mnuHGenerer
        '
        Me.mnuHGenerer.Enabled = CType(resources.GetObject("mnuHGenerer.Enabled"), Boolean)
        Me.mnuHGenerer.Index = 1
        Me.mnuHGenerer.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuGenererMaintenant, Me.MenuItem4, Me.mnuGenererDansSubs, Me.mnuGenererClearBefore, Me.MenuItem26, Me.mnuClear, Me.MenuItem8, Me.mnuResult})
        Me.mnuHGenerer.Shortcut = CType(resources.GetObject("mnuHGenerer.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuHGenerer.ShowShortcut = CType(resources.GetObject("mnuHGenerer.ShowShortcut"), Boolean)
        Me.mnuHGenerer.Text = resources.GetString("mnuHGenerer.Text")
        Me.mnuHGenerer.Visible = CType(resources.GetObject("mnuHGenerer.Visible"), Boolean)
        '
        'mnuGenererMaintenant
        '
        Me.mnuGenererMaintenant.Enabled = CType(resources.GetObject("mnuGenererMaintenant.Enabled"), Boolean)
        Me.mnuGenererMaintenant.Index = 0
        Me.mnuGenererMaintenant.Shortcut = CType(resources.GetObject("mnuGenererMaintenant.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuGenererMaintenant.ShowShortcut = CType(resources.GetObject("mnuGenererMaintenant.ShowShortcut"), Boolean)
        Me.mnuGenererMaintenant.Text = resources.GetString("mnuGenererMaintenant.Text")
        Me.mnuGenererMaintenant.Visible = CType(resources.GetObject("mnuGenererMaintenant.Visible"), Boolean)
        '
        'MenuItem4
        '
        Me.MenuItem4.Enabled = CType(resources.GetObject("MenuItem4.Enabled"), Boolean)
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Shortcut = CType(resources.GetObject("MenuItem4.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem4.ShowShortcut = CType(resources.GetObject("MenuItem4.ShowShortcut"), Boolean)
        Me.MenuItem4.Text = resources.GetString("MenuItem4.Text")
        Me.MenuItem4.Visible = CType(resources.GetObject("MenuItem4.Visible"), Boolean)
        '
        'mnuGenererDansSubs
        '
        Me.mnuGenererDansSubs.Enabled = CType(resources.GetObject("mnuGenererDansSubs.Enabled"), Boolean)
        Me.mnuGenererDansSubs.Index = 2
        Me.mnuGenererDansSubs.Shortcut = CType(resources.GetObject("mnuGenererDansSubs.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuGenererDansSubs.ShowShortcut = CType(resources.GetObject("mnuGenererDansSubs.ShowShortcut"), Boolean)
        Me.mnuGenererDansSubs.Text = resources.GetString("mnuGenererDansSubs.Text")
        Me.mnuGenererDansSubs.Visible = CType(resources.GetObject("mnuGenererDansSubs.Visible"), Boolean)
        '
        'mnuGenererClearBefore
        '
        Me.mnuGenererClearBefore.Enabled = CType(resources.GetObject("mnuGenererClearBefore.Enabled"), Boolean)
        Me.mnuGenererClearBefore.Index = 3
        Me.mnuGenererClearBefore.Shortcut = CType(resources.GetObject("mnuGenererClearBefore.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuGenererClearBefore.ShowShortcut = CType(resources.GetObject("mnuGenererClearBefore.ShowShortcut"), Boolean)
        Me.mnuGenererClearBefore.Text = resources.GetString("mnuGenererClearBefore.Text")
        Me.mnuGenererClearBefore.Visible = CType(resources.GetObject("mnuGenererClearBefore.Visible"), Boolean)
        '
        'MenuItem26
        '
        Me.MenuItem26.Enabled = CType(resources.GetObject("MenuItem26.Enabled"), Boolean)
        Me.MenuItem26.Index = 4
        Me.MenuItem26.Shortcut = CType(resources.GetObject("MenuItem26.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem26.ShowShortcut = CType(resources.GetObject("MenuItem26.ShowShortcut"), Boolean)
        Me.MenuItem26.Text = resources.GetString("MenuItem26.Text")
        Me.MenuItem26.Visible = CType(resources.GetObject("MenuItem26.Visible"), Boolean)
        '
        'MenuItem8
        '
        Me.MenuItem8.Enabled = CType(resources.GetObject("MenuItem8.Enabled"), Boolean)
        Me.MenuItem8.Index = 6
        Me.MenuItem8.Shortcut = CType(resources.GetObject("MenuItem8.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem8.ShowShortcut = CType(resources.GetObject("MenuItem8.ShowShortcut"), Boolean)
        Me.MenuItem8.Text = resources.GetString("MenuItem8.Text")
        Me.MenuItem8.Visible = CType(resources.GetObject("MenuItem8.Visible"), Boolean)
        '
        'mnuResult
        '
        Me.mnuResult.Enabled = CType(resources.GetObject("mnuResult.Enabled"), Boolean)
        Me.mnuResult.Index = 7
        Me.mnuResult.Shortcut = CType(resources.GetObject("mnuResult.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuResult.ShowShortcut = CType(resources.GetObject("mnuResult.ShowShortcut"), Boolean)
        Me.mnuResult.Text = resources.GetString("mnuResult.Text")
        Me.mnuResult.Visible = CType(resources.GetObject("mnuResult.Visible"), Boolean)
        '
        'mnuHFenetres
        '
        Me.mnuHFenetres.Enabled = CType(resources.GetObject("mnuHFenetres.Enabled"), Boolean)
        Me.mnuHFenetres.Index = 2
        Me.mnuHFenetres.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFenResult, Me.mnuFenProp, Me.MenuItem3, Me.mnuFenSkyTreeViewUI, Me.mnuFenSkyTreeViewUI2, Me.MenuItem10, Me.mnuFenViewerText})
        Me.mnuHFenetres.Shortcut = CType(resources.GetObject("mnuHFenetres.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuHFenetres.ShowShortcut = CType(resources.GetObject("mnuHFenetres.ShowShortcut"), Boolean)
        Me.mnuHFenetres.Text = resources.GetString("mnuHFenetres.Text")
        Me.mnuHFenetres.Visible = CType(resources.GetObject("mnuHFenetres.Visible"), Boolean)
        '
        'MenuItem3
        '
        Me.MenuItem3.Enabled = CType(resources.GetObject("MenuItem3.Enabled"), Boolean)
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Shortcut = CType(resources.GetObject("MenuItem3.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem3.ShowShortcut = CType(resources.GetObject("MenuItem3.ShowShortcut"), Boolean)
        Me.MenuItem3.Text = resources.GetString("MenuItem3.Text")
        Me.MenuItem3.Visible = CType(resources.GetObject("MenuItem3.Visible"), Boolean)
        '
        'mnuFenSkyTreeViewUI
        '
        Me.mnuFenSkyTreeViewUI.Enabled = CType(resources.GetObject("mnuFenSkyTreeViewUI.Enabled"), Boolean)
        Me.mnuFenSkyTreeViewUI.Index = 3
        Me.mnuFenSkyTreeViewUI.Shortcut = CType(resources.GetObject("mnuFenSkyTreeViewUI.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuFenSkyTreeViewUI.ShowShortcut = CType(resources.GetObject("mnuFenSkyTreeViewUI.ShowShortcut"), Boolean)
        Me.mnuFenSkyTreeViewUI.Text = resources.GetString("mnuFenSkyTreeViewUI.Text")
        Me.mnuFenSkyTreeViewUI.Visible = CType(resources.GetObject("mnuFenSkyTreeViewUI.Visible"), Boolean)
        '
        'mnuFenSkyTreeViewUI2
        '
        Me.mnuFenSkyTreeViewUI2.Enabled = CType(resources.GetObject("mnuFenSkyTreeViewUI2.Enabled"), Boolean)
        Me.mnuFenSkyTreeViewUI2.Index = 4
        Me.mnuFenSkyTreeViewUI2.Shortcut = CType(resources.GetObject("mnuFenSkyTreeViewUI2.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuFenSkyTreeViewUI2.ShowShortcut = CType(resources.GetObject("mnuFenSkyTreeViewUI2.ShowShortcut"), Boolean)
        Me.mnuFenSkyTreeViewUI2.Text = resources.GetString("mnuFenSkyTreeViewUI2.Text")
        Me.mnuFenSkyTreeViewUI2.Visible = CType(resources.GetObject("mnuFenSkyTreeViewUI2.Visible"), Boolean)
        '
        'MenuItem10
        '
        Me.MenuItem10.Enabled = CType(resources.GetObject("MenuItem10.Enabled"), Boolean)
        Me.MenuItem10.Index = 5
        Me.MenuItem10.Shortcut = CType(resources.GetObject("MenuItem10.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem10.ShowShortcut = CType(resources.GetObject("MenuItem10.ShowShortcut"), Boolean)
        Me.MenuItem10.Text = resources.GetString("MenuItem10.Text")
        Me.MenuItem10.Visible = CType(resources.GetObject("MenuItem10.Visible"), Boolean)
        '
        'mnuFenViewerText
        '
        Me.mnuFenViewerText.Enabled = CType(resources.GetObject("mnuFenViewerText.Enabled"), Boolean)
        Me.mnuFenViewerText.Index = 6
        Me.mnuFenViewerText.Shortcut = CType(resources.GetObject("mnuFenViewerText.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuFenViewerText.ShowShortcut = CType(resources.GetObject("mnuFenViewerText.ShowShortcut"), Boolean)
        Me.mnuFenViewerText.Text = resources.GetString("mnuFenViewerText.Text")
        Me.mnuFenViewerText.Visible = CType(resources.GetObject("mnuFenViewerText.Visible"), Boolean)
        '
        'mnuHAbout
        '
        Me.mnuHAbout.Enabled = CType(resources.GetObject("mnuHAbout.Enabled"), Boolean)
        Me.mnuHAbout.Index = 3
        Me.mnuHAbout.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAide, Me.MenuItem9, Me.MenuItem1, Me.mnuAbout, Me.MenuItem6, Me.mnuRegLic})
        Me.mnuHAbout.Shortcut = CType(resources.GetObject("mnuHAbout.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuHAbout.ShowShortcut = CType(resources.GetObject("mnuHAbout.ShowShortcut"), Boolean)
        Me.mnuHAbout.Text = resources.GetString("mnuHAbout.Text")
        Me.mnuHAbout.Visible = CType(resources.GetObject("mnuHAbout.Visible"), Boolean)
        '
        'mnuAide
        '
        Me.mnuAide.Enabled = CType(resources.GetObject("mnuAide.Enabled"), Boolean)
        Me.mnuAide.Index = 0
        Me.mnuAide.Shortcut = CType(resources.GetObject("mnuAide.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuAide.ShowShortcut = CType(resources.GetObject("mnuAide.ShowShortcut"), Boolean)
        Me.mnuAide.Text = resources.GetString("mnuAide.Text")
        Me.mnuAide.Visible = CType(resources.GetObject("mnuAide.Visible"), Boolean)
        '
        'MenuItem9
        '
        Me.MenuItem9.Enabled = CType(resources.GetObject("MenuItem9.Enabled"), Boolean)
        Me.MenuItem9.Index = 1
        Me.MenuItem9.Shortcut = CType(resources.GetObject("MenuItem9.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem9.ShowShortcut = CType(resources.GetObject("MenuItem9.ShowShortcut"), Boolean)
        Me.MenuItem9.Text = resources.GetString("MenuItem9.Text")
        Me.MenuItem9.Visible = CType(resources.GetObject("MenuItem9.Visible"), Boolean)
        '
        'MenuItem1
        '
        Me.MenuItem1.Enabled = CType(resources.GetObject("MenuItem1.Enabled"), Boolean)
        Me.MenuItem1.Index = 2
        Me.MenuItem1.Shortcut = CType(resources.GetObject("MenuItem1.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem1.ShowShortcut = CType(resources.GetObject("MenuItem1.ShowShortcut"), Boolean)
        Me.MenuItem1.Text = resources.GetString("MenuItem1.Text")
        Me.MenuItem1.Visible = CType(resources.GetObject("MenuItem1.Visible"), Boolean)
        '
        'MenuItem6
        '
        Me.MenuItem6.Enabled = CType(resources.GetObject("MenuItem6.Enabled"), Boolean)
        Me.MenuItem6.Index = 4
        Me.MenuItem6.Shortcut = CType(resources.GetObject("MenuItem6.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem6.ShowShortcut = CType(resources.GetObject("MenuItem6.ShowShortcut"), Boolean)
        Me.MenuItem6.Text = resources.GetString("MenuItem6.Text")
        Me.MenuItem6.Visible = CType(resources.GetObject("MenuItem6.Visible"), Boolean)
        '
        'MenuItem17
        '
        Me.MenuItem17.Enabled = CType(resources.GetObject("MenuItem17.Enabled"), Boolean)
        Me.MenuItem17.Index = -1
        Me.MenuItem17.Shortcut = CType(resources.GetObject("MenuItem17.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem17.ShowShortcut = CType(resources.GetObject("MenuItem17.ShowShortcut"), Boolean)
        Me.MenuItem17.Text = resources.GetString("MenuItem17.Text")
        Me.MenuItem17.Visible = CType(resources.GetObject("MenuItem17.Visible"), Boolean)
        '
        'MenuItem18
        '
        Me.MenuItem18.Enabled = CType(resources.GetObject("MenuItem18.Enabled"), Boolean)
        Me.MenuItem18.Index = -1
        Me.MenuItem18.Shortcut = CType(resources.GetObject("MenuItem18.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem18.ShowShortcut = CType(resources.GetObject("MenuItem18.ShowShortcut"), Boolean)
        Me.MenuItem18.Text = resources.GetString("MenuItem18.Text")
        Me.MenuItem18.Visible = CType(resources.GetObject("MenuItem18.Visible"), Boolean)
        '
        'MenuItem21
        '
        Me.MenuItem21.Enabled = CType(resources.GetObject("MenuItem21.Enabled"), Boolean)
        Me.MenuItem21.Index = -1
        Me.MenuItem21.Shortcut = CType(resources.GetObject("MenuItem21.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem21.ShowShortcut = CType(resources.GetObject("MenuItem21.ShowShortcut"), Boolean)
        Me.MenuItem21.Text = resources.GetString("MenuItem21.Text")
        Me.MenuItem21.Visible = CType(resources.GetObject("MenuItem21.Visible"), Boolean)
        '
        'MenuItem23
        '
        Me.MenuItem23.Enabled = CType(resources.GetObject("MenuItem23.Enabled"), Boolean)
        Me.MenuItem23.Index = -1
        Me.MenuItem23.Shortcut = CType(resources.GetObject("MenuItem23.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem23.ShowShortcut = CType(resources.GetObject("MenuItem23.ShowShortcut"), Boolean)
        Me.MenuItem23.Text = resources.GetString("MenuItem23.Text")
        Me.MenuItem23.Visible = CType(resources.GetObject("MenuItem23.Visible"), Boolean)
        '
        'tbbPropertiesByFolders
        '
        Me.tbbPropertiesByFolders.Enabled = CType(resources.GetObject("tbbPropertiesByFolders.Enabled"), Boolean)
        Me.tbbPropertiesByFolders.ImageIndex = CType(resources.GetObject("tbbPropertiesByFolders.ImageIndex"), Integer)
        Me.tbbPropertiesByFolders.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbbPropertiesByFolders.Tag = "tbbPropertiesByFolders"
        Me.tbbPropertiesByFolders.Text = resources.GetString("tbbPropertiesByFolders.Text")
        Me.tbbPropertiesByFolders.ToolTipText = resources.GetString("tbbPropertiesByFolders.ToolTipText")
        Me.tbbPropertiesByFolders.Visible = CType(resources.GetObject("tbbPropertiesByFolders.Visible"), Boolean)
        '
        'tbbViewerUI
        '
        Me.tbbViewerUI.Enabled = CType(resources.GetObject("tbbViewerUI.Enabled"), Boolean)
        Me.tbbViewerUI.ImageIndex = CType(resources.GetObject("tbbViewerUI.ImageIndex"), Integer)
        Me.tbbViewerUI.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbbViewerUI.Tag = "tbbViewerUI"
        Me.tbbViewerUI.Text = resources.GetString("tbbViewerUI.Text")
        Me.tbbViewerUI.ToolTipText = resources.GetString("tbbViewerUI.ToolTipText")
        Me.tbbViewerUI.Visible = CType(resources.GetObject("tbbViewerUI.Visible"), Boolean)
        '
        'ToolBar1
        '
        Me.ToolBar1.AccessibleDescription = resources.GetString("ToolBar1.AccessibleDescription")
        Me.ToolBar1.AccessibleName = resources.GetString("ToolBar1.AccessibleName")
        Me.ToolBar1.Anchor = CType(resources.GetObject("ToolBar1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ToolBar1.Appearance = CType(resources.GetObject("ToolBar1.Appearance"), System.Windows.Forms.ToolBarAppearance)
        Me.ToolBar1.AutoSize = CType(resources.GetObject("ToolBar1.AutoSize"), Boolean)
        Me.ToolBar1.BackgroundImage = CType(resources.GetObject("ToolBar1.BackgroundImage"), System.Drawing.Image)
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbWithDirs, Me.tbbCleanBefore, Me.tbbSep1, Me.tbbViewerUI, Me.tbbPropertiesByFolders, Me.tbbSep2, Me.tbbSkyTreeViewUI, Me.tbbSkyTreeViewUI2, Me.tbbSep3, Me.tbbResult})
        Me.ToolBar1.ButtonSize = CType(resources.GetObject("ToolBar1.ButtonSize"), System.Drawing.Size)
        Me.ToolBar1.Dock = CType(resources.GetObject("ToolBar1.Dock"), System.Windows.Forms.DockStyle)
        Me.ToolBar1.DropDownArrows = CType(resources.GetObject("ToolBar1.DropDownArrows"), Boolean)
        Me.ToolBar1.Enabled = CType(resources.GetObject("ToolBar1.Enabled"), Boolean)
        Me.ToolBar1.Font = CType(resources.GetObject("ToolBar1.Font"), System.Drawing.Font)
        Me.ToolBar1.ImageList = Me.ImageList2
        Me.ToolBar1.ImeMode = CType(resources.GetObject("ToolBar1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ToolBar1.Location = CType(resources.GetObject("ToolBar1.Location"), System.Drawing.Point)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.RightToLeft = CType(resources.GetObject("ToolBar1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ToolBar1.ShowToolTips = CType(resources.GetObject("ToolBar1.ShowToolTips"), Boolean)
        Me.ToolBar1.Size = CType(resources.GetObject("ToolBar1.Size"), System.Drawing.Size)
        Me.ToolBar1.TabIndex = CType(resources.GetObject("ToolBar1.TabIndex"), Integer)
        Me.ToolBar1.TextAlign = CType(resources.GetObject("ToolBar1.TextAlign"), System.Windows.Forms.ToolBarTextAlign)
        Me.ToolBar1.Visible = CType(resources.GetObject("ToolBar1.Visible"), Boolean)
        Me.ToolBar1.Wrappable = CType(resources.GetObject("ToolBar1.Wrappable"), Boolean)
        '
        'tbbWithDirs
        '
        Me.tbbWithDirs.Enabled = CType(resources.GetObject("tbbWithDirs.Enabled"), Boolean)
        Me.tbbWithDirs.ImageIndex = CType(resources.GetObject("tbbWithDirs.ImageIndex"), Integer)
        Me.tbbWithDirs.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbbWithDirs.Tag = "tbbWithDirs"
        Me.tbbWithDirs.Text = resources.GetString("tbbWithDirs.Text")
        Me.tbbWithDirs.ToolTipText = resources.GetString("tbbWithDirs.ToolTipText")
        Me.tbbWithDirs.Visible = CType(resources.GetObject("tbbWithDirs.Visible"), Boolean)
        '
        'tbbCleanBefore
        '
        Me.tbbCleanBefore.Enabled = CType(resources.GetObject("tbbCleanBefore.Enabled"), Boolean)
        Me.tbbCleanBefore.ImageIndex = CType(resources.GetObject("tbbCleanBefore.ImageIndex"), Integer)
        Me.tbbCleanBefore.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbbCleanBefore.Tag = "tbbCleanBefore"
        Me.tbbCleanBefore.Text = resources.GetString("tbbCleanBefore.Text")
        Me.tbbCleanBefore.ToolTipText = resources.GetString("tbbCleanBefore.ToolTipText")
        Me.tbbCleanBefore.Visible = CType(resources.GetObject("tbbCleanBefore.Visible"), Boolean)
        '
        'tbbSep1
        '
        Me.tbbSep1.Enabled = CType(resources.GetObject("tbbSep1.Enabled"), Boolean)
        Me.tbbSep1.ImageIndex = CType(resources.GetObject("tbbSep1.ImageIndex"), Integer)
        Me.tbbSep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.tbbSep1.Text = resources.GetString("tbbSep1.Text")
        Me.tbbSep1.ToolTipText = resources.GetString("tbbSep1.ToolTipText")
        Me.tbbSep1.Visible = CType(resources.GetObject("tbbSep1.Visible"), Boolean)
        '
        'tbbSep2
        '
        Me.tbbSep2.Enabled = CType(resources.GetObject("tbbSep2.Enabled"), Boolean)
        Me.tbbSep2.ImageIndex = CType(resources.GetObject("tbbSep2.ImageIndex"), Integer)
        Me.tbbSep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.tbbSep2.Text = resources.GetString("tbbSep2.Text")
        Me.tbbSep2.ToolTipText = resources.GetString("tbbSep2.ToolTipText")
        Me.tbbSep2.Visible = CType(resources.GetObject("tbbSep2.Visible"), Boolean)
        '
        'tbbSkyTreeViewUI
        '
        Me.tbbSkyTreeViewUI.Enabled = CType(resources.GetObject("tbbSkyTreeViewUI.Enabled"), Boolean)
        Me.tbbSkyTreeViewUI.ImageIndex = CType(resources.GetObject("tbbSkyTreeViewUI.ImageIndex"), Integer)
        Me.tbbSkyTreeViewUI.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbbSkyTreeViewUI.Tag = "tbbSkyTreeViewUI"
        Me.tbbSkyTreeViewUI.Text = resources.GetString("tbbSkyTreeViewUI.Text")
        Me.tbbSkyTreeViewUI.ToolTipText = resources.GetString("tbbSkyTreeViewUI.ToolTipText")
        Me.tbbSkyTreeViewUI.Visible = CType(resources.GetObject("tbbSkyTreeViewUI.Visible"), Boolean)
        '
        'tbbSkyTreeViewUI2
        '
        Me.tbbSkyTreeViewUI2.Enabled = CType(resources.GetObject("tbbSkyTreeViewUI2.Enabled"), Boolean)
        Me.tbbSkyTreeViewUI2.ImageIndex = CType(resources.GetObject("tbbSkyTreeViewUI2.ImageIndex"), Integer)
        Me.tbbSkyTreeViewUI2.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbbSkyTreeViewUI2.Tag = "tbbSkyTreeViewUI2"
        Me.tbbSkyTreeViewUI2.Text = resources.GetString("tbbSkyTreeViewUI2.Text")
        Me.tbbSkyTreeViewUI2.ToolTipText = resources.GetString("tbbSkyTreeViewUI2.ToolTipText")
        Me.tbbSkyTreeViewUI2.Visible = CType(resources.GetObject("tbbSkyTreeViewUI2.Visible"), Boolean)
        '
        'tbbSep3
        '
        Me.tbbSep3.Enabled = CType(resources.GetObject("tbbSep3.Enabled"), Boolean)
        Me.tbbSep3.ImageIndex = CType(resources.GetObject("tbbSep3.ImageIndex"), Integer)
        Me.tbbSep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.tbbSep3.Text = resources.GetString("tbbSep3.Text")
        Me.tbbSep3.ToolTipText = resources.GetString("tbbSep3.ToolTipText")
        Me.tbbSep3.Visible = CType(resources.GetObject("tbbSep3.Visible"), Boolean)
        '
        'tbbResult
        '
        Me.tbbResult.Enabled = CType(resources.GetObject("tbbResult.Enabled"), Boolean)
        Me.tbbResult.ImageIndex = CType(resources.GetObject("tbbResult.ImageIndex"), Integer)
        Me.tbbResult.Tag = "tbbResult"
        Me.tbbResult.Text = resources.GetString("tbbResult.Text")
        Me.tbbResult.ToolTipText = resources.GetString("tbbResult.ToolTipText")
        Me.tbbResult.Visible = CType(resources.GetObject("tbbResult.Visible"), Boolean)
        '
        'ImageList2
        '
        Me.ImageList2.ImageSize = CType(resources.GetObject("ImageList2.ImageSize"), System.Drawing.Size)
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'tmInhibEven_txtSrc_TextChanged
        '
        Me.tmInhibEven_txtSrc_TextChanged.Interval = 600
        '
        'ComboBox1
        '
        Me.ComboBox1.AccessibleDescription = resources.GetString("ComboBox1.AccessibleDescription")
        Me.ComboBox1.AccessibleName = resources.GetString("ComboBox1.AccessibleName")
        Me.ComboBox1.Anchor = CType(resources.GetObject("ComboBox1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ComboBox1.BackgroundImage = CType(resources.GetObject("ComboBox1.BackgroundImage"), System.Drawing.Image)
        Me.ComboBox1.Dock = CType(resources.GetObject("ComboBox1.Dock"), System.Windows.Forms.DockStyle)
        Me.ComboBox1.Enabled = CType(resources.GetObject("ComboBox1.Enabled"), Boolean)
        Me.ComboBox1.Font = CType(resources.GetObject("ComboBox1.Font"), System.Drawing.Font)
        Me.ComboBox1.ImeMode = CType(resources.GetObject("ComboBox1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ComboBox1.IntegralHeight = CType(resources.GetObject("ComboBox1.IntegralHeight"), Boolean)
        Me.ComboBox1.ItemHeight = CType(resources.GetObject("ComboBox1.ItemHeight"), Integer)
        Me.ComboBox1.Location = CType(resources.GetObject("ComboBox1.Location"), System.Drawing.Point)
        Me.ComboBox1.MaxDropDownItems = CType(resources.GetObject("ComboBox1.MaxDropDownItems"), Integer)
        Me.ComboBox1.MaxLength = CType(resources.GetObject("ComboBox1.MaxLength"), Integer)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.RightToLeft = CType(resources.GetObject("ComboBox1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ComboBox1.Size = CType(resources.GetObject("ComboBox1.Size"), System.Drawing.Size)
        Me.ComboBox1.TabIndex = CType(resources.GetObject("ComboBox1.TabIndex"), Integer)
        Me.ComboBox1.Text = resources.GetString("ComboBox1.Text")
        Me.ComboBox1.Visible = CType(resources.GetObject("ComboBox1.Visible"), Boolean)
        '
        'cmdBuild
        '
        Me.cmdBuild.AccessibleDescription = resources.GetString("cmdBuild.AccessibleDescription")
        Me.cmdBuild.AccessibleName = resources.GetString("cmdBuild.AccessibleName")
        Me.cmdBuild.Anchor = CType(resources.GetObject("cmdBuild.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.cmdBuild.BackgroundImage = CType(resources.GetObject("cmdBuild.BackgroundImage"), System.Drawing.Image)
        Me.cmdBuild.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdBuild.Dock = CType(resources.GetObject("cmdBuild.Dock"), System.Windows.Forms.DockStyle)
        Me.cmdBuild.Enabled = CType(resources.GetObject("cmdBuild.Enabled"), Boolean)
        Me.cmdBuild.FlatStyle = CType(resources.GetObject("cmdBuild.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.cmdBuild.Font = CType(resources.GetObject("cmdBuild.Font"), System.Drawing.Font)
        Me.cmdBuild.Image = CType(resources.GetObject("cmdBuild.Image"), System.Drawing.Image)
        Me.cmdBuild.ImageAlign = CType(resources.GetObject("cmdBuild.ImageAlign"), System.Drawing.ContentAlignment)
        Me.cmdBuild.ImageIndex = CType(resources.GetObject("cmdBuild.ImageIndex"), Integer)
        Me.cmdBuild.ImeMode = CType(resources.GetObject("cmdBuild.ImeMode"), System.Windows.Forms.ImeMode)
        Me.cmdBuild.Location = CType(resources.GetObject("cmdBuild.Location"), System.Drawing.Point)
        Me.cmdBuild.Name = "cmdBuild"
        Me.cmdBuild.RightToLeft = CType(resources.GetObject("cmdBuild.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.cmdBuild.Size = CType(resources.GetObject("cmdBuild.Size"), System.Drawing.Size)
        Me.cmdBuild.TabIndex = CType(resources.GetObject("cmdBuild.TabIndex"), Integer)
        Me.cmdBuild.Text = resources.GetString("cmdBuild.Text")
        Me.cmdBuild.TextAlign = CType(resources.GetObject("cmdBuild.TextAlign"), System.Drawing.ContentAlignment)
        Me.cmdBuild.Visible = CType(resources.GetObject("cmdBuild.Visible"), Boolean)
        '
        'MainUI
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.cmdBuild)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.btnParcourir)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.ToolBar1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "MainUI"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ResumeLayout(False)

    End Sub

End Class
