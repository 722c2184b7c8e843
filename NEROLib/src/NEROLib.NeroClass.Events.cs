/*
 * Declares the nineteen events of _INeroEvents_Event on NeroClass as virtual extern, so += and -=
 * run accessors the runtime supplies for the COM object rather than updating a delegate field of
 * this class. Each event uses the delegate declared for the callback of the same name.
 */
namespace NEROLib {


    /// <summary>
    /// The events of _INeroEvents_Event; like the members of the first part, they are carried out
    /// by the COM object.
    /// </summary>
    public partial class NeroClass {

        public virtual extern event _INeroEvents_OnDriveStatusChangedEventHandler OnDriveStatusChanged;
        public virtual extern event _INeroEvents_OnWaitCDMediaInfoEventHandler OnWaitCDMediaInfo;
        /// <summary>
        /// OnNonEmptyCDRW, OnOverburn and several other events take NERO_RESPONSE by ref, so a
        /// handler answers by assigning to Response.
        /// </summary>
        public virtual extern event _INeroEvents_OnNonEmptyCDRWEventHandler OnNonEmptyCDRW;
        public virtual extern event _INeroEvents_OnFileSelImageEventHandler OnFileSelImage;
        public virtual extern event _INeroEvents_OnAudioProblemsEventHandler OnAudioProblems;
        public virtual extern event _INeroEvents_OnWaitCDDoneEventHandler OnWaitCDDone;
        public virtual extern event _INeroEvents_OnWaitCDReminderEventHandler OnWaitCDReminder;
        public virtual extern event _INeroEvents_OnWaitCDEventHandler OnWaitCD;
        public virtual extern event _INeroEvents_OnMegaFatalEventHandler OnMegaFatal;
        public virtual extern event _INeroEvents_OnNoTrackFoundEventHandler OnNoTrackFound;
        public virtual extern event _INeroEvents_OnCopyFullRiskEventHandler OnCopyFullRisk;
        public virtual extern event _INeroEvents_OnCopyQualityLossEventHandler OnCopyQualityLoss;
        public virtual extern event _INeroEvents_OnOverburnEventHandler OnOverburn;
        public virtual extern event _INeroEvents_OnSettingsRestartEventHandler OnSettingsRestart;
        public virtual extern event _INeroEvents_OnRestartEventHandler OnRestart;
        public virtual extern event _INeroEvents_OnAutoInsertRestartEventHandler OnAutoInsertRestart;
        public virtual extern event _INeroEvents_OnDisconnectEventHandler OnDisconnect;
        public virtual extern event _INeroEvents_OnDisconnectRestartEventHandler OnDisconnectRestart;
        public virtual extern event _INeroEvents_OnAutoInsertEventHandler OnAutoInsert;
    }
}
