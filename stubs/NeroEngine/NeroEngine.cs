// Stand-in for the Nero burning engine, a device program that cannot run here. It offers one
// recorder whose disc is a folder: the AWG_NERO_DISC environment variable names it, else
// "awg-nero-disc" in the temp directory. A burn copies the ISO track's folder tree onto it and an
// erase empties it, raising the events a real job raises. Members AWG does not call throw
// NotSupportedException.
namespace NEROLib
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.IO;
    using System.Runtime.InteropServices;

    [ProgId("Nero.Nero"), ComVisible(true)]
    public class NeroClass : Nero
    {
        private readonly NeroDriveClass m_Drive;

        public NeroClass()
        {
            m_Drive = new NeroDriveClass(this);
        }

        internal string Log = "";
        internal string Last = "";

        internal void AddLog(string sLine)
        {
            Log += sLine + "\r\n";
            Last = sLine;
        }

        /// <summary>
        /// The media type argument is ignored, and the list always holds just the one simulated
        /// drive, whereas the real engine lists the recorders attached to the machine.
        /// </summary>
        public NeroDrives GetDrives(NERO_MEDIA_TYPE lVal) { return new NeroDrivesClass(m_Drive); }
        public void ClearErrors() { Log = ""; Last = ""; }
        /// <summary>
        /// Abort only sets a flag, and the burn loop checks that flag before each file copy. It
        /// therefore has no effect on an erase, and during a burn it takes hold between files
        /// rather than in the middle of a write.
        /// </summary>
        public void Abort() { m_Drive.AbortRequested = true; }
        public string LastError { get { return Last; } }
        public string ErrorLog { get { return Log; } }

        public void APIVersion(ref short pmajhi, ref short pmajlo, ref short pminhi, ref short pminlo) { throw new NotSupportedException(); }
        public NeroCDInfo GetDiscImageInfo(string bstrImageFilename) { throw new NotSupportedException(); }
        public void EnableDriveChangeCallback(bool bEnable) { throw new NotSupportedException(); }
        public INeroFileSystemBlockWriter CreateBlockAccessFromImage(string Filename, ImageAccessMode ImageAccessMode) { throw new NotSupportedException(); }
        public string LanguageFile { get { throw new NotSupportedException(); } set { throw new NotSupportedException(); } }
        public bool EnableOverburn { get { throw new NotSupportedException(); } set { throw new NotSupportedException(); } }
        public int OverburnSize { get { throw new NotSupportedException(); } set { throw new NotSupportedException(); } }
        public string this[NERO_MEDIA_TYPE lVal] { get { throw new NotSupportedException(); } }
        public int WriteBufferSize { set { throw new NotSupportedException(); } }
        public string RuntimeLanguageFile { set { throw new NotSupportedException(); } }

        public event _INeroEvents_OnDriveStatusChangedEventHandler OnDriveStatusChanged;
        public event _INeroEvents_OnWaitCDMediaInfoEventHandler OnWaitCDMediaInfo;
        public event _INeroEvents_OnNonEmptyCDRWEventHandler OnNonEmptyCDRW;
        public event _INeroEvents_OnFileSelImageEventHandler OnFileSelImage;
        public event _INeroEvents_OnAudioProblemsEventHandler OnAudioProblems;
        public event _INeroEvents_OnWaitCDDoneEventHandler OnWaitCDDone;
        public event _INeroEvents_OnWaitCDReminderEventHandler OnWaitCDReminder;
        public event _INeroEvents_OnWaitCDEventHandler OnWaitCD;
        public event _INeroEvents_OnMegaFatalEventHandler OnMegaFatal;
        public event _INeroEvents_OnNoTrackFoundEventHandler OnNoTrackFound;
        public event _INeroEvents_OnCopyFullRiskEventHandler OnCopyFullRisk;
        public event _INeroEvents_OnCopyQualityLossEventHandler OnCopyQualityLoss;
        public event _INeroEvents_OnOverburnEventHandler OnOverburn;
        public event _INeroEvents_OnSettingsRestartEventHandler OnSettingsRestart;
        public event _INeroEvents_OnRestartEventHandler OnRestart;
        public event _INeroEvents_OnAutoInsertRestartEventHandler OnAutoInsertRestart;
        public event _INeroEvents_OnDisconnectEventHandler OnDisconnect;
        public event _INeroEvents_OnDisconnectRestartEventHandler OnDisconnectRestart;
        public event _INeroEvents_OnAutoInsertEventHandler OnAutoInsert;
    }

    public class NeroDrivesClass : NeroDrives, IEnumerable
    {
        private readonly INeroDrive[] m_Drives;

        internal NeroDrivesClass(params INeroDrive[] aDrives) { m_Drives = aDrives; }

        public INeroDrive Item(int Index) { return m_Drives[Index]; }
        public IEnumerator GetEnumerator() { return m_Drives.GetEnumerator(); }
    }

    public class NeroDriveClass : NeroDrive
    {
        private readonly NeroClass m_Nero;
        internal bool AbortRequested;

        internal NeroDriveClass(NeroClass oNero) { m_Nero = oNero; }

        /// <summary>
        /// The folder that stands for the disc in the recorder.
        /// </summary>
        internal static string DiscFolder
        {
            get { return Environment.GetEnvironmentVariable("AWG_NERO_DISC") ?? Path.Combine(Path.GetTempPath(), "awg-nero-disc"); }
        }

        public string DeviceName { get { return "Graveur AWG (disque simulé)"; } }
        public string DriveLetter { get { return "R"; } }

        private void Log(string sLine)
        {
            m_Nero.AddLog(sLine);
            NERO_TEXT_TYPE t = NERO_TEXT_TYPE.NERO_TEXT_INFO;
            if (OnAddLogLine != null) OnAddLogLine(ref t, ref sLine);
        }

        private void Phase(NERO_MAJOR_PHASE p)
        {
            if (OnMajorPhase != null) OnMajorPhase(ref p);
        }

        /// <summary>
        /// Only the ISO track's folder tree is used. Artist, CDExtra, AudioTracks, CDStamp, Flags,
        /// Speed and type are all ignored, so no audio tracks are written and no burn option has
        /// any effect, unlike a real burn onto a disc. The whole job runs on the calling thread and
        /// raises all its events before returning.
        /// </summary>
        public void BurnIsoAudioCD(string Artist, string Title, bool CDExtra, INeroISOTrack ISOTrack, NeroAudioTracks AudioTracks, NeroCDStamp CDStamp, NERO_BURN_FLAGS Flags, int Speed, NERO_MEDIA_TYPE type)
        {
            AbortRequested = false;
            var aFiles = new List<KeyValuePair<string, string>>();
            Collect((NeroFolderClass)ISOTrack.RootFolder, DiscFolder, aFiles);
            Log("Gravure de « " + Title + " » sur " + DiscFolder);
            Phase(NERO_MAJOR_PHASE.NERO_PHASE_START_WRITE);
            NERO_BURN_ERROR result = NERO_BURN_ERROR.NERO_BURN_OK;
            for (int i = 0; i < aFiles.Count; i++)
            {
                if (AbortRequested)
                {
                    result = NERO_BURN_ERROR.NERO_BURN_USER_ABORT;
                    break;
                }
                Directory.CreateDirectory(Path.GetDirectoryName(aFiles[i].Value));
                File.Copy(aFiles[i].Key, aFiles[i].Value, true);
                int iPercent = (i + 1) * 100 / aFiles.Count;
                bool bAbort = false;
                if (OnProgress != null) OnProgress(ref iPercent, ref bAbort);
                if (bAbort) AbortRequested = true;
            }
            if (result == NERO_BURN_ERROR.NERO_BURN_OK)
            {
                Log(aFiles.Count + " fichier(s) écrit(s).");
                Phase(NERO_MAJOR_PHASE.NERO_PHASE_DONE_WRITE);
            }
            else
            {
                Log("Gravure annulée.");
                Phase(NERO_MAJOR_PHASE.NERO_PHASE_ABORT_WRITE);
            }
            if (OnDoneBurn != null) OnDoneBurn(ref result);
        }

        private static void Collect(NeroFolderClass oFolder, string sTarget, List<KeyValuePair<string, string>> aFiles)
        {
            foreach (NeroFileClass oFile in oFolder.FileList)
                aFiles.Add(new KeyValuePair<string, string>(oFile.SourceFilePath, Path.Combine(sTarget, oFile.Name)));
            foreach (NeroFolderClass oSub in oFolder.FolderList)
                Collect(oSub, Path.Combine(sTarget, oSub.Name), aFiles);
        }

        /// <summary>
        /// Quick is ignored and the result is always 0. Erasing only deletes the folder's contents,
        /// and a missing folder is not treated as an error: OnDoneErase still reports success.
        /// </summary>
        public int EraseCDRW(bool Quick)
        {
            DirectoryInfo oDisc = new DirectoryInfo(DiscFolder);
            if (oDisc.Exists)
            {
                foreach (FileInfo f in oDisc.GetFiles()) f.Delete();
                foreach (DirectoryInfo d in oDisc.GetDirectories()) d.Delete(true);
            }
            Log("Disque effacé.");
            bool bOk = true;
            if (OnDoneErase != null) OnDoneErase(ref bOk);
            return 0;
        }

        public string HostAdapterName { get { throw new NotSupportedException(); } }
        public int HostAdapterNo { get { throw new NotSupportedException(); } }
        public int DeviceID { get { throw new NotSupportedException(); } }
        public NERO_SCSI_DEVTYPE DevType { get { throw new NotSupportedException(); } }
        public NERO_CAPABILITIES Capabilities { get { throw new NotSupportedException(); } }
        public NeroSpeeds ReadSpeeds { get { throw new NotSupportedException(); } }
        public NeroSpeeds WriteSpeeds { get { throw new NotSupportedException(); } }
        public bool DeviceReady { get { throw new NotSupportedException(); } }
        int INeroDrive.this[bool Quick] { get { throw new NotSupportedException(); } }
        public string BufUnderrunProtName { get { throw new NotSupportedException(); } }
        public int MandatoryBUPSpeed { get { throw new NotSupportedException(); } }
        public int MediaSupport { get { throw new NotSupportedException(); } }
        public int DriveBufferSize { get { throw new NotSupportedException(); } }
        public NeroSpeeds get_AvailableSpeeds(NERO_ACCESSTYPE accessType, NERO_MEDIA_TYPE nmt) { throw new NotSupportedException(); }
        public void EjectCD() { throw new NotSupportedException(); }
        public void LoadCD() { throw new NotSupportedException(); }
        public void DAE(int TrackStartBlock, int TrackLengthInBlocks, string Filename, int Speed) { throw new NotSupportedException(); }
        public void CDInfo(NERO_CDINFO_FLAGS Flags) { throw new NotSupportedException(); }
        public void BurnVideoCD(NeroVideoItems VideoItems, bool SuperVideoCD, string TempPath, INeroISOTrack ISOTrack, NERO_BURN_FLAGS Flags, int Speed) { throw new NotSupportedException(); }
        public void BurnImage(string ImageFilename, NERO_BURN_FLAGS Flags, int Speed) { throw new NotSupportedException(); }
        public void ImportIsoTrack(int TrackNumber, NERO_IMPORT_ISO_TRACK_FLAGS dwFlags) { throw new NotSupportedException(); }
        public void BurnFreestyleCD(NeroFileSystemDescContainer pContent, string Artist, string Title, bool CDExtra, INeroISOTrack ISOTrack, NeroFreestyleTracks FreestyleTracks, NeroCDStamp CDStamp, NERO_BURN_FLAGS Flags, int Speed, NERO_MEDIA_TYPE type) { throw new NotSupportedException(); }
        public void BurnFileSystemContent(NeroFileSystemDescContainer pContent, NERO_BURN_FLAGS Flags, int Speed, NERO_MEDIA_TYPE type) { throw new NotSupportedException(); }
        public void WaitForMedia(NERO_MEDIA_TYPE MediaType, NERO_BURN_FLAGS BurnFlags, NeroCDStamp pCDStamp) { throw new NotSupportedException(); }
        public void SetDeviceOption(NERO_DEVICE_OPTION deviceOption, object varOption) { throw new NotSupportedException(); }
        public object GetDeviceOption(NERO_DEVICE_OPTION deviceOption) { throw new NotSupportedException(); }
        public NERO_DRIVE_ERROR UpdateDeviceInfo(NERO_MEDIA_TYPE MediaType) { throw new NotSupportedException(); }
        public int EraseDisc(bool Quick, NERO_ERASE_MODE eraseMode) { throw new NotSupportedException(); }
        public void EnableStatusCallback(NERO_DRIVESTATUS_TYPE driveStatus, bool bEnable) { throw new NotSupportedException(); }
        public NeroFileSystemBlock CreateBlockReader(AccessMode AccessMode) { throw new NotSupportedException(); }
        public INeroFileSystemBlockWriter CreateBlockWriter(AccessMode AccessMode) { throw new NotSupportedException(); }

        public event _INeroDriveEvents_OnDoneCDInfoEventHandler OnDoneCDInfo;
        public event _INeroDriveEvents_OnAddLogLineEventHandler OnAddLogLine;
        public event _INeroDriveEvents_OnDoneBurnEventHandler OnDoneBurn;
        public event _INeroDriveEvents_OnDoneWaitForMediaEventHandler OnDoneWaitForMedia;
        public event _INeroDriveEvents_OnProgressEventHandler OnProgress;
        public event _INeroDriveEvents_OnSetPhaseEventHandler OnSetPhase;
        public event _INeroDriveEvents_OnMajorPhaseEventHandler OnMajorPhase;
        public event _INeroDriveEvents_OnDoneEraseEventHandler OnDoneErase;
    }

    public class NeroISOTrackClass : NeroISOTrack
    {
        public string Name { get; set; }
        public string Publisher { get; set; }
        public string VolumeSet { get; set; }
        public string Application { get; set; }
        public string DataPreparer { get; set; }
        public NERO_BURN_OPTIONS BurnOptions { get; set; }
        public NeroFolder RootFolder { get; set; }
    }

    public class NeroFolderClass : NeroFolder, NeroFolders, NeroFiles
    {
        internal readonly List<NeroFolder> FolderList = new List<NeroFolder>();
        internal readonly List<NeroFile> FileList = new List<NeroFile>();

        public string Name { get; set; }
        public NeroFolders Folders { get { return this; } }
        public NeroFiles Files { get { return this; } }
        void NeroFolders.Add(NeroFolder pNewVal) { FolderList.Add(pNewVal); }
        void NeroFiles.Add(NeroFile pNewVal) { FileList.Add(pNewVal); }
    }

    public class NeroFileClass : NeroFile
    {
        public string Name { get; set; }
        public string SourceFilePath { get; set; }
    }
}
