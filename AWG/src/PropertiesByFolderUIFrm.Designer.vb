Partial Class PropertiesByFolderUIFrm
    Inherits AWG.ToolsBoxTemplateUI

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

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    Friend WithEvents PropertyGrid1 As System.Windows.Forms.PropertyGrid
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents tbbPos As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSep As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbAddXml As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbDelXml As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbInitXml As System.Windows.Forms.ToolBarButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PropertiesByFolderUIFrm))
        Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.tbbPos = New System.Windows.Forms.ToolBarButton
        Me.tbbSep = New System.Windows.Forms.ToolBarButton
        Me.tbbAddXml = New System.Windows.Forms.ToolBarButton
        Me.tbbDelXml = New System.Windows.Forms.ToolBarButton
        Me.tbbInitXml = New System.Windows.Forms.ToolBarButton
        Me.SuspendLayout()
        '
        'PropertyGrid1
        '
        Me.PropertyGrid1.AccessibleDescription = resources.GetString("PropertyGrid1.AccessibleDescription")
        Me.PropertyGrid1.AccessibleName = resources.GetString("PropertyGrid1.AccessibleName")
        Me.PropertyGrid1.Anchor = CType(resources.GetObject("PropertyGrid1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PropertyGrid1.BackgroundImage = CType(resources.GetObject("PropertyGrid1.BackgroundImage"), System.Drawing.Image)
        Me.PropertyGrid1.CommandsVisibleIfAvailable = True
        Me.PropertyGrid1.Dock = CType(resources.GetObject("PropertyGrid1.Dock"), System.Windows.Forms.DockStyle)
        Me.PropertyGrid1.Enabled = CType(resources.GetObject("PropertyGrid1.Enabled"), Boolean)
        Me.PropertyGrid1.Font = CType(resources.GetObject("PropertyGrid1.Font"), System.Drawing.Font)
        Me.PropertyGrid1.HelpVisible = CType(resources.GetObject("PropertyGrid1.HelpVisible"), Boolean)
        Me.PropertyGrid1.ImeMode = CType(resources.GetObject("PropertyGrid1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PropertyGrid1.LargeButtons = False
        Me.PropertyGrid1.LineColor = System.Drawing.SystemColors.ScrollBar
        Me.PropertyGrid1.Location = CType(resources.GetObject("PropertyGrid1.Location"), System.Drawing.Point)
        Me.PropertyGrid1.Name = "PropertyGrid1"
        Me.PropertyGrid1.RightToLeft = CType(resources.GetObject("PropertyGrid1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PropertyGrid1.Size = CType(resources.GetObject("PropertyGrid1.Size"), System.Drawing.Size)
        Me.PropertyGrid1.TabIndex = CType(resources.GetObject("PropertyGrid1.TabIndex"), Integer)
        Me.PropertyGrid1.Text = resources.GetString("PropertyGrid1.Text")
        Me.PropertyGrid1.ToolbarVisible = False
        Me.PropertyGrid1.ViewBackColor = System.Drawing.SystemColors.Window
        Me.PropertyGrid1.ViewForeColor = System.Drawing.SystemColors.WindowText
        Me.PropertyGrid1.Visible = CType(resources.GetObject("PropertyGrid1.Visible"), Boolean)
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
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbPos, Me.tbbSep, Me.tbbAddXml, Me.tbbDelXml, Me.tbbInitXml})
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
        'tbbSep
        '
        Me.tbbSep.Enabled = CType(resources.GetObject("tbbSep.Enabled"), Boolean)
        Me.tbbSep.ImageIndex = CType(resources.GetObject("tbbSep.ImageIndex"), Integer)
        Me.tbbSep.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.tbbSep.Text = resources.GetString("tbbSep.Text")
        Me.tbbSep.ToolTipText = resources.GetString("tbbSep.ToolTipText")
        Me.tbbSep.Visible = CType(resources.GetObject("tbbSep.Visible"), Boolean)
        '
        'tbbAddXml
        '
        Me.tbbAddXml.Enabled = CType(resources.GetObject("tbbAddXml.Enabled"), Boolean)
        Me.tbbAddXml.ImageIndex = CType(resources.GetObject("tbbAddXml.ImageIndex"), Integer)
        Me.tbbAddXml.Tag = "tbbAddXml"
        Me.tbbAddXml.Text = resources.GetString("tbbAddXml.Text")
        Me.tbbAddXml.ToolTipText = resources.GetString("tbbAddXml.ToolTipText")
        Me.tbbAddXml.Visible = CType(resources.GetObject("tbbAddXml.Visible"), Boolean)
        '
        'tbbDelXml
        '
        Me.tbbDelXml.Enabled = CType(resources.GetObject("tbbDelXml.Enabled"), Boolean)
        Me.tbbDelXml.ImageIndex = CType(resources.GetObject("tbbDelXml.ImageIndex"), Integer)
        Me.tbbDelXml.Tag = "tbbDelXml"
        Me.tbbDelXml.Text = resources.GetString("tbbDelXml.Text")
        Me.tbbDelXml.ToolTipText = resources.GetString("tbbDelXml.ToolTipText")
        Me.tbbDelXml.Visible = CType(resources.GetObject("tbbDelXml.Visible"), Boolean)
        '
        'tbbInitXml
        '
        Me.tbbInitXml.Enabled = CType(resources.GetObject("tbbInitXml.Enabled"), Boolean)
        Me.tbbInitXml.ImageIndex = CType(resources.GetObject("tbbInitXml.ImageIndex"), Integer)
        Me.tbbInitXml.Tag = "tbbInitXml"
        Me.tbbInitXml.Text = resources.GetString("tbbInitXml.Text")
        Me.tbbInitXml.ToolTipText = resources.GetString("tbbInitXml.ToolTipText")
        Me.tbbInitXml.Visible = CType(resources.GetObject("tbbInitXml.Visible"), Boolean)
        '
        'PropertiesByFolderUIFrm
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.ToolBar1)
        Me.Controls.Add(Me.PropertyGrid1)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "PropertiesByFolderUIFrm"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ResumeLayout(False)

    End Sub

End Class
