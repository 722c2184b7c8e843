Partial Class SkyTreeViewUI
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requis par le Concepteur de formulaires Windows
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur de formulaires Windows
    'Elle peut être modifiée à l'aide du Concepteur de formulaires Windows.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarSep As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbPos As System.Windows.Forms.ToolBarButton
    Friend WithEvents pnlFd As System.Windows.Forms.Panel
    Friend WithEvents tbbRefresh As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbb_ShowHorizontal As System.Windows.Forms.ToolBarButton
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents FolderView1 As SkySoftware.FolderViewControl.FolderView
    Friend WithEvents FileView1 As SkySoftware.FileViewControl.FileView
    Friend WithEvents SplitterV As System.Windows.Forms.Splitter
    Friend WithEvents SplitterH As System.Windows.Forms.Splitter
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SkyTreeViewUI))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.tbbPos = New System.Windows.Forms.ToolBarButton
        Me.ToolBarSep = New System.Windows.Forms.ToolBarButton
        Me.tbbRefresh = New System.Windows.Forms.ToolBarButton
        Me.tbb_ShowHorizontal = New System.Windows.Forms.ToolBarButton
        Me.pnlFd = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SplitterH = New System.Windows.Forms.Splitter
        Me.SplitterV = New System.Windows.Forms.Splitter
        Me.FileView1 = New SkySoftware.FileViewControl.FileView
        Me.FolderView1 = New SkySoftware.FolderViewControl.FolderView
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.pnlFd.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = CType(resources.GetObject("ImageList1.ImageSize"), System.Drawing.Size)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolBar1
        '
        Me.ToolBar1.AccessibleDescription = resources.GetString("ToolBar1.AccessibleDescription")
        Me.ToolBar1.AccessibleName = resources.GetString("ToolBar1.AccessibleName")
        Me.ToolBar1.Anchor = CType(resources.GetObject("ToolBar1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ToolBar1.Appearance = CType(resources.GetObject("ToolBar1.Appearance"), System.Windows.Forms.ToolBarAppearance)
        Me.ToolBar1.AutoSize = CType(resources.GetObject("ToolBar1.AutoSize"), Boolean)
        Me.ToolBar1.BackgroundImage = CType(resources.GetObject("ToolBar1.BackgroundImage"), System.Drawing.Image)
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbPos, Me.tbb_ShowHorizontal, Me.ToolBarSep, Me.tbbRefresh})
        Me.ToolBar1.ButtonSize = CType(resources.GetObject("ToolBar1.ButtonSize"), System.Drawing.Size)
        Me.ToolBar1.Divider = False
        Me.ToolBar1.Dock = CType(resources.GetObject("ToolBar1.Dock"), System.Windows.Forms.DockStyle)
        Me.ToolBar1.DropDownArrows = CType(resources.GetObject("ToolBar1.DropDownArrows"), Boolean)
        Me.ToolBar1.Enabled = CType(resources.GetObject("ToolBar1.Enabled"), Boolean)
        Me.ToolBar1.Font = CType(resources.GetObject("ToolBar1.Font"), System.Drawing.Font)
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.ImeMode = CType(resources.GetObject("ToolBar1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ToolBar1.Location = CType(resources.GetObject("ToolBar1.Location"), System.Drawing.Point)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.RightToLeft = CType(resources.GetObject("ToolBar1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ToolBar1.ShowToolTips = CType(resources.GetObject("ToolBar1.ShowToolTips"), Boolean)
        Me.ToolBar1.Size = CType(resources.GetObject("ToolBar1.Size"), System.Drawing.Size)
        Me.ToolBar1.TabIndex = CType(resources.GetObject("ToolBar1.TabIndex"), Integer)
        Me.ToolBar1.TabStop = True
        Me.ToolBar1.TextAlign = CType(resources.GetObject("ToolBar1.TextAlign"), System.Windows.Forms.ToolBarTextAlign)
        Me.ToolBar1.Visible = CType(resources.GetObject("ToolBar1.Visible"), Boolean)
        Me.ToolBar1.Wrappable = CType(resources.GetObject("ToolBar1.Wrappable"), Boolean)
        '
        'tbbPos
        '
        Me.tbbPos.Enabled = CType(resources.GetObject("tbbPos.Enabled"), Boolean)
        Me.tbbPos.ImageIndex = CType(resources.GetObject("tbbPos.ImageIndex"), Integer)
        Me.tbbPos.Tag = "tbbPos"
        Me.tbbPos.Text = resources.GetString("tbbPos.Text")
        Me.tbbPos.ToolTipText = resources.GetString("tbbPos.ToolTipText")
        Me.tbbPos.Visible = CType(resources.GetObject("tbbPos.Visible"), Boolean)
        '
        'ToolBarSep
        '
        Me.ToolBarSep.Enabled = CType(resources.GetObject("ToolBarSep.Enabled"), Boolean)
        Me.ToolBarSep.ImageIndex = CType(resources.GetObject("ToolBarSep.ImageIndex"), Integer)
        Me.ToolBarSep.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ToolBarSep.Text = resources.GetString("ToolBarSep.Text")
        Me.ToolBarSep.ToolTipText = resources.GetString("ToolBarSep.ToolTipText")
        Me.ToolBarSep.Visible = CType(resources.GetObject("ToolBarSep.Visible"), Boolean)
        '
        'tbbRefresh
        '
        Me.tbbRefresh.Enabled = CType(resources.GetObject("tbbRefresh.Enabled"), Boolean)
        Me.tbbRefresh.ImageIndex = CType(resources.GetObject("tbbRefresh.ImageIndex"), Integer)
        Me.tbbRefresh.Tag = "tbbRefresh"
        Me.tbbRefresh.Text = resources.GetString("tbbRefresh.Text")
        Me.tbbRefresh.ToolTipText = resources.GetString("tbbRefresh.ToolTipText")
        Me.tbbRefresh.Visible = CType(resources.GetObject("tbbRefresh.Visible"), Boolean)
        '
        'tbb_ShowHorizontal
        '
        Me.tbb_ShowHorizontal.Enabled = CType(resources.GetObject("tbb_ShowHorizontal.Enabled"), Boolean)
        Me.tbb_ShowHorizontal.ImageIndex = CType(resources.GetObject("tbb_ShowHorizontal.ImageIndex"), Integer)
        Me.tbb_ShowHorizontal.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbb_ShowHorizontal.Tag = "tbb_ShowHorizontal"
        Me.tbb_ShowHorizontal.Text = resources.GetString("tbb_ShowHorizontal.Text")
        Me.tbb_ShowHorizontal.ToolTipText = resources.GetString("tbb_ShowHorizontal.ToolTipText")
        Me.tbb_ShowHorizontal.Visible = CType(resources.GetObject("tbb_ShowHorizontal.Visible"), Boolean)
        '
        'pnlFd
        '
        Me.pnlFd.AccessibleDescription = resources.GetString("pnlFd.AccessibleDescription")
        Me.pnlFd.AccessibleName = resources.GetString("pnlFd.AccessibleName")
        Me.pnlFd.Anchor = CType(resources.GetObject("pnlFd.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.pnlFd.AutoScroll = CType(resources.GetObject("pnlFd.AutoScroll"), Boolean)
        Me.pnlFd.AutoScrollMargin = CType(resources.GetObject("pnlFd.AutoScrollMargin"), System.Drawing.Size)
        Me.pnlFd.AutoScrollMinSize = CType(resources.GetObject("pnlFd.AutoScrollMinSize"), System.Drawing.Size)
        Me.pnlFd.BackgroundImage = CType(resources.GetObject("pnlFd.BackgroundImage"), System.Drawing.Image)
        Me.pnlFd.Controls.Add(Me.Panel1)
        Me.pnlFd.Controls.Add(Me.StatusBar1)
        Me.pnlFd.Dock = CType(resources.GetObject("pnlFd.Dock"), System.Windows.Forms.DockStyle)
        Me.pnlFd.Enabled = CType(resources.GetObject("pnlFd.Enabled"), Boolean)
        Me.pnlFd.Font = CType(resources.GetObject("pnlFd.Font"), System.Drawing.Font)
        Me.pnlFd.ImeMode = CType(resources.GetObject("pnlFd.ImeMode"), System.Windows.Forms.ImeMode)
        Me.pnlFd.Location = CType(resources.GetObject("pnlFd.Location"), System.Drawing.Point)
        Me.pnlFd.Name = "pnlFd"
        Me.pnlFd.RightToLeft = CType(resources.GetObject("pnlFd.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.pnlFd.Size = CType(resources.GetObject("pnlFd.Size"), System.Drawing.Size)
        Me.pnlFd.TabIndex = CType(resources.GetObject("pnlFd.TabIndex"), Integer)
        Me.pnlFd.Text = resources.GetString("pnlFd.Text")
        Me.pnlFd.Visible = CType(resources.GetObject("pnlFd.Visible"), Boolean)
        '
        'Panel1
        '
        Me.Panel1.AccessibleDescription = resources.GetString("Panel1.AccessibleDescription")
        Me.Panel1.AccessibleName = resources.GetString("Panel1.AccessibleName")
        Me.Panel1.Anchor = CType(resources.GetObject("Panel1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = CType(resources.GetObject("Panel1.AutoScroll"), Boolean)
        Me.Panel1.AutoScrollMargin = CType(resources.GetObject("Panel1.AutoScrollMargin"), System.Drawing.Size)
        Me.Panel1.AutoScrollMinSize = CType(resources.GetObject("Panel1.AutoScrollMinSize"), System.Drawing.Size)
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.SplitterH)
        Me.Panel1.Controls.Add(Me.SplitterV)
        Me.Panel1.Controls.Add(Me.FileView1)
        Me.Panel1.Controls.Add(Me.FolderView1)
        Me.Panel1.Dock = CType(resources.GetObject("Panel1.Dock"), System.Windows.Forms.DockStyle)
        Me.Panel1.DockPadding.All = 3
        Me.Panel1.Enabled = CType(resources.GetObject("Panel1.Enabled"), Boolean)
        Me.Panel1.Font = CType(resources.GetObject("Panel1.Font"), System.Drawing.Font)
        Me.Panel1.ImeMode = CType(resources.GetObject("Panel1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Panel1.Location = CType(resources.GetObject("Panel1.Location"), System.Drawing.Point)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = CType(resources.GetObject("Panel1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Panel1.Size = CType(resources.GetObject("Panel1.Size"), System.Drawing.Size)
        Me.Panel1.TabIndex = CType(resources.GetObject("Panel1.TabIndex"), Integer)
        Me.Panel1.Text = resources.GetString("Panel1.Text")
        Me.Panel1.Visible = CType(resources.GetObject("Panel1.Visible"), Boolean)
        '
        'SplitterH
        '
        Me.SplitterH.AccessibleDescription = resources.GetString("SplitterH.AccessibleDescription")
        Me.SplitterH.AccessibleName = resources.GetString("SplitterH.AccessibleName")
        Me.SplitterH.Anchor = CType(resources.GetObject("SplitterH.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.SplitterH.BackgroundImage = CType(resources.GetObject("SplitterH.BackgroundImage"), System.Drawing.Image)
        Me.SplitterH.Dock = CType(resources.GetObject("SplitterH.Dock"), System.Windows.Forms.DockStyle)
        Me.SplitterH.Enabled = CType(resources.GetObject("SplitterH.Enabled"), Boolean)
        Me.SplitterH.Font = CType(resources.GetObject("SplitterH.Font"), System.Drawing.Font)
        Me.SplitterH.ImeMode = CType(resources.GetObject("SplitterH.ImeMode"), System.Windows.Forms.ImeMode)
        Me.SplitterH.Location = CType(resources.GetObject("SplitterH.Location"), System.Drawing.Point)
        Me.SplitterH.MinExtra = CType(resources.GetObject("SplitterH.MinExtra"), Integer)
        Me.SplitterH.MinSize = CType(resources.GetObject("SplitterH.MinSize"), Integer)
        Me.SplitterH.Name = "SplitterH"
        Me.SplitterH.RightToLeft = CType(resources.GetObject("SplitterH.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.SplitterH.Size = CType(resources.GetObject("SplitterH.Size"), System.Drawing.Size)
        Me.SplitterH.TabIndex = CType(resources.GetObject("SplitterH.TabIndex"), Integer)
        Me.SplitterH.TabStop = False
        Me.SplitterH.Visible = CType(resources.GetObject("SplitterH.Visible"), Boolean)
        '
        'SplitterV
        '
        Me.SplitterV.AccessibleDescription = resources.GetString("SplitterV.AccessibleDescription")
        Me.SplitterV.AccessibleName = resources.GetString("SplitterV.AccessibleName")
        Me.SplitterV.Anchor = CType(resources.GetObject("SplitterV.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.SplitterV.BackgroundImage = CType(resources.GetObject("SplitterV.BackgroundImage"), System.Drawing.Image)
        Me.SplitterV.Dock = CType(resources.GetObject("SplitterV.Dock"), System.Windows.Forms.DockStyle)
        Me.SplitterV.Enabled = CType(resources.GetObject("SplitterV.Enabled"), Boolean)
        Me.SplitterV.Font = CType(resources.GetObject("SplitterV.Font"), System.Drawing.Font)
        Me.SplitterV.ImeMode = CType(resources.GetObject("SplitterV.ImeMode"), System.Windows.Forms.ImeMode)
        Me.SplitterV.Location = CType(resources.GetObject("SplitterV.Location"), System.Drawing.Point)
        Me.SplitterV.MinExtra = CType(resources.GetObject("SplitterV.MinExtra"), Integer)
        Me.SplitterV.MinSize = CType(resources.GetObject("SplitterV.MinSize"), Integer)
        Me.SplitterV.Name = "SplitterV"
        Me.SplitterV.RightToLeft = CType(resources.GetObject("SplitterV.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.SplitterV.Size = CType(resources.GetObject("SplitterV.Size"), System.Drawing.Size)
        Me.SplitterV.TabIndex = CType(resources.GetObject("SplitterV.TabIndex"), Integer)
        Me.SplitterV.TabStop = False
        Me.SplitterV.Visible = CType(resources.GetObject("SplitterV.Visible"), Boolean)
        '
        'FileView1
        '
        Me.FileView1.AccessibleDescription = resources.GetString("FileView1.AccessibleDescription")
        Me.FileView1.AccessibleName = resources.GetString("FileView1.AccessibleName")
        Me.FileView1.Anchor = CType(resources.GetObject("FileView1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FileView1.BackgroundImage = CType(resources.GetObject("FileView1.BackgroundImage"), System.Drawing.Image)
        Me.FileView1.Dock = CType(resources.GetObject("FileView1.Dock"), System.Windows.Forms.DockStyle)
        Me.FileView1.Enabled = CType(resources.GetObject("FileView1.Enabled"), Boolean)
        Me.FileView1.Font = CType(resources.GetObject("FileView1.Font"), System.Drawing.Font)
        Me.FileView1.ImeMode = CType(resources.GetObject("FileView1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FileView1.Location = CType(resources.GetObject("FileView1.Location"), System.Drawing.Point)
        Me.FileView1.Name = "FileView1"
        Me.FileView1.RightToLeft = CType(resources.GetObject("FileView1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FileView1.Size = CType(resources.GetObject("FileView1.Size"), System.Drawing.Size)
        Me.FileView1.TabIndex = CType(resources.GetObject("FileView1.TabIndex"), Integer)
        Me.FileView1.Text = resources.GetString("FileView1.Text")
        Me.FileView1.Visible = CType(resources.GetObject("FileView1.Visible"), Boolean)
        '
        'FolderView1
        '
        Me.FolderView1.AccessibleDescription = resources.GetString("FolderView1.AccessibleDescription")
        Me.FolderView1.AccessibleName = resources.GetString("FolderView1.AccessibleName")
        Me.FolderView1.Anchor = CType(resources.GetObject("FolderView1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FolderView1.BackgroundImage = CType(resources.GetObject("FolderView1.BackgroundImage"), System.Drawing.Image)
        Me.FolderView1.Dock = CType(resources.GetObject("FolderView1.Dock"), System.Windows.Forms.DockStyle)
        Me.FolderView1.Enabled = CType(resources.GetObject("FolderView1.Enabled"), Boolean)
        Me.FolderView1.Font = CType(resources.GetObject("FolderView1.Font"), System.Drawing.Font)
        Me.FolderView1.ImeMode = CType(resources.GetObject("FolderView1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FolderView1.Location = CType(resources.GetObject("FolderView1.Location"), System.Drawing.Point)
        Me.FolderView1.Name = "FolderView1"
        Me.FolderView1.RightToLeft = CType(resources.GetObject("FolderView1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FolderView1.Size = CType(resources.GetObject("FolderView1.Size"), System.Drawing.Size)
        Me.FolderView1.TabIndex = CType(resources.GetObject("FolderView1.TabIndex"), Integer)
        Me.FolderView1.Text = resources.GetString("FolderView1.Text")
        Me.FolderView1.Visible = CType(resources.GetObject("FolderView1.Visible"), Boolean)
        '
        'StatusBar1
        '
        Me.StatusBar1.AccessibleDescription = resources.GetString("StatusBar1.AccessibleDescription")
        Me.StatusBar1.AccessibleName = resources.GetString("StatusBar1.AccessibleName")
        Me.StatusBar1.Anchor = CType(resources.GetObject("StatusBar1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.StatusBar1.BackgroundImage = CType(resources.GetObject("StatusBar1.BackgroundImage"), System.Drawing.Image)
        Me.StatusBar1.Dock = CType(resources.GetObject("StatusBar1.Dock"), System.Windows.Forms.DockStyle)
        Me.StatusBar1.Enabled = CType(resources.GetObject("StatusBar1.Enabled"), Boolean)
        Me.StatusBar1.Font = CType(resources.GetObject("StatusBar1.Font"), System.Drawing.Font)
        Me.StatusBar1.ImeMode = CType(resources.GetObject("StatusBar1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.StatusBar1.Location = CType(resources.GetObject("StatusBar1.Location"), System.Drawing.Point)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.RightToLeft = CType(resources.GetObject("StatusBar1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StatusBar1.Size = CType(resources.GetObject("StatusBar1.Size"), System.Drawing.Size)
        Me.StatusBar1.TabIndex = CType(resources.GetObject("StatusBar1.TabIndex"), Integer)
        Me.StatusBar1.Text = resources.GetString("StatusBar1.Text")
        Me.StatusBar1.Visible = CType(resources.GetObject("StatusBar1.Visible"), Boolean)
        '
        'SkyTreeViewUI
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.pnlFd)
        Me.Controls.Add(Me.ToolBar1)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.KeyPreview = True
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "SkyTreeViewUI"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.pnlFd.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
