Partial Class PropertiesByFolderUIDlg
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

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents PropertyGrid1 As System.Windows.Forms.PropertyGrid
    Friend WithEvents btnInitDefault As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PropertiesByFolderUIDlg))
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid
        Me.btnInitDefault = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleDescription = resources.GetString("btnCancel.AccessibleDescription")
        Me.btnCancel.AccessibleName = resources.GetString("btnCancel.AccessibleName")
        Me.btnCancel.Anchor = CType(resources.GetObject("btnCancel.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackgroundImage = CType(resources.GetObject("btnCancel.BackgroundImage"), System.Drawing.Image)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Dock = CType(resources.GetObject("btnCancel.Dock"), System.Windows.Forms.DockStyle)
        Me.btnCancel.Enabled = CType(resources.GetObject("btnCancel.Enabled"), Boolean)
        Me.btnCancel.FlatStyle = CType(resources.GetObject("btnCancel.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnCancel.Font = CType(resources.GetObject("btnCancel.Font"), System.Drawing.Font)
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = CType(resources.GetObject("btnCancel.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnCancel.ImageIndex = CType(resources.GetObject("btnCancel.ImageIndex"), Integer)
        Me.btnCancel.ImeMode = CType(resources.GetObject("btnCancel.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnCancel.Location = CType(resources.GetObject("btnCancel.Location"), System.Drawing.Point)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = CType(resources.GetObject("btnCancel.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnCancel.Size = CType(resources.GetObject("btnCancel.Size"), System.Drawing.Size)
        Me.btnCancel.TabIndex = CType(resources.GetObject("btnCancel.TabIndex"), Integer)
        Me.btnCancel.Text = resources.GetString("btnCancel.Text")
        Me.btnCancel.TextAlign = CType(resources.GetObject("btnCancel.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnCancel.Visible = CType(resources.GetObject("btnCancel.Visible"), Boolean)
        '
        'btnOk
        '
        Me.btnOk.AccessibleDescription = resources.GetString("btnOk.AccessibleDescription")
        Me.btnOk.AccessibleName = resources.GetString("btnOk.AccessibleName")
        Me.btnOk.Anchor = CType(resources.GetObject("btnOk.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnOk.BackgroundImage = CType(resources.GetObject("btnOk.BackgroundImage"), System.Drawing.Image)
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Dock = CType(resources.GetObject("btnOk.Dock"), System.Windows.Forms.DockStyle)
        Me.btnOk.Enabled = CType(resources.GetObject("btnOk.Enabled"), Boolean)
        Me.btnOk.FlatStyle = CType(resources.GetObject("btnOk.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnOk.Font = CType(resources.GetObject("btnOk.Font"), System.Drawing.Font)
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.ImageAlign = CType(resources.GetObject("btnOk.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnOk.ImageIndex = CType(resources.GetObject("btnOk.ImageIndex"), Integer)
        Me.btnOk.ImeMode = CType(resources.GetObject("btnOk.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnOk.Location = CType(resources.GetObject("btnOk.Location"), System.Drawing.Point)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.RightToLeft = CType(resources.GetObject("btnOk.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnOk.Size = CType(resources.GetObject("btnOk.Size"), System.Drawing.Size)
        Me.btnOk.TabIndex = CType(resources.GetObject("btnOk.TabIndex"), Integer)
        Me.btnOk.Text = resources.GetString("btnOk.Text")
        Me.btnOk.TextAlign = CType(resources.GetObject("btnOk.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnOk.Visible = CType(resources.GetObject("btnOk.Visible"), Boolean)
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
        'btnInitDefault
        '
        Me.btnInitDefault.AccessibleDescription = resources.GetString("btnInitDefault.AccessibleDescription")
        Me.btnInitDefault.AccessibleName = resources.GetString("btnInitDefault.AccessibleName")
        Me.btnInitDefault.Anchor = CType(resources.GetObject("btnInitDefault.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnInitDefault.BackgroundImage = CType(resources.GetObject("btnInitDefault.BackgroundImage"), System.Drawing.Image)
        Me.btnInitDefault.Dock = CType(resources.GetObject("btnInitDefault.Dock"), System.Windows.Forms.DockStyle)
        Me.btnInitDefault.Enabled = CType(resources.GetObject("btnInitDefault.Enabled"), Boolean)
        Me.btnInitDefault.FlatStyle = CType(resources.GetObject("btnInitDefault.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnInitDefault.Font = CType(resources.GetObject("btnInitDefault.Font"), System.Drawing.Font)
        Me.btnInitDefault.Image = CType(resources.GetObject("btnInitDefault.Image"), System.Drawing.Image)
        Me.btnInitDefault.ImageAlign = CType(resources.GetObject("btnInitDefault.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnInitDefault.ImageIndex = CType(resources.GetObject("btnInitDefault.ImageIndex"), Integer)
        Me.btnInitDefault.ImeMode = CType(resources.GetObject("btnInitDefault.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnInitDefault.Location = CType(resources.GetObject("btnInitDefault.Location"), System.Drawing.Point)
        Me.btnInitDefault.Name = "btnInitDefault"
        Me.btnInitDefault.RightToLeft = CType(resources.GetObject("btnInitDefault.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnInitDefault.Size = CType(resources.GetObject("btnInitDefault.Size"), System.Drawing.Size)
        Me.btnInitDefault.TabIndex = CType(resources.GetObject("btnInitDefault.TabIndex"), Integer)
        Me.btnInitDefault.Text = resources.GetString("btnInitDefault.Text")
        Me.btnInitDefault.TextAlign = CType(resources.GetObject("btnInitDefault.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnInitDefault.Visible = CType(resources.GetObject("btnInitDefault.Visible"), Boolean)
        '
        'Button8
        '
        Me.Button8.AccessibleDescription = resources.GetString("Button8.AccessibleDescription")
        Me.Button8.AccessibleName = resources.GetString("Button8.AccessibleName")
        Me.Button8.Anchor = CType(resources.GetObject("Button8.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Button8.BackgroundImage = CType(resources.GetObject("Button8.BackgroundImage"), System.Drawing.Image)
        Me.Button8.Dock = CType(resources.GetObject("Button8.Dock"), System.Windows.Forms.DockStyle)
        Me.Button8.Enabled = CType(resources.GetObject("Button8.Enabled"), Boolean)
        Me.Button8.FlatStyle = CType(resources.GetObject("Button8.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.Button8.Font = CType(resources.GetObject("Button8.Font"), System.Drawing.Font)
        Me.Button8.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.Button8.ImageAlign = CType(resources.GetObject("Button8.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Button8.ImageIndex = CType(resources.GetObject("Button8.ImageIndex"), Integer)
        Me.Button8.ImeMode = CType(resources.GetObject("Button8.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Button8.Location = CType(resources.GetObject("Button8.Location"), System.Drawing.Point)
        Me.Button8.Name = "Button8"
        Me.Button8.RightToLeft = CType(resources.GetObject("Button8.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Button8.Size = CType(resources.GetObject("Button8.Size"), System.Drawing.Size)
        Me.Button8.TabIndex = CType(resources.GetObject("Button8.TabIndex"), Integer)
        Me.Button8.Text = resources.GetString("Button8.Text")
        Me.Button8.TextAlign = CType(resources.GetObject("Button8.TextAlign"), System.Drawing.ContentAlignment)
        Me.Button8.Visible = CType(resources.GetObject("Button8.Visible"), Boolean)
        '
        'PropertiesByFolderUIDlg
        '
        Me.AcceptButton = Me.btnOk
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.btnInitDefault)
        Me.Controls.Add(Me.PropertyGrid1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimizeBox = False
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "PropertiesByFolderUIDlg"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ShowInTaskbar = False
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ResumeLayout(False)

    End Sub
End Class
