/*
 * Declares the eight drive events on NeroDriveClass as virtual extern, so subscribing runs
 * accessors the runtime supplies for the COM object. Handlers report back through ref arguments,
 * such as Abort in OnProgress.
 */
namespace NEROLib {


    /// <summary>
    /// The events of _INeroDriveEvents_Event, raised by the COM object while a drive job runs.
    /// </summary>
    public partial class NeroDriveClass {

        public virtual extern event _INeroDriveEvents_OnDoneCDInfoEventHandler OnDoneCDInfo;
        public virtual extern event _INeroDriveEvents_OnAddLogLineEventHandler OnAddLogLine;
        public virtual extern event _INeroDriveEvents_OnDoneBurnEventHandler OnDoneBurn;
        public virtual extern event _INeroDriveEvents_OnDoneWaitForMediaEventHandler OnDoneWaitForMedia;
        public virtual extern event _INeroDriveEvents_OnProgressEventHandler OnProgress;
        public virtual extern event _INeroDriveEvents_OnSetPhaseEventHandler OnSetPhase;
        public virtual extern event _INeroDriveEvents_OnMajorPhaseEventHandler OnMajorPhase;
        public virtual extern event _INeroDriveEvents_OnDoneEraseEventHandler OnDoneErase;
    }
}
