Partial Class BurnViaWindows
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnBurn As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtGrv As System.Windows.Forms.TextBox
    Friend WithEvents cmdSelGrv As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkAutoRun As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnBurn = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtGrv = New System.Windows.Forms.TextBox()
        Me.cmdSelGrv = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkAutoRun = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(176, 64)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 26)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Fermer"
        '
        'btnBurn
        '
        Me.btnBurn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBurn.Location = New System.Drawing.Point(176, 32)
        Me.btnBurn.Name = "btnBurn"
        Me.btnBurn.Size = New System.Drawing.Size(88, 26)
        Me.btnBurn.TabIndex = 2
        Me.btnBurn.Text = "Graver"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtGrv)
        Me.GroupBox2.Controls.Add(Me.cmdSelGrv)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 24)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(144, 112)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'txtGrv
        '
        Me.txtGrv.Location = New System.Drawing.Point(16, 40)
        Me.txtGrv.Name = "txtGrv"
        Me.txtGrv.ReadOnly = True
        Me.txtGrv.Size = New System.Drawing.Size(112, 22)
        Me.txtGrv.TabIndex = 1
        Me.txtGrv.Text = ""
        '
        'cmdSelGrv
        '
        Me.cmdSelGrv.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdSelGrv.Location = New System.Drawing.Point(16, 72)
        Me.cmdSelGrv.Name = "cmdSelGrv"
        Me.cmdSelGrv.Size = New System.Drawing.Size(112, 24)
        Me.cmdSelGrv.TabIndex = 2
        Me.cmdSelGrv.Text = "Sélectionner"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Lettre du graveur"
        '
        'chkAutoRun
        '
        Me.chkAutoRun.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkAutoRun.Location = New System.Drawing.Point(16, 144)
        Me.chkAutoRun.Name = "chkAutoRun"
        Me.chkAutoRun.Size = New System.Drawing.Size(262, 16)
        Me.chkAutoRun.TabIndex = 4
        Me.chkAutoRun.Text = "Ajouter le démarrage automatique"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(16, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(264, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Moteur : Windows"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BurnViaWindows
        '
        Me.AcceptButton = Me.btnBurn
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(278, 176)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkAutoRun)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnBurn)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BurnViaWindows"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Graver"
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
