/*
 * Bridges COM events to .NET delegates: the sealed class implements the _INeroEvents interface,
 * and each event method checks its matching public delegate field and calls it with the same
 * arguments when one is assigned. All fields start null, so an event with no handler is dropped
 * with no effect. Parameters passed by ref let a handler write values, such as a NERO_RESPONSE or
 * a replacement string, back to the COM caller. The m_dwCookie field sits alongside the delegates,
 * but this class only sets it to 0 in the constructor.
 */
namespace NEROLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// ClassInterfaceType.None stops a class interface from being generated, so COM clients reach
    /// this object only through the interfaces it implements, here _INeroEvents.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _INeroEvents_SinkHelper : _INeroEvents
    {
        /// <summary>
        /// Each m_On...Delegate field is public so code outside the class can assign or combine
        /// handlers directly. A null field makes the matching event method a no-op.
        /// </summary>
        public _INeroEvents_OnDriveStatusChangedEventHandler m_OnDriveStatusChangedDelegate;

        public _INeroEvents_OnWaitCDMediaInfoEventHandler m_OnWaitCDMediaInfoDelegate;

        public _INeroEvents_OnNonEmptyCDRWEventHandler m_OnNonEmptyCDRWDelegate;

        public _INeroEvents_OnFileSelImageEventHandler m_OnFileSelImageDelegate;

        public _INeroEvents_OnAudioProblemsEventHandler m_OnAudioProblemsDelegate;

        public _INeroEvents_OnWaitCDDoneEventHandler m_OnWaitCDDoneDelegate;

        public _INeroEvents_OnWaitCDReminderEventHandler m_OnWaitCDReminderDelegate;

        public _INeroEvents_OnWaitCDEventHandler m_OnWaitCDDelegate;

        public _INeroEvents_OnMegaFatalEventHandler m_OnMegaFatalDelegate;

        public _INeroEvents_OnNoTrackFoundEventHandler m_OnNoTrackFoundDelegate;

        public _INeroEvents_OnCopyFullRiskEventHandler m_OnCopyFullRiskDelegate;

        public _INeroEvents_OnCopyQualityLossEventHandler m_OnCopyQualityLossDelegate;

        public _INeroEvents_OnOverburnEventHandler m_OnOverburnDelegate;

        public _INeroEvents_OnSettingsRestartEventHandler m_OnSettingsRestartDelegate;

        public _INeroEvents_OnRestartEventHandler m_OnRestartDelegate;

        public _INeroEvents_OnAutoInsertRestartEventHandler m_OnAutoInsertRestartDelegate;

        public _INeroEvents_OnDisconnectEventHandler m_OnDisconnectDelegate;

        public _INeroEvents_OnDisconnectRestartEventHandler m_OnDisconnectRestartDelegate;

        public _INeroEvents_OnAutoInsertEventHandler m_OnAutoInsertDelegate;

        /// <summary>
        /// Holds a cookie value next to the delegates. Within this class it is only set to 0, by
        /// the constructor.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// UnmanagedType.U4 marshals the enum as a 4-byte unsigned integer. Drive and
        /// PreviousStatus are passed by value, so a handler cannot send changes to them back.
        /// </summary>
        public void OnDriveStatusChanged(int Drive, int PreviousStatus, [MarshalAs(UnmanagedType.U4)] NERO_DRIVECHANGE_RESULT Status)
        {
            if (this.m_OnDriveStatusChangedDelegate != null)
            {
                this.m_OnDriveStatusChangedDelegate(Drive, PreviousStatus, Status);
                return;
            }
        }

        /// <summary>
        /// All four arguments are ref, with the strings marshaled as BSTRs, so a handler can change
        /// the current and future media type and text for the caller. With no handler, the caller
        /// gets its own values back unchanged.
        /// </summary>
        public void OnWaitCDMediaInfo([MarshalAs(UnmanagedType.U4)] ref NERO_MEDIA_TYPE MediaType, [MarshalAs(UnmanagedType.BStr)] ref string MediaText, [MarshalAs(UnmanagedType.U4)] ref NERO_MEDIA_TYPE FutureMediaType, [MarshalAs(UnmanagedType.BStr)] ref string FutureMediaText)
        {
            if (this.m_OnWaitCDMediaInfoDelegate != null)
            {
                this.m_OnWaitCDMediaInfoDelegate(ref MediaType, ref MediaText, ref FutureMediaType, ref FutureMediaText);
                return;
            }
        }

        /// <summary>
        /// The handler chooses the reply by assigning Response. If no delegate is set, Response
        /// keeps whatever value the COM caller passed in.
        /// </summary>
        public void OnNonEmptyCDRW([MarshalAs(UnmanagedType.U4)] ref NERO_RESPONSE Response)
        {
            if (this.m_OnNonEmptyCDRWDelegate != null)
            {
                this.m_OnNonEmptyCDRWDelegate(ref Response);
                return;
            }
        }

        /// <summary>
        /// File is a BSTR passed by ref, so a string the handler assigns is marshaled back to the
        /// caller in place of the original.
        /// </summary>
        public void OnFileSelImage([MarshalAs(UnmanagedType.BStr)] ref string File)
        {
            if (this.m_OnFileSelImageDelegate != null)
            {
                this.m_OnFileSelImageDelegate(ref File);
                return;
            }
        }

        /// <summary>
        /// Both Problem and Response are ref, so the handler can read the reported problem and set
        /// a response in the same call.
        /// </summary>
        public void OnAudioProblems([MarshalAs(UnmanagedType.U4)] ref NERO_AUDIO_PROBLEMS Problem, [MarshalAs(UnmanagedType.U4)] ref NERO_RESPONSE Response)
        {
            if (this.m_OnAudioProblemsDelegate != null)
            {
                this.m_OnAudioProblemsDelegate(ref Problem, ref Response);
                return;
            }
        }

        /// <summary>
        /// Events with no parameters only signal that something happened; nothing is written back
        /// to the caller.
        /// </summary>
        public void OnWaitCDDone()
        {
            if (this.m_OnWaitCDDoneDelegate != null)
            {
                this.m_OnWaitCDDoneDelegate();
                return;
            }
        }

        public void OnWaitCDReminder()
        {
            if (this.m_OnWaitCDReminderDelegate != null)
            {
                this.m_OnWaitCDReminderDelegate();
                return;
            }
        }

        /// <summary>
        /// Type and Text are both ref; a handler may read or replace either before control returns
        /// to the COM caller.
        /// </summary>
        public void OnWaitCD([MarshalAs(UnmanagedType.U4)] ref NERO_WAITCD_TYPE Type, [MarshalAs(UnmanagedType.BStr)] ref string Text)
        {
            if (this.m_OnWaitCDDelegate != null)
            {
                this.m_OnWaitCDDelegate(ref Type, ref Text);
                return;
            }
        }

        /// <summary>
        /// Forwards only the signal; any reaction is left entirely to the assigned delegate.
        /// </summary>
        public void OnMegaFatal()
        {
            if (this.m_OnMegaFatalDelegate != null)
            {
                this.m_OnMegaFatalDelegate();
                return;
            }
        }

        public void OnNoTrackFound()
        {
            if (this.m_OnNoTrackFoundDelegate != null)
            {
                this.m_OnNoTrackFoundDelegate();
                return;
            }
        }

        /// <summary>
        /// Like the other NERO_RESPONSE events, the handler's assignment to Response is what the
        /// caller receives. An unassigned delegate leaves the incoming value as the answer.
        /// </summary>
        public void OnCopyFullRisk([MarshalAs(UnmanagedType.U4)] ref NERO_RESPONSE Response)
        {
            if (this.m_OnCopyFullRiskDelegate != null)
            {
                this.m_OnCopyFullRiskDelegate(ref Response);
                return;
            }
        }

        public void OnCopyQualityLoss([MarshalAs(UnmanagedType.U4)] ref NERO_RESPONSE Response)
        {
            if (this.m_OnCopyQualityLossDelegate != null)
            {
                this.m_OnCopyQualityLossDelegate(ref Response);
                return;
            }
        }

        public void OnOverburn([MarshalAs(UnmanagedType.U4)] ref NERO_RESPONSE Response)
        {
            if (this.m_OnOverburnDelegate != null)
            {
                this.m_OnOverburnDelegate(ref Response);
                return;
            }
        }

        /// <summary>
        /// The handler's reply is returned through Response.
        /// </summary>
        public void OnSettingsRestart([MarshalAs(UnmanagedType.U4)] ref NERO_RESPONSE Response)
        {
            if (this.m_OnSettingsRestartDelegate != null)
            {
                this.m_OnSettingsRestartDelegate(ref Response);
                return;
            }
        }

        public void OnRestart()
        {
            if (this.m_OnRestartDelegate != null)
            {
                this.m_OnRestartDelegate();
                return;
            }
        }

        public void OnAutoInsertRestart()
        {
            if (this.m_OnAutoInsertRestartDelegate != null)
            {
                this.m_OnAutoInsertRestartDelegate();
                return;
            }
        }

        /// <summary>
        /// The handler sets Response to answer the caller. Without a handler, the caller's own
        /// value comes back.
        /// </summary>
        public void OnDisconnect([MarshalAs(UnmanagedType.U4)] ref NERO_RESPONSE Response)
        {
            if (this.m_OnDisconnectDelegate != null)
            {
                this.m_OnDisconnectDelegate(ref Response);
                return;
            }
        }

        public void OnDisconnectRestart([MarshalAs(UnmanagedType.U4)] ref NERO_RESPONSE Response)
        {
            if (this.m_OnDisconnectRestartDelegate != null)
            {
                this.m_OnDisconnectRestartDelegate(ref Response);
                return;
            }
        }

        /// <summary>
        /// Same forwarding pattern as the other NERO_RESPONSE events: a handler's value in Response
        /// is marshaled back, and a null delegate leaves it untouched.
        /// </summary>
        public void OnAutoInsert([MarshalAs(UnmanagedType.U4)] ref NERO_RESPONSE Response)
        {
            if (this.m_OnAutoInsertDelegate != null)
            {
                this.m_OnAutoInsertDelegate(ref Response);
                return;
            }
        }

        /// <summary>
        /// Internal, so only code in this assembly can create the sink. The new sink starts with no
        /// handlers and a cookie of 0, so every event is ignored until a delegate is assigned.
        /// </summary>
        internal _INeroEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_OnDriveStatusChangedDelegate = null;
            this.m_OnWaitCDMediaInfoDelegate = null;
            this.m_OnNonEmptyCDRWDelegate = null;
            this.m_OnFileSelImageDelegate = null;
            this.m_OnAudioProblemsDelegate = null;
            this.m_OnWaitCDDoneDelegate = null;
            this.m_OnWaitCDReminderDelegate = null;
            this.m_OnWaitCDDelegate = null;
            this.m_OnMegaFatalDelegate = null;
            this.m_OnNoTrackFoundDelegate = null;
            this.m_OnCopyFullRiskDelegate = null;
            this.m_OnCopyQualityLossDelegate = null;
            this.m_OnOverburnDelegate = null;
            this.m_OnSettingsRestartDelegate = null;
            this.m_OnRestartDelegate = null;
            this.m_OnAutoInsertRestartDelegate = null;
            this.m_OnDisconnectDelegate = null;
            this.m_OnDisconnectRestartDelegate = null;
            this.m_OnAutoInsertDelegate = null;
        }
    }
}
