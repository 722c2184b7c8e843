/*
 * Declares managed wrappers for the COM classes of a disc-burning type library, plus three of its
 * enumerations, so .NET code can work with drives, drive lists, partition data and file contents
 * through COM. Each class carries ComImport and a Guid, and its extern members have no managed
 * body: the runtime forwards every call to the COM object, marshalling strings as BSTRs, typed
 * objects as interface pointers and plain object parameters as VARIANTs. NeroDrivesClass hands out
 * INeroDrive objects by index or through foreach. NeroDriveClass exposes each drive operation
 * twice, as public virtual methods and as explicit INeroDrive members, and raises the events
 * declared by _INeroDriveEvents.
 */
namespace NEROLib {
    using System.Reflection;
    using System.Runtime.InteropServices;
    
    
    [ComImportAttribute()]
    [GuidAttribute("F3FBC8E7-93A3-11D4-8217-A85459000000")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [ComSourceInterfacesAttribute(typeof(NEROLib._INeroDriveEvents))]
    public partial class NeroDriveClass : INeroDrive2, NeroDrive, _INeroDriveEvents_Event, INeroDrive {
        /// <summary>
        /// DispId ties each public method to a dispatch member of the COM class, so these numbers
        /// must not change; this one returns a NeroSpeeds interface pointer for the given access
        /// and media type, wrapped as a managed object.
        /// </summary>
        [DispIdAttribute(16)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        public virtual extern NeroSpeeds get_AvailableSpeeds([InAttribute()] NERO_ACCESSTYPE accessType, [InAttribute()] NERO_MEDIA_TYPE nmt);
        
        [DispIdAttribute(17)]
        public virtual extern void EjectCD();
        
        [DispIdAttribute(18)]
        public virtual extern void LoadCD();
        
        /// <summary>
        /// No PreserveSig is set, so a failing HRESULT from any of these calls surfaces as a
        /// COMException; the int returned here is the COM return value, passed back with no managed
        /// check.
        /// </summary>
        [DispIdAttribute(19)]
        public virtual extern int EraseCDRW([InAttribute()] bool Quick);
        
        /// <summary>
        /// The start and length are block counts passed as 32-bit ints, and Filename crosses as a
        /// BSTR; with a void result, the caller only sees failure as an exception or through the
        /// drive's events.
        /// </summary>
        [DispIdAttribute(20)]
        public virtual extern void DAE([InAttribute()] int TrackStartBlock, [InAttribute()] int TrackLengthInBlocks, [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string Filename, [InAttribute()] int Speed);
        
        [DispIdAttribute(21)]
        public virtual extern void CDInfo([InAttribute()] NERO_CDINFO_FLAGS Flags);
        
        /// <summary>
        /// Interface-marshalled arguments go to COM as interface pointers, so a null VideoItems or
        /// ISOTrack reaches the COM side as a null pointer and the COM object decides what that
        /// means.
        /// </summary>
        [DispIdAttribute(22)]
        public virtual extern void BurnVideoCD([InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] NeroVideoItems VideoItems, [InAttribute()] bool SuperVideoCD, [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string TempPath, [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] INeroISOTrack ISOTrack, [InAttribute()] NERO_BURN_FLAGS Flags, [InAttribute()] int Speed);
        
        [DispIdAttribute(23)]
        public virtual extern void BurnImage([InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string ImageFilename, [InAttribute()] NERO_BURN_FLAGS Flags, [InAttribute()] int Speed);
        
        [DispIdAttribute(24)]
        public virtual extern void ImportIsoTrack([InAttribute()] int TrackNumber, [InAttribute()] NERO_IMPORT_ISO_TRACK_FLAGS dwFlags);
        
        /// <summary>
        /// Arguments are bound by position to the COM signature, so the order of these ten
        /// parameters must match the type library exactly.
        /// </summary>
        [DispIdAttribute(25)]
        public virtual extern void BurnFreestyleCD(
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] NeroFileSystemDescContainer pContent, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string Artist, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string Title, 
                    [InAttribute()] bool CDExtra, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] INeroISOTrack ISOTrack, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] NeroFreestyleTracks FreestyleTracks, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] NeroCDStamp CDStamp, 
                    [InAttribute()] NERO_BURN_FLAGS Flags, 
                    [InAttribute()] int Speed, 
                    [InAttribute()] NERO_MEDIA_TYPE type);
        
        [DispIdAttribute(26)]
        public virtual extern void BurnIsoAudioCD(
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string Artist, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string Title, 
                    [InAttribute()] bool CDExtra, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] INeroISOTrack ISOTrack, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] NeroAudioTracks AudioTracks, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] NeroCDStamp CDStamp, 
                    [InAttribute()] NERO_BURN_FLAGS Flags, 
                    [InAttribute()] int Speed, 
                    [InAttribute()] NERO_MEDIA_TYPE type);
        
        [DispIdAttribute(27)]
        public virtual extern void BurnFileSystemContent(
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] NeroFileSystemDescContainer pContent, 
                    [InAttribute()] NERO_BURN_FLAGS Flags, 
                    [InAttribute()] int Speed, 
                    [InAttribute()] NERO_MEDIA_TYPE type);
        
        [DispIdAttribute(28)]
        public virtual extern void WaitForMedia([InAttribute()] NERO_MEDIA_TYPE MediaType, [InAttribute()] NERO_BURN_FLAGS BurnFlags, [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] NeroCDStamp pCDStamp);
        
        /// <summary>
        /// The object parameter is marshalled as a VARIANT: for example, a boxed int goes as VT_I4,
        /// a bool as VT_BOOL and a string as VT_BSTR, so the managed type chosen decides what the
        /// COM side receives.
        /// </summary>
        [DispIdAttribute(29)]
        public virtual extern void SetDeviceOption([InAttribute()] NERO_DEVICE_OPTION deviceOption, [InAttribute()] [MarshalAsAttribute(UnmanagedType.Struct)] object varOption);
        
        /// <summary>
        /// The VARIANT returned is turned back into a boxed managed value, so callers must cast it
        /// to the type that the given option holds.
        /// </summary>
        [DispIdAttribute(30)]
        [return: MarshalAsAttribute(UnmanagedType.Struct)]
        public virtual extern object GetDeviceOption([InAttribute()] NERO_DEVICE_OPTION deviceOption);
        
        /// <summary>
        /// Returns the drive error code as a NERO_DRIVE_ERROR enum value rather than throwing for
        /// it, so callers have to inspect the result.
        /// </summary>
        [DispIdAttribute(31)]
        public virtual extern NERO_DRIVE_ERROR UpdateDeviceInfo([InAttribute()] NERO_MEDIA_TYPE MediaType);
        
        [DispIdAttribute(32)]
        public virtual extern int EraseDisc([InAttribute()] bool Quick, [InAttribute()] NERO_ERASE_MODE eraseMode);
        
        /// <summary>
        /// Switches delivery of one kind of drive status on or off; the status then reaches .NET
        /// handlers through the events this class sources.
        /// </summary>
        [DispIdAttribute(33)]
        public virtual extern void EnableStatusCallback([InAttribute()] NERO_DRIVESTATUS_TYPE driveStatus, [InAttribute()] bool bEnable);
        
        /// <summary>
        /// ComAliasName only records the type-library alias of the AccessMode parameter; each call
        /// returns a new NeroFileSystemBlock interface from COM.
        /// </summary>
        [DispIdAttribute(35)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        public virtual extern NeroFileSystemBlock CreateBlockReader([InAttribute()] [ComAliasNameAttribute("NEROLib.AccessMode")] AccessMode AccessMode);
        
        /// <summary>
        /// Same as CreateBlockReader, but returns an INeroFileSystemBlockWriter for the requested
        /// access mode.
        /// </summary>
        [DispIdAttribute(36)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        public virtual extern INeroFileSystemBlockWriter CreateBlockWriter([InAttribute()] [ComAliasNameAttribute("NEROLib.AccessMode")] AccessMode AccessMode);
        
        /// <summary>
        /// The explicit INeroDrive members that follow can only be reached through an INeroDrive
        /// reference, and the runtime routes them through that interface's slots rather than
        /// through the public methods above; all of these properties are read-only.
        /// </summary>
        extern string INeroDrive.DeviceName {
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            get;
        }
        
        extern string INeroDrive.HostAdapterName {
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            get;
        }
        
        extern int INeroDrive.HostAdapterNo {
            get;
        }
        
        extern int INeroDrive.DeviceID {
            get;
        }
        
        extern NERO_SCSI_DEVTYPE INeroDrive.DevType {
            get;
        }
        
        extern string INeroDrive.DriveLetter {
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            get;
        }
        
        extern NERO_CAPABILITIES INeroDrive.Capabilities {
            get;
        }
        
        extern NeroSpeeds INeroDrive.ReadSpeeds {
            [return: MarshalAsAttribute(UnmanagedType.Interface)]
            get;
        }
        
        extern NeroSpeeds INeroDrive.WriteSpeeds {
            [return: MarshalAsAttribute(UnmanagedType.Interface)]
            get;
        }
        
        extern bool INeroDrive.DeviceReady {
            get;
        }
        
        /// <summary>
        /// A read-only indexer keyed by a bool: reading drive[true] or drive[false] through an
        /// INeroDrive reference performs a COM property get with that flag.
        /// </summary>
        extern int INeroDrive.this[[InAttribute()] bool Quick] {
            get;
        }
        
        extern string INeroDrive.BufUnderrunProtName {
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            get;
        }
        
        extern int INeroDrive.MandatoryBUPSpeed {
            get;
        }
        
        extern int INeroDrive.MediaSupport {
            get;
        }
        
        extern int INeroDrive.DriveBufferSize {
            get;
        }
        
        /// <summary>
        /// These explicit methods repeat the signatures of the public methods above and must match
        /// INeroDrive's declaration exactly, or the class will not compile.
        /// </summary>
        extern void INeroDrive.EjectCD();
        
        extern void INeroDrive.LoadCD();
        
        extern int INeroDrive.EraseCDRW([InAttribute()] bool Quick);
        
        extern void INeroDrive.DAE([InAttribute()] int TrackStartBlock, [InAttribute()] int TrackLengthInBlocks, [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string Filename, [InAttribute()] int Speed);
        
        extern void INeroDrive.CDInfo([InAttribute()] NERO_CDINFO_FLAGS Flags);
        
        extern void INeroDrive.BurnVideoCD([InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] NeroVideoItems VideoItems, [InAttribute()] bool SuperVideoCD, [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string TempPath, [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] INeroISOTrack ISOTrack, [InAttribute()] NERO_BURN_FLAGS Flags, [InAttribute()] int Speed);
        
        extern void INeroDrive.BurnImage([InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string ImageFilename, [InAttribute()] NERO_BURN_FLAGS Flags, [InAttribute()] int Speed);
        
        extern void INeroDrive.ImportIsoTrack([InAttribute()] int TrackNumber, [InAttribute()] NERO_IMPORT_ISO_TRACK_FLAGS dwFlags);
        
        /// <summary>
        /// Keep this parameter list identical to the public BurnFreestyleCD and to the interface,
        /// because a change in one place alone breaks compilation or COM binding.
        /// </summary>
        extern void INeroDrive.BurnFreestyleCD(
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] NeroFileSystemDescContainer pContent, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string Artist, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string Title, 
                    [InAttribute()] bool CDExtra, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] INeroISOTrack ISOTrack, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] NeroFreestyleTracks FreestyleTracks, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] NeroCDStamp CDStamp, 
                    [InAttribute()] NERO_BURN_FLAGS Flags, 
                    [InAttribute()] int Speed, 
                    [InAttribute()] NERO_MEDIA_TYPE type);
        
        extern void INeroDrive.BurnIsoAudioCD(
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string Artist, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string Title, 
                    [InAttribute()] bool CDExtra, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] INeroISOTrack ISOTrack, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] NeroAudioTracks AudioTracks, 
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] NeroCDStamp CDStamp, 
                    [InAttribute()] NERO_BURN_FLAGS Flags, 
                    [InAttribute()] int Speed, 
                    [InAttribute()] NERO_MEDIA_TYPE type);
        
        extern void INeroDrive.BurnFileSystemContent(
                    [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] NeroFileSystemDescContainer pContent, 
                    [InAttribute()] NERO_BURN_FLAGS Flags, 
                    [InAttribute()] int Speed, 
                    [InAttribute()] NERO_MEDIA_TYPE type);
        
        extern void INeroDrive.WaitForMedia([InAttribute()] NERO_MEDIA_TYPE MediaType, [InAttribute()] NERO_BURN_FLAGS BurnFlags, [InAttribute()] [MarshalAsAttribute(UnmanagedType.Interface)] NeroCDStamp pCDStamp);
    }
    
    /// <summary>
    /// DefaultMember names Item as the default member, so late-bound callers can index the
    /// collection directly; DispId 0 on Item is the standard COM value member.
    /// </summary>
    [ComImportAttribute()]
    [GuidAttribute("79CC890B-1C0E-4EEF-B384-BFC67C162DB1")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [DefaultMemberAttribute("Item")]
    public class NeroDrivesClass : INeroDrives, NeroDrives, System.Collections.IEnumerable {
        /// <summary>
        /// Index is passed straight to COM, so the COM object decides how an out-of-range value is
        /// handled, and any failing HRESULT surfaces as a COMException.
        /// </summary>
        [DispIdAttribute(0)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        public virtual extern INeroDrive Item([InAttribute()] int Index);
        
        /// <summary>
        /// DispId -4 is the standard COM new-enum member; the custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator, which is what lets foreach walk the drives.
        /// </summary>
        [DispIdAttribute(-4)]
        [TypeLibFuncAttribute(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAsAttribute(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, " +
            "CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11" +
            "d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }
    
    [ComImportAttribute()]
    [GuidAttribute("B45CDD2D-211B-476C-BA27-D3502095FDC7")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class NeroFSPartitionInfoClass : INeroFSPartitionInfo, NeroFSPartitionInfo {
        /// <summary>
        /// The partition number is written by COM into the caller's int through the ref parameter,
        /// so the caller must pass an initialized variable and read it after the call.
        /// </summary>
        [DispIdAttribute(1)]
        public virtual extern void PartitionNumber([InAttribute()] ref int piNumber);
    }
    
    [ComImportAttribute()]
    [GuidAttribute("0AB48AB4-F409-4B73-985D-D8F1050038BA")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class NeroFileContentClass : INeroFileContent, NeroFileContent {
        /// <summary>
        /// pVar is an in/out VARIANT, so COM can replace the object the caller passed with the data
        /// it read; lLength is the requested amount, and the int returned comes back from COM
        /// unchanged.
        /// </summary>
        [DispIdAttribute(1)]
        public virtual extern int Read([InAttribute()] [OutAttribute()] [MarshalAsAttribute(UnmanagedType.Struct)] ref object pVar, [InAttribute()] int lLength);
    }
}
namespace NEROLib {
    using NEROLib;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// <para> COM enumeration NEROLib.NeroFSTrackType </para>
    /// </summary>
    public enum NeroFSTrackType {
        
        /// <summary>
        /// These values are the integers the type library uses, so renumbering them would break the
        /// mapping between COM results and managed enum members.
        /// </summary>
        vtData = 0,
        
        vtAudio = 1,
    }
    
    /// <summary>
    /// <para> COM enumeration NEROLib.NeroFSError </para>
    /// </summary>
    public enum NeroFSError {
        
        /// <summary>
        /// Zero is the only value named as success; every other member of this enum names an error
        /// or end condition, and they must keep these numbers to match COM.
        /// </summary>
        errOK = 0,
        
        errEndOfDir = 1,
        
        errEndOfFile = 2,
        
        errReadError = 3,
        
        errInvalidFS = 4,
        
        errNoDirectory = 5,
        
        errNoFile = 6,
        
        errNotSupported = 7,
        
        errIllegalArgument = 8,
        
        errWriteError = 9,
        
        errInternalError = 10,
        
        errFileLocked = 11,
    }
    
    /// <summary>
    /// <para> COM enumeration NEROLib.NeroFSBlockAccessExtensionsType </para>
    /// </summary>
    public enum NeroFSBlockAccessExtensionsType {
        
        /// <summary>
        /// Each value selects one block-access extension by its type-library integer, so new
        /// members must not reuse or shift the existing numbers from 0 to 7.
        /// </summary>
        etMRWReadDefectiveManagementInfo = 0,
        
        etDVDPRWFormatExtension = 1,
        
        etSectorMappingControlExtension = 2,
        
        etBlankAreaControlExtension = 3,
        
        etIllegalBlockAccessExtension = 4,
        
        etHDPartitionInfo = 5,
        
        etHDUsedBlockAccessExtention = 6,
        
        etSectorPatchControlExtension = 7,
    }
}
