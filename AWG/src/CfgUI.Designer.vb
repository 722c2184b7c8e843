Partial Class CfgUI
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtBg As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdSelBg As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdDirBgDef As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdDefinir As System.Windows.Forms.Button
    Friend WithEvents txtWPW As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtWPWArg As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdTry As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDirBgDefRes As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtBg = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdSelBg = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdDirBgDef = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtWPW = New System.Windows.Forms.TextBox()
        Me.cmdDefinir = New System.Windows.Forms.Button()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.txtWPWArg = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdTry = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdDirBgDefRes = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtBg
        '
        Me.txtBg.Location = New System.Drawing.Point(16, 40)
        Me.txtBg.Name = "txtBg"
        Me.txtBg.ReadOnly = True
        Me.txtBg.Size = New System.Drawing.Size(272, 22)
        Me.txtBg.TabIndex = 1
        Me.txtBg.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(280, 24)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Dossier des images de fond (background)"
        '
        'cmdSelBg
        '
        Me.cmdSelBg.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdSelBg.Location = New System.Drawing.Point(176, 72)
        Me.cmdSelBg.Name = "cmdSelBg"
        Me.cmdSelBg.Size = New System.Drawing.Size(112, 24)
        Me.cmdSelBg.TabIndex = 4
        Me.cmdSelBg.Text = "Sélectionner"
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdClose.Location = New System.Drawing.Point(384, 296)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(88, 26)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "Annuler"
        '
        'cmdDirBgDef
        '
        Me.cmdDirBgDef.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdDirBgDef.Location = New System.Drawing.Point(96, 72)
        Me.cmdDirBgDef.Name = "cmdDirBgDef"
        Me.cmdDirBgDef.Size = New System.Drawing.Size(72, 24)
        Me.cmdDirBgDef.TabIndex = 3
        Me.cmdDirBgDef.Text = "Def #2"
        '
        'cmdOk
        '
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOk.Location = New System.Drawing.Point(288, 296)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(88, 26)
        Me.cmdOk.TabIndex = 3
        Me.cmdOk.Text = "OK"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(424, 24)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Application de transfert sur site web"
        '
        'txtWPW
        '
        Me.txtWPW.Location = New System.Drawing.Point(16, 40)
        Me.txtWPW.Name = "txtWPW"
        Me.txtWPW.ReadOnly = True
        Me.txtWPW.Size = New System.Drawing.Size(424, 22)
        Me.txtWPW.TabIndex = 1
        Me.txtWPW.Text = ""
        '
        'cmdDefinir
        '
        Me.cmdDefinir.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdDefinir.Location = New System.Drawing.Point(328, 128)
        Me.cmdDefinir.Name = "cmdDefinir"
        Me.cmdDefinir.Size = New System.Drawing.Size(112, 24)
        Me.cmdDefinir.TabIndex = 5
        Me.cmdDefinir.Text = "Sélectionner"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem4, Me.MenuItem3, Me.MenuItem7, Me.MenuItem5, Me.MenuItem6})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Microsoft Assistant de publication Web"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "Microsoft WPW (le même en anglais)"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        Me.MenuItem4.Text = "-"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 3
        Me.MenuItem3.Text = "Microsoft WPW (télécharger)"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 4
        Me.MenuItem7.Text = "Microsoft WPW (documentation)"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 5
        Me.MenuItem5.Text = "-"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 6
        Me.MenuItem6.Text = "Parcourir ..."
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Applications *.exe|*.exe|Tous les fichiers *.*|*.*"
        '
        'txtWPWArg
        '
        Me.txtWPWArg.Location = New System.Drawing.Point(16, 96)
        Me.txtWPWArg.MaxLength = 1500
        Me.txtWPWArg.Name = "txtWPWArg"
        Me.txtWPWArg.Size = New System.Drawing.Size(424, 22)
        Me.txtWPWArg.TabIndex = 3
        Me.txtWPWArg.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(424, 24)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Arguments à la ligne de commande"
        '
        'cmdTry
        '
        Me.cmdTry.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdTry.Location = New System.Drawing.Point(208, 128)
        Me.cmdTry.Name = "cmdTry"
        Me.cmdTry.Size = New System.Drawing.Size(112, 24)
        Me.cmdTry.TabIndex = 4
        Me.cmdTry.Text = "Essayer"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdTry)
        Me.GroupBox1.Controls.Add(Me.txtWPW)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtWPWArg)
        Me.GroupBox1.Controls.Add(Me.cmdDefinir)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 120)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(456, 168)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdDirBgDefRes)
        Me.GroupBox3.Controls.Add(Me.cmdDirBgDef)
        Me.GroupBox3.Controls.Add(Me.cmdSelBg)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.txtBg)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(304, 112)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'cmdDirBgDefRes
        '
        Me.cmdDirBgDefRes.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdDirBgDefRes.Location = New System.Drawing.Point(16, 72)
        Me.cmdDirBgDefRes.Name = "cmdDirBgDefRes"
        Me.cmdDirBgDefRes.Size = New System.Drawing.Size(72, 24)
        Me.cmdDirBgDefRes.TabIndex = 2
        Me.cmdDirBgDefRes.Text = "Def #1"
        '
        'Button8
        '
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button8.Location = New System.Drawing.Point(16, 296)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(72, 26)
        Me.Button8.TabIndex = 14
        Me.Button8.Text = "Aide"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(328, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(144, 112)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(16, 72)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(112, 24)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Changer"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Capacité CD"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(16, 40)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(112, 22)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = "700"
        '
        'CfgUI
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(490, 333)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CfgUI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
