Partial Class BurnViaNero
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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
	Friend WithEvents btnBurn As System.Windows.Forms.Button
	Friend WithEvents btnAbort As System.Windows.Forms.Button
	Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
	Friend WithEvents cbAvailableDevices As System.Windows.Forms.ComboBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents edtMessages As System.Windows.Forms.TextBox
	Friend WithEvents lb_NeroAppStatus As System.Windows.Forms.Label
	Friend WithEvents lb_NeroDriveStatus As System.Windows.Forms.Label
	Friend WithEvents btnErase As System.Windows.Forms.Button
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents chkAutoRun As System.Windows.Forms.CheckBox
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents btnExplorer As System.Windows.Forms.Button
	Friend WithEvents btnClose As System.Windows.Forms.Button
	Friend WithEvents Label3 As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(BurnViaNero))
		Me.btnBurn = New System.Windows.Forms.Button
		Me.btnAbort = New System.Windows.Forms.Button
		Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
		Me.cbAvailableDevices = New System.Windows.Forms.ComboBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.edtMessages = New System.Windows.Forms.TextBox
		Me.lb_NeroAppStatus = New System.Windows.Forms.Label
		Me.lb_NeroDriveStatus = New System.Windows.Forms.Label
		Me.btnErase = New System.Windows.Forms.Button
		Me.Label2 = New System.Windows.Forms.Label
		Me.chkAutoRun = New System.Windows.Forms.CheckBox
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.btnExplorer = New System.Windows.Forms.Button
		Me.btnClose = New System.Windows.Forms.Button
		Me.Label3 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'btnBurn
		'
		Me.btnBurn.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
		Me.btnBurn.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnBurn.Location = New System.Drawing.Point(296, 112)
		Me.btnBurn.Name = "btnBurn"
		Me.btnBurn.Size = New System.Drawing.Size(88, 26)
		Me.btnBurn.TabIndex = 6
		Me.btnBurn.Text = "Graver"
		'
		'btnAbort
		'
		Me.btnAbort.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
		Me.btnAbort.Enabled = False
		Me.btnAbort.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnAbort.Location = New System.Drawing.Point(392, 112)
		Me.btnAbort.Name = "btnAbort"
		Me.btnAbort.Size = New System.Drawing.Size(88, 26)
		Me.btnAbort.TabIndex = 7
		Me.btnAbort.Text = "Annuler"
		'
		'ProgressBar1
		'
		Me.ProgressBar1.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
		Me.ProgressBar1.Location = New System.Drawing.Point(16, 80)
		Me.ProgressBar1.Name = "ProgressBar1"
		Me.ProgressBar1.Size = New System.Drawing.Size(560, 24)
		Me.ProgressBar1.TabIndex = 4
		'
		'cbAvailableDevices
		'
		Me.cbAvailableDevices.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
		Me.cbAvailableDevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbAvailableDevices.Location = New System.Drawing.Point(16, 40)
		Me.cbAvailableDevices.Name = "cbAvailableDevices"
		Me.cbAvailableDevices.Size = New System.Drawing.Size(272, 24)
		Me.cbAvailableDevices.TabIndex = 1
		'
		'Label1
		'
		Me.Label1.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
		Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label1.Location = New System.Drawing.Point(16, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(216, 16)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Graveur :"
		'
		'edtMessages
		'
		Me.edtMessages.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
		Me.edtMessages.Location = New System.Drawing.Point(16, 224)
		Me.edtMessages.Multiline = True
		Me.edtMessages.Name = "edtMessages"
		Me.edtMessages.ReadOnly = True
		Me.edtMessages.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.edtMessages.Size = New System.Drawing.Size(560, 136)
		Me.edtMessages.TabIndex = 12
		Me.edtMessages.Text = ""
		'
		'lb_NeroAppStatus
		'
		Me.lb_NeroAppStatus.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
		Me.lb_NeroAppStatus.Cursor = System.Windows.Forms.Cursors.Default
		Me.lb_NeroAppStatus.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lb_NeroAppStatus.Location = New System.Drawing.Point(16, 176)
		Me.lb_NeroAppStatus.Name = "lb_NeroAppStatus"
		Me.lb_NeroAppStatus.Size = New System.Drawing.Size(560, 16)
		Me.lb_NeroAppStatus.TabIndex = 10
		Me.lb_NeroAppStatus.Text = "lb_NeroAppStatus"
		'
		'lb_NeroDriveStatus
		'
		Me.lb_NeroDriveStatus.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
		Me.lb_NeroDriveStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lb_NeroDriveStatus.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lb_NeroDriveStatus.Location = New System.Drawing.Point(16, 152)
		Me.lb_NeroDriveStatus.Name = "lb_NeroDriveStatus"
		Me.lb_NeroDriveStatus.Size = New System.Drawing.Size(560, 20)
		Me.lb_NeroDriveStatus.TabIndex = 9
		Me.lb_NeroDriveStatus.Text = "lb_NeroDriveStatus"
		'
		'btnErase
		'
		Me.btnErase.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
		Me.btnErase.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnErase.Location = New System.Drawing.Point(392, 40)
		Me.btnErase.Name = "btnErase"
		Me.btnErase.Size = New System.Drawing.Size(184, 26)
		Me.btnErase.TabIndex = 3
		Me.btnErase.Text = "Effacer CDRW"
		'
		'Label2
		'
		Me.Label2.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
		Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label2.Location = New System.Drawing.Point(16, 200)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(560, 23)
		Me.Label2.TabIndex = 11
		Me.Label2.Text = "Détails :"
		'
		'chkAutoRun
		'
		Me.chkAutoRun.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
		Me.chkAutoRun.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkAutoRun.Location = New System.Drawing.Point(16, 112)
		Me.chkAutoRun.Name = "chkAutoRun"
		Me.chkAutoRun.Size = New System.Drawing.Size(272, 16)
		Me.chkAutoRun.TabIndex = 5
		Me.chkAutoRun.Text = "Ajouter le démarrage automatique"
		'
		'Timer1
		'
		Me.Timer1.Interval = 2000
		'
		'btnExplorer
		'
		Me.btnExplorer.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
		Me.btnExplorer.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnExplorer.Location = New System.Drawing.Point(296, 40)
		Me.btnExplorer.Name = "btnExplorer"
		Me.btnExplorer.Size = New System.Drawing.Size(88, 26)
		Me.btnExplorer.TabIndex = 2
		Me.btnExplorer.Text = "Explorer"
		'
		'btnClose
		'
		Me.btnClose.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
		Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnClose.Location = New System.Drawing.Point(488, 112)
		Me.btnClose.Name = "btnClose"
		Me.btnClose.Size = New System.Drawing.Size(88, 26)
		Me.btnClose.TabIndex = 8
		Me.btnClose.Text = "Fermer"
		'
		'Label3
		'
		Me.Label3.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
		Me.Label3.Location = New System.Drawing.Point(144, 0)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(448, 23)
		Me.Label3.TabIndex = 13
		Me.Label3.Text = "Moteur : Nero Burning ROM ® - Ahead © - www.nero.com"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'BurnViaNero
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
		Me.CancelButton = Me.btnClose
		Me.ClientSize = New System.Drawing.Size(592, 370)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.btnClose)
		Me.Controls.Add(Me.btnExplorer)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.chkAutoRun)
		Me.Controls.Add(Me.btnErase)
		Me.Controls.Add(Me.lb_NeroDriveStatus)
		Me.Controls.Add(Me.lb_NeroAppStatus)
		Me.Controls.Add(Me.edtMessages)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.cbAvailableDevices)
		Me.Controls.Add(Me.ProgressBar1)
		Me.Controls.Add(Me.btnAbort)
		Me.Controls.Add(Me.btnBurn)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MaximumSize = New System.Drawing.Size(2048, 600)
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(600, 224)
		Me.Name = "BurnViaNero"
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Graver"
		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
