' A Windows Form that burns a generated album folder to CD or DVD through the Nero COM library, or
' erases a rewritable disc. On load it builds a media-type mask, and InitNero creates the Nero
' root object, fills the drive list and restores the last drive index and autorun choice from
' awg-config.xml. Picking a drive sets m_NeroDrive, which burn, erase and explorer actions need.
' Nero reports progress and completion through events that append to the shared strMessages log,
' update the labels and re-enable the buttons a running job disabled.
Imports System.IO
Imports NEROLib

Public Class BurnViaNero

#Region " Variables "

	''' <summary>
	''' WithEvents lets the handlers in the two event regions receive this object's callbacks.
	''' InitNero replaces it with a new instance and Graver_Closing releases it.
	''' </summary>
	Private WithEvents m_NeroApp As Nero
	''' <summary>
	''' Nothing until a drive is selected in the combo box, and burn, erase and explorer actions
	''' each check it first. Reassigning it moves the Handles bindings to the new drive object.
	''' </summary>
	Private WithEvents m_NeroDrive As NeroDrive
	Private m_NeroFolder As INeroFolder
	Private m_NeroDrives As INeroDrives

	''' <summary>
	''' Accumulated log text for edtMessages. Handlers append lines ending in CR LF and then rewrite
	''' the whole text box. InitNero clears it, and so does the start of an erase.
	''' </summary>
	Private strMessages As String
	Private m_Cnt As Integer
	''' <summary>
	''' Media filter built in Graver_Load by adding enum values. It is passed to GetDrives both in
	''' InitNero and on selection, so both drive lists are filtered the same way and their indexes
	''' line up.
	''' </summary>
	Private m_NeroMediatype As Integer

#End Region

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	''' <summary>
	''' Source album folder. It must be set before a burn, because btnBurn_Click uses its Name for
	''' the track and volume labels and walks it with AddFolders.
	''' </summary>
	Friend _DISrc As DirectoryInfo

#Region " Init des moteurs, communs à quasiment toutes les fonctions "

	'Fonction de ré-init des engins de calculs ... 
	Private Sub InitNero()
		Dim GraveurDuNero As NeroDrive
		Dim AllDrives As Object
		Dim oCfg As MainAWG.Cfg, sCfg As String, CfgFile As String
		Dim NeroBinDir As String = "" ' Teste où nero.dll se trouve
		Dim NeroNresFraExists As String = "" ' Est-ce que le fichier de langue Française existe ?

		' Expected Nero install folder under Program Files. It is used only for the language-file
		' check below.
		NeroBinDir = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Ahead\Nero"

		If File.Exists(NeroBinDir & "\nres_fra.msg") Then NeroNresFraExists = File.Exists(NeroBinDir & "\nres_fra.msg")

		' Drops the previous drive and aborts the old root object, so a second call to InitNero
		' does not leave an earlier job attached to the new Nero instance.
		If Not m_NeroDrive Is Nothing Then
			m_NeroDrive = Nothing
		End If

		If Not m_NeroApp Is Nothing Then
			m_NeroApp.Abort()
			m_NeroApp.ClearErrors()
			m_NeroApp = Nothing
		End If

		Try
			m_NeroApp = New Nero ' Creating root object.

			If Not NeroNresFraExists = "" Then
			End If

		Catch nonero As Exception
			' If the COM object cannot be created, the form closes and the method returns, so
			' nothing below dereferences a Nothing m_NeroApp.
			MessageBox.Show("Un problème de liaison avec Nero est survenue. Patientez simplement quelques secondes et retentez cette opération... " & vbCrLf & vbCrLf & "Infos supplémentaires : " & vbCrLf & nonero.Message, "AWG", MessageBoxButtons.OK, MessageBoxIcon.Information)
			Me.Close()
			Return
		End Try

		Try
			' liste des graveurs reconnus par Nero (il faudra filtrer)
			AllDrives = m_NeroApp.GetDrives(m_NeroMediatype)
		Catch ex As Exception
			' GetDrives failing is treated the same way: close and return before the drive list is
			' touched.
			MessageBox.Show("Un problème de liaison avec Nero est survenue. Il semble ne pas être installé." & vbCrLf & vbCrLf & "Infos supplémentaires : " & vbCrLf & ex.Message, "AWG", MessageBoxButtons.OK, MessageBoxIcon.Information)
			Me.Close()
			Return
		End Try

		cbAvailableDevices.Items.Clear()
		' The combo items follow GetDrives order. cbAvailableDevices_SelectedIndexChanged relies
		' on this to map SelectedIndex back to DrivesEnC.Item.
		For Each GraveurDuNero In AllDrives
			cbAvailableDevices.Items.Add(GraveurDuNero.DeviceName)
		Next

		'Chargement des valeurs de la config enregistrées la fois passée :

		oCfg = New MainAWG.Cfg
		CfgFile = System.IO.Path.Combine(Application.StartupPath, "awg-config.xml")

		' The saved drive index is stored as text and defaults to "0".
		sCfg = oCfg.Read("GrvNeroDev", "0", CfgFile)
		' Setting SelectedIndex raises SelectedIndexChanged, which assigns m_NeroDrive. An index
		' beyond the list throws and is swallowed. For example, a saved "3" with only two drives
		' leaves no selection and m_NeroDrive Nothing.
		Try
			' on choisit le graveur par défaut (ou par un peu au hasard ...
			cbAvailableDevices.SelectedIndex = Val(sCfg)
		Catch errIndex As Exception

		End Try

		' The stored text is "1" or "0" (see Graver_Closing) and converts implicitly to True or
		' False.
		chkAutoRun.Checked = oCfg.Read("GrvNeroAutoRun", "0", CfgFile)

		' Resets the progress display and log so output from a previous instance does not carry
		' over.
		ProgressBar1.Value = 0
		strMessages = ""
		edtMessages.Text = ""
		lb_NeroDriveStatus.Text = ""
		lb_NeroAppStatus.Text = ""

	End Sub

	''' <summary>
	''' Creates a folder named after d inside dNero, fills it with d's files, then recurses into
	''' each subdirectory. The source folder itself therefore appears on the disc. For example,
	''' C:\out\Album becomes \Album\... under the root, not its contents spread over the root. An
	''' empty directory still yields an empty folder entry.
	''' </summary>
	Private Sub AddFolders(ByVal d As DirectoryInfo, ByVal dNero As NeroFolder)
		Dim oRep As DirectoryInfo
		Dim oReps() As DirectoryInfo

		Dim dDsk As New NeroFolder

		dDsk.Name = d.Name
		dNero.Folders.Add(dDsk)
		AddFiles(d, dDsk)
		oReps = d.GetDirectories()
		For Each oRep In oReps
			AddFolders(oRep, dDsk)
		Next

	End Sub

	''' <summary>
	''' Only the name and the full source path of each file are recorded here, so the source files
	''' must still exist when the burn runs. Subfolders are handled by AddFolders.
	''' </summary>
	Private Sub AddFiles(ByVal d As DirectoryInfo, ByVal dNero As NeroFolder)
		Dim oFile As FileInfo
		Dim f As NeroFile

		For Each oFile In d.GetFiles
			f = New NeroFile
			f.Name = oFile.Name
			f.SourceFilePath = oFile.FullName
			dNero.Files.Add(f)
		Next
	End Sub

#End Region

#Region " Fonction Autorun "
	''' <summary>
	''' Writes autorun.inf, autorun.bat and index.htm into the application startup folder, replacing
	''' any earlier copies (FileMode.Create). It then adds them to dNero so they sit at the disc
	''' root beside the album folder. With On Error Resume Next, a failing step is skipped, and the
	''' function returns True in every case.
	''' </summary>
	Friend Function Graver_PrepAutoRun(ByVal oDossAGraver As DirectoryInfo, ByVal dNero As NeroFolder) As Boolean
		On Error Resume Next

		Dim FicalCreer As FileInfo
		Dim FicalNero As NeroFile
		Dim StrAppDir As String

		Dim fs_autorun_inf As FileStream
		Dim sw_autorun_inf As StreamWriter
		Dim fs_autorun_bat As FileStream
		Dim sw_autorun_bat As StreamWriter
		Dim fs_index_html As FileStream
		Dim sw_index_html As StreamWriter

		StrAppDir = Application.StartupPath()

		' autorun.inf tells Windows to run autorun.bat when the disc is inserted.
		fs_autorun_inf = New FileStream(Path.Combine(StrAppDir, "autorun.inf"), FileMode.Create, FileAccess.Write)
		sw_autorun_inf = MainAWG.ToolsDiv.sEnteteStreamWriter(fs_autorun_inf)
		sw_autorun_inf.WriteLine("[autorun]")
		sw_autorun_inf.WriteLine("open=autorun.bat")
		sw_autorun_inf.Flush()
		sw_autorun_inf.Close()
		fs_autorun_inf.Close()

		' The batch file opens index.htm with its default handler through start and then exits.
		fs_autorun_bat = New FileStream(Path.Combine(StrAppDir, "autorun.bat"), FileMode.Create, FileAccess.Write)
		sw_autorun_bat = MainAWG.ToolsDiv.sEnteteStreamWriter(fs_autorun_bat)
		sw_autorun_bat.WriteLine("@Start index.htm")
		sw_autorun_bat.WriteLine("@Exit")
		sw_autorun_bat.Flush()
		sw_autorun_bat.Close()
		fs_autorun_bat.Close()

		fs_index_html = New FileStream(Path.Combine(StrAppDir, "index.htm"), FileMode.Create, FileAccess.Write)
		sw_index_html = MainAWG.ToolsDiv.sEnteteStreamWriter(fs_index_html)
		sw_index_html.WriteLine("<HTML><HEAD><TITLE>Albums AWG</TITLE>")
		sw_index_html.WriteLine("<STYLE>")
		sw_index_html.WriteLine("#autorun_item_p")
		sw_index_html.WriteLine("{    FONT-SIZE: large;    TEXT-ALIGN: center}")
		sw_index_html.WriteLine("BODY{    COLOR: white;    FONT-FAMILY: 'Century Gothic', Verdana, Arial;    BACKGROUND-COLOR: black}")
		sw_index_html.WriteLine("#autorun_item_i")
		sw_index_html.WriteLine("{    FONT-SIZE: x-small;    TEXT-ALIGN: center}")
		sw_index_html.WriteLine("BODY{    COLOR: white;    FONT-FAMILY: 'Century Gothic', Verdana, Arial;    BACKGROUND-COLOR: black}")
		sw_index_html.WriteLine("A{}")
		sw_index_html.WriteLine("A:active{    FONT-WEIGHT: bolder;    COLOR: white;    TEXT-DECORATION: none}")
		sw_index_html.WriteLine("A:link{    COLOR: white;    TEXT-DECORATION: none}")
		sw_index_html.WriteLine("A:visited{    COLOR: silver;    TEXT-DECORATION: none}")
		sw_index_html.WriteLine("A:hover{    COLOR: black;    BACKGROUND-COLOR: white}")
		sw_index_html.WriteLine("</STYLE>")
		sw_index_html.WriteLine("</HEAD><BODY><TABLE WIDTH=""100%"" HEIGHT=""100%"">")
		sw_index_html.WriteLine("<TR><TD>")
		sw_index_html.WriteLine("<P ID=autorun_item_p>")
		' Links relative to the disc root to index.htm inside the album folder, the same folder
		' AddFolders creates from oDossAGraver. The album folder must therefore contain its own
		' index.htm. The href and the link text use different second arguments to ConvStringToWeb.
		sw_index_html.WriteLine("<A HREF=""" & MainAWG.ConvStringToWeb(oDossAGraver.Name, False) & "\index.htm"">")
		sw_index_html.WriteLine(MainAWG.ConvStringToWeb(oDossAGraver.Name, True))
		sw_index_html.WriteLine("</A></P>")
		sw_index_html.WriteLine("<P ID=autorun_item_i>")
		sw_index_html.WriteLine("<A HREF=""http://www.pelnozo.example"">")
		sw_index_html.WriteLine(" Réalisé avec AWG - www.pelnozo.example ", True)
		sw_index_html.WriteLine("</A></P>")
		sw_index_html.WriteLine("</TD></TR></TABLE>")
		sw_index_html.WriteLine("</BODY></HTML>")
		sw_index_html.Flush()
		sw_index_html.Close()
		fs_index_html.Close()

		' Each generated file is registered only after its stream is closed. Name sets the name on
		' the disc and SourceFilePath points back to the startup folder.
		FicalCreer = New FileInfo(Path.Combine(StrAppDir, "index.htm"))
		FicalNero = New NeroFile
		FicalNero.Name = FicalCreer.Name
		FicalNero.SourceFilePath = FicalCreer.FullName
		dNero.Files.Add(FicalNero)

		FicalCreer = New FileInfo(Path.Combine(StrAppDir, "autorun.bat"))
		FicalNero = New NeroFile
		FicalNero.Name = FicalCreer.Name
		FicalNero.SourceFilePath = FicalCreer.FullName
		dNero.Files.Add(FicalNero)

		FicalCreer = New FileInfo(Path.Combine(StrAppDir, "autorun.inf"))
		FicalNero = New NeroFile
		FicalNero.Name = FicalCreer.Name
		FicalNero.SourceFilePath = FicalCreer.FullName
		dNero.Files.Add(FicalNero)

		Return True
	End Function
#End Region

#Region " Combo "

	''' <summary>
	''' Index -1 happens when the list is cleared or nothing is selected, so the drive is left
	''' untouched. Otherwise the drives are queried again with the same mask and the item at the
	''' same position is taken, relying on the same ordering used by InitNero.
	''' </summary>
	Private Sub cbAvailableDevices_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAvailableDevices.SelectedIndexChanged
		If cbAvailableDevices.SelectedIndex < 0 Then
			Exit Sub
		Else

			If Not m_NeroDrive Is Nothing Then
				m_NeroDrive = Nothing
			End If

			Dim DrivesEnC As INeroDrives = m_NeroApp.GetDrives(CType(m_NeroMediatype, NEROLib.NERO_MEDIA_TYPE))
			m_NeroDrive = DrivesEnC.Item(cbAvailableDevices.SelectedIndex)
		End If
	End Sub

#End Region

#Region " Evenements du form "

	Private Sub Graver_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' The mask must be complete before InitNero, which passes it to GetDrives.
		m_NeroMediatype = NEROLib.NERO_MEDIA_TYPE.NERO_MEDIA_CDR
		m_NeroMediatype += NEROLib.NERO_MEDIA_TYPE.NERO_MEDIA_CDRW
		m_NeroMediatype += NEROLib.NERO_MEDIA_TYPE.NERO_MEDIA_DVD_M_R
		m_NeroMediatype += NEROLib.NERO_MEDIA_TYPE.NERO_MEDIA_DVD_M_RW
		InitNero()
	End Sub


	''' <summary>
	''' An enabled Abort button marks a running burn or erase, so closing is cancelled until the
	''' user aborts. Otherwise the Nero object is aborted and released, with DoEvents between calls
	''' so pending callbacks are processed, and the settings are saved.
	''' </summary>
	Private Sub Graver_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		Dim oCfg As MainAWG.Cfg, CfgFile As String

		If btnAbort.Enabled = True Then
			MessageBox.Show("La fenêtre est occupée. Veuillez annuler le traitement en cours avant de fermer cette fenêtre.", "AWG", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			e.Cancel = True
			Exit Sub
		End If

		' Destructeur pour l'objet Nero :
		If Not m_NeroApp Is Nothing Then
			m_NeroApp.Abort()
			Application.DoEvents()
			m_NeroApp.ClearErrors()
			Application.DoEvents()
			m_NeroApp = Nothing
			Application.DoEvents()
		End If

		oCfg = New MainAWG.Cfg
		CfgFile = System.IO.Path.Combine(Application.StartupPath, "awg-config.xml")

		'  Ecriture de la config
		oCfg.Write("GrvNeroDev", cbAvailableDevices.SelectedIndex.ToString(), CfgFile)
		' Saves the selected index (possibly -1) and the autorun flag as "1" or "0". InitNero
		' reads these back on the next open.
		oCfg.Write("GrvNeroAutoRun", IIf(chkAutoRun.Checked = True, "1", "0"), CfgFile)
	End Sub

	Private Sub btnInit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		' On pourrait passer une nouvelle chaine mais dans le cas présent non.
		InitNero()
	End Sub

	''' <summary>
	''' Opens Explorer on the selected drive's root. Any failure, such as a missing drive letter, is
	''' ignored.
	''' </summary>
	Private Sub btnExplorer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExplorer.Click
		If m_NeroDrive Is Nothing Then
			MessageBox.Show("Veuillez d'abord sélectionner un graveur dans la liste.", "AWG", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			Exit Sub
		Else
			Try
				MainAWG.ShowExplorerOn(m_NeroDrive.DriveLetter & ":\")

			Catch ex As Exception

			End Try
		End If
	End Sub

	Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
		Me.Close()
	End Sub

	''' <summary>
	''' After confirmation, only Abort is requested here. The controls are re-enabled later by the
	''' completion handlers.
	''' </summary>
	Private Sub btnAbort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbort.Click
		If MessageBox.Show("Êtes-vous sûr(e) de vouloir annuler ?", "Annuler", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
			If Not m_NeroApp Is Nothing Then
				m_NeroApp.Abort()
			End If
		End If
	End Sub

	''' <summary>
	''' Builds the ISO tree: autorun files first, then the album folder. It then starts the burn.
	''' Controls are restored by OnDoneBurn, or by the catch if building the tree or the call throws.
	''' </summary>
	Private Sub btnBurn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBurn.Click
		'Lancement effectif du gravage

		If m_NeroDrive Is Nothing Then
			MessageBox.Show("Veuillez d'abord sélectionner un graveur dans la liste.", "AWG", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			Exit Sub
		End If

		' Locks the controls for the duration of the job. DoEvents lets the disabled state repaint
		' before the tree is built.
		btnAbort.Enabled = True
		btnBurn.Enabled = False
		btnErase.Enabled = False
		cbAvailableDevices.Enabled = False
		btnExplorer.Enabled = False

		Application.DoEvents()

		' Empty root folder of the ISO track, filled below through the rNAT reference after it is
		' assigned to RootFolder.
		Dim rNAT As New NeroFolder ' Dossier racine pour l'iso
		Dim IsoTrack As NEROLib.NeroISOTrack = New NEROLib.NeroISOTrack

		With IsoTrack

			.Name = _DISrc.Name
			.Publisher = "AWG - Pelnozo.example"
			.VolumeSet = "AWG - " & _DISrc.Name
			.Application = "AWG - Pelnozo.example"
			.DataPreparer = "AWG - Album  Web Generator"
			.BurnOptions = CType(9, NEROLib.NERO_BURN_OPTIONS)
			.RootFolder = rNAT

		End With

		Try
			' Si autorun lancer la procédure ad hoc :
			If chkAutoRun.Checked = True Then
				' Runs first so the three autorun files are added to the root before the album
				' folder. Its return value is not checked.
				Graver_PrepAutoRun(_DISrc, rNAT)
			End If

			AddFolders(_DISrc, rNAT)

			' Gravage effectif :
			m_NeroDrive.BurnIsoAudioCD("AWG - Pelnozo.example", "AWG - " & _DISrc.Name, _
			                           False, IsoTrack, Nothing, Nothing, _
			                           CType(5, NEROLib.NERO_BURN_FLAGS), 4, NEROLib.NERO_MEDIA_TYPE.NERO_MEDIA_CD)

		Catch err As Exception
			' Failures while building the tree or starting the burn restore the controls here,
			' because OnDoneBurn may never fire.
			MessageBox.Show(err.Message)
			RendLaMainApresEffacement()
		End Try

	End Sub

	Private Sub btnInfoCD_Click(ByVal sender As Object, ByVal e As System.EventArgs)
	End Sub

	''' <summary>
	''' Needs a selected drive and two confirmations. The second dialog maps Yes to a quick erase,
	''' No to a full erase and Cancel to no erase.
	''' </summary>
	Private Sub btnErase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnErase.Click
		' Test de l'effacement

		If m_NeroDrive Is Nothing Then
			MessageBox.Show("Veuillez d'abord sélectionner un graveur dans la liste.", "AWG", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			Exit Sub
		End If

		If m_NeroDrive Is Nothing Then Exit Sub

		If MessageBox.Show("Êtes-vous sûr(e) de vouloir effacer ce CD/RW ?", "Effacer", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
			Exit Sub
		End If

		Dim QuickErase As Boolean

		Dim confirmEffacement As DialogResult
		confirmEffacement = MessageBox.Show("Choisissez la méthode d'effacement du CD/RW : " & vbCrLf _
		                                    & vbCrLf & "OUI = Effacement rapide (2 minutes)" & vbCrLf _
		                                    & "NON = Effacement complet (lent + de 20 minutes)" & vbCrLf _
		                                    & "Annuler = Pas d'effacement", "Méthode", _
		                                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

		If confirmEffacement = Windows.Forms.DialogResult.Yes Then
			QuickErase = True
		ElseIf confirmEffacement = Windows.Forms.DialogResult.No Then
			QuickErase = False
		Else
			Exit Sub
		End If

		' Unlike a burn, this also locks chkAutoRun, which RendLaMainApresEffacement unlocks
		' again.
		btnErase.Enabled = False
		btnBurn.Enabled = False
		btnAbort.Enabled = True
		cbAvailableDevices.Enabled = False
		btnExplorer.Enabled = False
		chkAutoRun.Enabled = False

		lb_NeroDriveStatus.Text = "Effacement en cours ... " & IIf(QuickErase = True, "Méthode rapide (2 minutes)", "Méthode complète (lent + de 20 minutes)")
		lb_NeroAppStatus.Text = "Veuillez patienter ..."

		strMessages = ""
		edtMessages.Text = strMessages

		' Refresh and DoEvents paint the status labels before EraseCDRW is called.
		Me.Refresh()
		Application.DoEvents()

		Try

			m_NeroDrive.EraseCDRW(QuickErase)

		Catch err As Exception
			MessageBox.Show(err.Message, "Effacer un CDRW", MessageBoxButtons.OK, MessageBoxIcon.Error)
			' If the call throws, OnDoneErase will not restore the controls, so they are restored
			' here and the status is cleared.
			RendLaMainApresEffacement()
			lb_NeroDriveStatus.Text = "" ' Message à vider, c'est pour être clair ...
			lb_NeroAppStatus.Text = "" ' Message à vider, c'est pour être clair ...
		End Try

	End Sub

#End Region

#Region " Evenements Nero Drive "

	' Events déclenchés par NeroDrive (objet)

	Private Sub m_NeroDrive_OnDoneCDInfo(ByVal pCDInfo As NEROLib.NeroCDInfo) Handles m_NeroDrive.OnDoneCDInfo
		' Answer to GetCDInfo

		Dim Templine As String

		' Builds a summary of the artist, erase modes, free blocks and writeability, one per line,
		' for a message box.
		Templine = ""

		Templine = Templine & pCDInfo.Artist & " Artist" & vbCrLf
		Templine = Templine & pCDInfo.AvailableEraseModes.ToString() & " AvailableEraseModes" & vbCrLf
		Templine = Templine & (pCDInfo.FreeCapacityInBlocks).ToString() & " FreeCapacityInBlocks" & vbCrLf
		Templine = Templine & pCDInfo.IsWriteable.ToString() & " IsWriteable" & vbCrLf
		MessageBox.Show(Templine)
		lb_NeroDriveStatus.Text = "CD Gravable : " & IIf(pCDInfo.IsWriteable = True, "OUI", "NON")
	End Sub

	Private Sub m_NeroDrive_OnAddLogLine(ByRef TextType As NEROLib.NERO_TEXT_TYPE, ByRef Text As String) Handles m_NeroDrive.OnAddLogLine
		' Each Nero log line is appended to the history and also shown alone as the current drive
		' status.
		strMessages = strMessages & Text & Chr(13) & Chr(10)
		edtMessages.Text = strMessages
		lb_NeroDriveStatus.Text = Text
	End Sub

	Private Sub m_NeroDrive_OnDoneBurn(ByRef StatusCode As NEROLib.NERO_BURN_ERROR) Handles m_NeroDrive.OnDoneBurn
		' Appends the error log and last error, then the verdict. For example, status 0 gives
		' "Burn finished successfully!" and status 3 gives "Burn finished NOT (3)successfully!".
		strMessages &= Chr(13) & Chr(10) & m_NeroApp.ErrorLog & Chr(13) & Chr(10)
		strMessages = strMessages & m_NeroApp.LastError & Chr(13) & Chr(10)
		strMessages = strMessages & "Burn finished "
		If StatusCode <> 0 Then strMessages = strMessages & "NOT (" & CStr(StatusCode) & ")"
		strMessages = strMessages & "successfully!" & Chr(13) & Chr(10)
		edtMessages.Text = strMessages

		' Re-enables the controls btnBurn_Click disabled. chkAutoRun was not disabled by a burn,
		' so it is not touched.
		btnAbort.Enabled = False
		btnBurn.Enabled = True
		btnErase.Enabled = True
		cbAvailableDevices.Enabled = True
		btnExplorer.Enabled = True
		Me.ProgressBar1.Value = 0
		lb_NeroDriveStatus.Text = ""
	End Sub

	Private Sub m_NeroDrive_OnDoneWaitForMedia(ByRef Success As Boolean) Handles m_NeroDrive.OnDoneWaitForMedia
		strMessages = strMessages & "Done waiting for media." & Chr(13) & Chr(10)
		edtMessages.Text = strMessages

		' Reports the outcome of the media wait in the drive status label.
		lb_NeroDriveStatus.Text = "Attente de CD terminée. Succès : " & IIf(Success = True, "OUI", "NON")
	End Sub

	Private Sub m_NeroDrive_OnProgress(ByRef ProgressInPercent As Integer, ByRef Abort As Boolean) Handles m_NeroDrive.OnProgress
		lb_NeroDriveStatus.Text = ProgressInPercent.ToString() & "%"
		lb_NeroAppStatus.Text = "Veuillez patienter ... "

		' Always tells Nero to continue. Cancelling goes through m_NeroApp.Abort from
		' btnAbort_Click instead.
		Abort = False
		Me.ProgressBar1.Value = ProgressInPercent
	End Sub

	Private Sub m_NeroDrive_OnSetPhase(ByRef Text As String) Handles m_NeroDrive.OnSetPhase
		strMessages = strMessages & Text & Chr(13) & Chr(10)
		edtMessages.Text = strMessages

		lb_NeroDriveStatus.Text = "Phase : " & Text
	End Sub

	Private Sub m_NeroDrive_OnMajorPhase(ByRef phase As NEROLib.NERO_MAJOR_PHASE) Handles m_NeroDrive.OnMajorPhase
		Select Case phase

			' Formatting phases report erase results. The write-done phase clears the log box and
			' shows a message, unless the drive has already been released.
			Case NEROLib.NERO_MAJOR_PHASE.NERO_PHASE_FORMATTING_SUCCESSFUL
				lb_NeroDriveStatus.Text = "L'effacement est terminé avec succés."
				lb_NeroAppStatus.Text = ""

			Case NEROLib.NERO_MAJOR_PHASE.NERO_PHASE_FORMATTING_FAILED
				lb_NeroDriveStatus.Text = "L'effacement à échoué."
				lb_NeroAppStatus.Text = ""

			Case NEROLib.NERO_MAJOR_PHASE.NERO_PHASE_DONE_WRITE
				lb_NeroDriveStatus.Text = "Ecriture terminée"
				edtMessages.Text = ""
				lb_NeroAppStatus.Text = ""
				If m_NeroDrive Is Nothing Then Exit Sub
				MessageBox.Show("Ecriture terminée.", "Fin", MessageBoxButtons.OK, MessageBoxIcon.Information)

		End Select
	End Sub

	Private Sub m_NeroDrive_OnDoneErase(ByRef Ok As Boolean) Handles m_NeroDrive.OnDoneErase
		' The label is set the same way whatever Ok says. The controls are then unlocked before
		' the blocking message box.
		lb_NeroDriveStatus.Text = "Effacement du CDRW terminé"
		lb_NeroAppStatus.Text = ""

		RendLaMainApresEffacement()
		MessageBox.Show("L'effacement est terminé.", "AWG", MessageBoxButtons.OK, MessageBoxIcon.Information)
	End Sub

	''' <summary>
	''' Re-enables every control that btnErase_Click disables. btnBurn_Click's error path reuses it.
	''' </summary>
	Private Sub RendLaMainApresEffacement()
		btnErase.Enabled = True
		btnBurn.Enabled = True
		btnAbort.Enabled = False
		cbAvailableDevices.Enabled = True
		btnExplorer.Enabled = True
		chkAutoRun.Enabled = True
	End Sub

#End Region

#Region " Evenements Nero App (dont MegaFatal + ...) "

	' Events déclenchés par Nero (l'application elle même)

	Private Sub m_NeroApp_OnMegaFatal() Handles m_NeroApp.OnMegaFatal
		' Logs the fatal error and shows it in the application status label.
		strMessages = strMessages & "A fatal error has occurred." & Chr(13) & Chr(10)
		edtMessages.Text = strMessages
		lb_NeroAppStatus.Text = "Une erreur non récupérable est survenue"
	End Sub

	Private Sub m_NeroApp_OnNonEmptyCDRW(ByRef Response As NEROLib.NERO_RESPONSE) Handles m_NeroApp.OnNonEmptyCDRW
		strMessages = strMessages & "CD-RW not empty!" & Chr(13) & Chr(10)
		edtMessages.Text = strMessages
		lb_NeroAppStatus.Text = "Le CD-RW n'est pas vide !"
		' A non-empty rewritable disc makes Nero exit the job rather than continue. The user is
		' told through the log and the status label.
		Response = NEROLib.NERO_RESPONSE.NERO_RETURN_EXIT
	End Sub


	Private Sub m_NeroApp_OnRestart() Handles m_NeroApp.OnRestart
		strMessages = strMessages & "The system is being restarted." & Chr(13) & Chr(10)
		lb_NeroAppStatus.Text = "L'application de gravage vient de démarrer et elle est prête."
		edtMessages.Text = strMessages
	End Sub


	Private Sub m_NeroApp_OnWaitCD(ByRef WaitCD As NEROLib.NERO_WAITCD_TYPE, ByRef WaitCDLocalizedText As String) Handles m_NeroApp.OnWaitCD
		' The localized prompt text from Nero is logged as received.
		strMessages = strMessages & WaitCDLocalizedText & Chr(13) & Chr(10)
		lb_NeroAppStatus.Text = "Attente de CD"
		edtMessages.Text = strMessages
	End Sub

	Private Sub m_NeroApp_OnWaitCDDone() Handles m_NeroApp.OnWaitCDDone
		strMessages = strMessages & "Done waiting for CD." & Chr(13) & Chr(10)
		lb_NeroAppStatus.Text = "Fin d'attente de CD"
		edtMessages.Text = strMessages
	End Sub

	Private Sub m_NeroApp_OnWaitCDMediaInfo(ByRef LastDetectedMedia As NEROLib.NERO_MEDIA_TYPE, ByRef LastDetectedMediaName As String, ByRef RequestedMedia As NEROLib.NERO_MEDIA_TYPE, ByRef RequestedMediaName As String) Handles m_NeroApp.OnWaitCDMediaInfo
		' Logs and shows the requested media name. The last detected media arguments are not used.
		strMessages = strMessages & "Waiting for a particular media type:" & Chr(13) & Chr(10)
		strMessages = strMessages & RequestedMediaName & Chr(13) & Chr(10)
		lb_NeroAppStatus.Text = "Attente de CD de type " & RequestedMediaName
		edtMessages.Text = strMessages
	End Sub

	Private Sub m_NeroApp_OnWaitCDReminder() Handles m_NeroApp.OnWaitCDReminder
		strMessages = strMessages & "Still waiting for CD..." & Chr(13) & Chr(10)
		lb_NeroAppStatus.Text = "Toujours en attente de CD ... "
		edtMessages.Text = strMessages
	End Sub

	Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		' Stops itself before closing, so it fires only once per start.
		Timer1.Stop()

		Timer1.Enabled = False

		Me.Close()
	End Sub

#End Region

End Class
