Partial Class EndUI
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents btnOuvrir As System.Windows.Forms.Button
    Friend WithEvents btnGraverWindows As System.Windows.Forms.Button
    Friend WithEvents btnGraverNero As System.Windows.Forms.Button
    Friend WithEvents btnRaccourci As System.Windows.Forms.Button
    Friend WithEvents btnFermer As System.Windows.Forms.Button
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.btnOuvrir = New System.Windows.Forms.Button()
        Me.btnGraverWindows = New System.Windows.Forms.Button()
        Me.btnGraverNero = New System.Windows.Forms.Button()
        Me.btnRaccourci = New System.Windows.Forms.Button()
        Me.btnFermer = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Album"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(120, 16)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(352, 22)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 24)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Dossier"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(120, 48)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(352, 22)
        Me.TextBox2.TabIndex = 3
        Me.TextBox2.Text = ""
        '
        'btnOuvrir
        '
        Me.btnOuvrir.Location = New System.Drawing.Point(16, 88)
        Me.btnOuvrir.Name = "btnOuvrir"
        Me.btnOuvrir.Size = New System.Drawing.Size(216, 26)
        Me.btnOuvrir.TabIndex = 4
        Me.btnOuvrir.Text = "Ouvrir l'album"
        '
        'btnRaccourci
        '
        Me.btnRaccourci.Location = New System.Drawing.Point(256, 88)
        Me.btnRaccourci.Name = "btnRaccourci"
        Me.btnRaccourci.Size = New System.Drawing.Size(216, 26)
        Me.btnRaccourci.TabIndex = 5
        Me.btnRaccourci.Text = "Raccourci sur le Bureau"
        '
        'btnGraverWindows
        '
        Me.btnGraverWindows.Location = New System.Drawing.Point(16, 120)
        Me.btnGraverWindows.Name = "btnGraverWindows"
        Me.btnGraverWindows.Size = New System.Drawing.Size(216, 26)
        Me.btnGraverWindows.TabIndex = 6
        Me.btnGraverWindows.Text = "Graver via Windows"
        '
        'btnGraverNero
        '
        Me.btnGraverNero.Location = New System.Drawing.Point(256, 120)
        Me.btnGraverNero.Name = "btnGraverNero"
        Me.btnGraverNero.Size = New System.Drawing.Size(216, 26)
        Me.btnGraverNero.TabIndex = 7
        Me.btnGraverNero.Text = "Graver via Nero"
        '
        'btnFermer
        '
        Me.btnFermer.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnFermer.Location = New System.Drawing.Point(384, 160)
        Me.btnFermer.Name = "btnFermer"
        Me.btnFermer.Size = New System.Drawing.Size(88, 26)
        Me.btnFermer.TabIndex = 8
        Me.btnFermer.Text = "Fermer"
        '
        'EndUI
        '
        Me.AcceptButton = Me.btnOuvrir
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.CancelButton = Me.btnFermer
        Me.ClientSize = New System.Drawing.Size(490, 200)
        Me.Controls.Add(Me.btnFermer)
        Me.Controls.Add(Me.btnGraverNero)
        Me.Controls.Add(Me.btnGraverWindows)
        Me.Controls.Add(Me.btnRaccourci)
        Me.Controls.Add(Me.btnOuvrir)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EndUI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Album généré"
        Me.ResumeLayout(False)

    End Sub

End Class
