// The GUIDs in this file are new ones taken for this library; they are not the type library's.
namespace NEROLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Source interface of the Nero object, implemented by _INeroEvents_SinkHelper.
    /// </summary>
    [ComImport, Guid("FF99F134-91F7-4DDB-B9A1-F24649C479A8"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _INeroEvents
    {
        /// <summary>
        /// OnDriveStatusChanged is the one callback here whose arguments go by value, so a handler
        /// can read the drive and its statuses but cannot hand an answer back. Status crosses as a
        /// 32-bit unsigned integer (U4), as every enum argument in this interface does.
        /// </summary>
        void OnDriveStatusChanged(int Drive, int PreviousStatus, [MarshalAs(UnmanagedType.U4)] NERO_DRIVECHANGE_RESULT Status);
        /// <summary>
        /// All four arguments are ref, so a handler may overwrite the media types and texts, and
        /// the new values travel back to the COM caller, the strings as BSTRs.
        /// </summary>
        void OnWaitCDMediaInfo([MarshalAs(UnmanagedType.U4)] ref NERO_MEDIA_TYPE MediaType, [MarshalAs(UnmanagedType.BStr)] ref string MediaText, [MarshalAs(UnmanagedType.U4)] ref NERO_MEDIA_TYPE FutureMediaType, [MarshalAs(UnmanagedType.BStr)] ref string FutureMediaText);
        /// <summary>
        /// NERO_RESPONSE goes by ref here and in OnAudioProblems, OnCopyFullRisk,
        /// OnCopyQualityLoss, OnOverburn, OnSettingsRestart, OnDisconnect, OnDisconnectRestart and
        /// OnAutoInsert. Whatever value the handler leaves in Response is what goes back to the
        /// caller.
        /// </summary>
        void OnNonEmptyCDRW([MarshalAs(UnmanagedType.U4)] ref NERO_RESPONSE Response);
        /// <summary>
        /// File is a ref BSTR, so the handler can replace the string and the replacement is
        /// returned to the caller.
        /// </summary>
        void OnFileSelImage([MarshalAs(UnmanagedType.BStr)] ref string File);
        void OnAudioProblems([MarshalAs(UnmanagedType.U4)] ref NERO_AUDIO_PROBLEMS Problem, [MarshalAs(UnmanagedType.U4)] ref NERO_RESPONSE Response);
        /// <summary>
        /// OnWaitCDDone, OnWaitCDReminder, OnMegaFatal, OnNoTrackFound, OnRestart and
        /// OnAutoInsertRestart take no arguments, so they only notify and carry nothing back.
        /// </summary>
        void OnWaitCDDone();
        void OnWaitCDReminder();
        void OnWaitCD([MarshalAs(UnmanagedType.U4)] ref NERO_WAITCD_TYPE Type, [MarshalAs(UnmanagedType.BStr)] ref string Text);
        void OnMegaFatal();
        void OnNoTrackFound();
        void OnCopyFullRisk([MarshalAs(UnmanagedType.U4)] ref NERO_RESPONSE Response);
        void OnCopyQualityLoss([MarshalAs(UnmanagedType.U4)] ref NERO_RESPONSE Response);
        void OnOverburn([MarshalAs(UnmanagedType.U4)] ref NERO_RESPONSE Response);
        void OnSettingsRestart([MarshalAs(UnmanagedType.U4)] ref NERO_RESPONSE Response);
        void OnRestart();
        void OnAutoInsertRestart();
        void OnDisconnect([MarshalAs(UnmanagedType.U4)] ref NERO_RESPONSE Response);
        void OnDisconnectRestart([MarshalAs(UnmanagedType.U4)] ref NERO_RESPONSE Response);
        void OnAutoInsert([MarshalAs(UnmanagedType.U4)] ref NERO_RESPONSE Response);
    }

    /// <summary>
    /// Each delegate repeats the parameter list of the _INeroEvents method of the same name, ref
    /// modifiers included, but without MarshalAs attributes. Marshalling is declared once on the
    /// interface, and the delegate is an ordinary managed call, so changing one side's parameters
    /// without the other breaks the match.
    /// </summary>
    public delegate void _INeroEvents_OnDriveStatusChangedEventHandler(int Drive, int PreviousStatus, NERO_DRIVECHANGE_RESULT Status);
    public delegate void _INeroEvents_OnWaitCDMediaInfoEventHandler(ref NERO_MEDIA_TYPE MediaType, ref string MediaText, ref NERO_MEDIA_TYPE FutureMediaType, ref string FutureMediaText);
    public delegate void _INeroEvents_OnNonEmptyCDRWEventHandler(ref NERO_RESPONSE Response);
    public delegate void _INeroEvents_OnFileSelImageEventHandler(ref string File);
    public delegate void _INeroEvents_OnAudioProblemsEventHandler(ref NERO_AUDIO_PROBLEMS Problem, ref NERO_RESPONSE Response);
    public delegate void _INeroEvents_OnWaitCDDoneEventHandler();
    public delegate void _INeroEvents_OnWaitCDReminderEventHandler();
    public delegate void _INeroEvents_OnWaitCDEventHandler(ref NERO_WAITCD_TYPE Type, ref string Text);
    public delegate void _INeroEvents_OnMegaFatalEventHandler();
    public delegate void _INeroEvents_OnNoTrackFoundEventHandler();
    public delegate void _INeroEvents_OnCopyFullRiskEventHandler(ref NERO_RESPONSE Response);
    public delegate void _INeroEvents_OnCopyQualityLossEventHandler(ref NERO_RESPONSE Response);
    public delegate void _INeroEvents_OnOverburnEventHandler(ref NERO_RESPONSE Response);
    public delegate void _INeroEvents_OnSettingsRestartEventHandler(ref NERO_RESPONSE Response);
    public delegate void _INeroEvents_OnRestartEventHandler();
    public delegate void _INeroEvents_OnAutoInsertRestartEventHandler();
    public delegate void _INeroEvents_OnDisconnectEventHandler(ref NERO_RESPONSE Response);
    public delegate void _INeroEvents_OnDisconnectRestartEventHandler(ref NERO_RESPONSE Response);
    public delegate void _INeroEvents_OnAutoInsertEventHandler(ref NERO_RESPONSE Response);

    /// <summary>
    /// The .NET events of _INeroEvents, one for each of its callbacks.
    /// </summary>
    [ComVisible(false)]
    public interface _INeroEvents_Event
    {
        event _INeroEvents_OnDriveStatusChangedEventHandler OnDriveStatusChanged;
        event _INeroEvents_OnWaitCDMediaInfoEventHandler OnWaitCDMediaInfo;
        event _INeroEvents_OnNonEmptyCDRWEventHandler OnNonEmptyCDRW;
        event _INeroEvents_OnFileSelImageEventHandler OnFileSelImage;
        event _INeroEvents_OnAudioProblemsEventHandler OnAudioProblems;
        event _INeroEvents_OnWaitCDDoneEventHandler OnWaitCDDone;
        event _INeroEvents_OnWaitCDReminderEventHandler OnWaitCDReminder;
        event _INeroEvents_OnWaitCDEventHandler OnWaitCD;
        event _INeroEvents_OnMegaFatalEventHandler OnMegaFatal;
        event _INeroEvents_OnNoTrackFoundEventHandler OnNoTrackFound;
        event _INeroEvents_OnCopyFullRiskEventHandler OnCopyFullRisk;
        event _INeroEvents_OnCopyQualityLossEventHandler OnCopyQualityLoss;
        event _INeroEvents_OnOverburnEventHandler OnOverburn;
        event _INeroEvents_OnSettingsRestartEventHandler OnSettingsRestart;
        event _INeroEvents_OnRestartEventHandler OnRestart;
        event _INeroEvents_OnAutoInsertRestartEventHandler OnAutoInsertRestart;
        event _INeroEvents_OnDisconnectEventHandler OnDisconnect;
        event _INeroEvents_OnDisconnectRestartEventHandler OnDisconnectRestart;
        event _INeroEvents_OnAutoInsertEventHandler OnAutoInsert;
    }

    /// <summary>
    /// Source interface of a drive: the callbacks of its burn, erase and disc-info jobs.
    /// </summary>
    [ComImport, Guid("39C7F4AF-D37C-476E-B433-030206DA0EAA"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _INeroDriveEvents
    {
        /// <summary>
        /// OnDoneCDInfo is the only drive callback with a by-value argument. It hands over a
        /// NeroCDInfo interface, and the handler reads its read-only properties.
        /// </summary>
        void OnDoneCDInfo([MarshalAs(UnmanagedType.Interface)] NeroCDInfo pCDInfo);
        /// <summary>
        /// TextType and Text are both ref, the enum crossing as U4 and the text as a BSTR, so a
        /// handler's changes to either are returned to the caller.
        /// </summary>
        void OnAddLogLine([MarshalAs(UnmanagedType.U4)] ref NERO_TEXT_TYPE TextType, [MarshalAs(UnmanagedType.BStr)] ref string Text);
        /// <summary>
        /// StatusCode is a ref NERO_BURN_ERROR marshalled as U4, while OnDoneWaitForMedia and
        /// OnDoneErase report through a ref bool.
        /// </summary>
        void OnDoneBurn([MarshalAs(UnmanagedType.U4)] ref NERO_BURN_ERROR StatusCode);
        void OnDoneWaitForMedia(ref bool Success);
        /// <summary>
        /// Both arguments are ref. ProgressInPercent carries the current percentage in, and a
        /// handler that sets Abort passes the new bool back out to the caller.
        /// </summary>
        void OnProgress(ref int ProgressInPercent, ref bool Abort);
        void OnSetPhase([MarshalAs(UnmanagedType.BStr)] ref string Text);
        void OnMajorPhase([MarshalAs(UnmanagedType.U4)] ref NERO_MAJOR_PHASE phase);
        void OnDoneErase(ref bool Ok);
    }

    /// <summary>
    /// Like the _INeroEvents delegates, these repeat their callback's parameters and ref modifiers
    /// and leave marshalling to _INeroDriveEvents. pCDInfo alone is passed by value.
    /// </summary>
    public delegate void _INeroDriveEvents_OnDoneCDInfoEventHandler(NeroCDInfo pCDInfo);
    public delegate void _INeroDriveEvents_OnAddLogLineEventHandler(ref NERO_TEXT_TYPE TextType, ref string Text);
    public delegate void _INeroDriveEvents_OnDoneBurnEventHandler(ref NERO_BURN_ERROR StatusCode);
    public delegate void _INeroDriveEvents_OnDoneWaitForMediaEventHandler(ref bool Success);
    public delegate void _INeroDriveEvents_OnProgressEventHandler(ref int ProgressInPercent, ref bool Abort);
    public delegate void _INeroDriveEvents_OnSetPhaseEventHandler(ref string Text);
    public delegate void _INeroDriveEvents_OnMajorPhaseEventHandler(ref NERO_MAJOR_PHASE phase);
    public delegate void _INeroDriveEvents_OnDoneEraseEventHandler(ref bool Ok);

    /// <summary>
    /// Hidden from COM by ComVisible(false), this is the .NET event view of _INeroDriveEvents. Each
    /// event takes the name of one callback and the delegate declared for it, and NeroDrive
    /// inherits it alongside INeroDrive2.
    /// </summary>
    [ComVisible(false)]
    public interface _INeroDriveEvents_Event
    {
        event _INeroDriveEvents_OnDoneCDInfoEventHandler OnDoneCDInfo;
        event _INeroDriveEvents_OnAddLogLineEventHandler OnAddLogLine;
        event _INeroDriveEvents_OnDoneBurnEventHandler OnDoneBurn;
        event _INeroDriveEvents_OnDoneWaitForMediaEventHandler OnDoneWaitForMedia;
        event _INeroDriveEvents_OnProgressEventHandler OnProgress;
        event _INeroDriveEvents_OnSetPhaseEventHandler OnSetPhase;
        event _INeroDriveEvents_OnMajorPhaseEventHandler OnMajorPhase;
        event _INeroDriveEvents_OnDoneEraseEventHandler OnDoneErase;
    }
}
