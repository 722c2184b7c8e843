/*
 * Declares the integer codes exchanged with the Nero COM library: result and error codes, drive
 * and disc status, burn phases, wait and prompt kinds, media and capability masks, and burn and
 * import options. Each enum pins explicit values, so reordering or inserting members never changes
 * the numbers passed across the COM boundary. Several enums are single-bit masks whose members can
 * be combined with bitwise OR, and some members are themselves such combinations. None carries the
 * Flags attribute, so ToString on a combined value gives a name only when a member equals it
 * exactly, and otherwise the bare number.
 */
namespace NEROLib {
    
    /// <summary>
    /// Its values 0 to 3 and those of NERO_DRIVECHANGE_RESULT, 4 and 5, do not overlap, so a raw
    /// integer from either set maps to just one name.
    /// </summary>
    public enum NERO_DRIVESTATUS_RESULT
    {
        
        NDR_DRIVE_IN_USE = 0,
        
        NDR_DRIVE_NOT_IN_USE = 1,
        
        NDR_DISC_REMOVED = 2,
        
        NDR_DISC_INSERTED = 3,
    }
    
    public enum NERO_DRIVECHANGE_RESULT
    {
        
        NDR_DRIVE_REMOVED = 4,
        
        NDR_DRIVE_ADDED = 5,
    }
    
    /// <summary>
    /// Zero is NERO_BURN_OK and the other members are the plain codes 1 to 7, not bits, so test
    /// them with equality rather than masking.
    /// </summary>
    public enum NERO_BURN_ERROR
    {
        
        NERO_BURN_OK = 0,
        
        NERO_BURN_UNKNOWN_CD_FORMAT = 1,
        
        NERO_BURN_INVALID_DRIVE = 2,
        
        NERO_BURN_FAILED = 3,
        
        NERO_BURN_FUNCTION_NOT_ALLOWED = 4,
        
        NERO_BURN_DRIVE_NOT_ALLOWED = 5,
        
        NERO_BURN_USER_ABORT = 6,
        
        NERO_BURN_BAD_MESSAGE_FILE = 7,
    }
    
    public enum NERO_TRACK_TYPE
    {

        NERO_TT_UNKNOWN = 0,
        
        NERO_TT_DATA = 1,
        
        NERO_TT_AUDIO = 2,
    }
    
    /// <summary>
    /// Each nonzero member is a distinct bit (1, 2, 4, 8, 16), so one value can carry several of
    /// them; test with (value &amp; member) != 0, since a value such as 1 | 8 = 9 matches no single
    /// name, while NERO_AUP_NO_PROBLEM is the case where no bit is set.
    /// </summary>
    public enum NERO_AUDIO_PROBLEMS
    {
        
        NERO_AUP_NO_PROBLEM = 0,
        
        NERO_AUP_FIRST_TR_PAUSE = 1,
        
        NERO_AUP_PAUSE_SETTINGS = 2,
        
        NERO_AUP_INDEX_SETTINGS = 4,
        
        NERO_AUP_ISRC_SETTINGS = 8,
        
        NERO_AUP_COPYPROT_SETTINGS = 16,
    }
    
    public enum NERO_VIDEO_ITEM_TYPE
    {
        
        NERO_MPEG_ITEM = 0,
        
        NERO_JPEG_ITEM = 1,
        
        NERO_NONENCODED_VIDEO_ITEM = 2,
    }

    public enum NERO_WAITCD_TYPE
    {
        
        NERO_WAITCD_WRITE = 0,
        
        NERO_WAITCD_SIMULATION = 1,
        
        NERO_WAITCD_AUTOEJECTLOAD = 2,
        
        NERO_WAITCD_REINSERT = 3,
        
        NERO_WAITCD_NEXTCD = 4,
        
        NERO_WAITCD_ORIGINAL = 5,
        
        NERO_WAITCD_WRITEPROTECTED = 6,
        
        NERO_WAITCD_NOTENOUGHSPACE = 7,
        
        NERO_WAITCD_NEWORIGINAL = 8,
        
        NERO_WAITCD_EMPTYCD = 9,
        
        NERO_WAITCD_WRITE_EMPTY = 10,
        
        NERO_WAITCD_SIMULATION_EMPTY = 11,
        
        NERO_WAITCD_WRITEWAVE = 12,
        
        NERO_WAITCD_MULTISESSION = 13,
        
        NERO_WAITCD_MULTISESSION_SIM = 14,
        
        NERO_WAITCD_MULTI_REINSERT = 15,
        
        NERO_WAITCD_DISCINFOS_FAILED = 16,
        
        NERO_WAITCD_MEDIUM_UNSUPPORTED = 17,
        
        /// <summary>
        /// Sits one above the highest other member, 17, so the other 18 members fill 0 through 17
        /// with no gap.
        /// </summary>
        NERO_WAITCD_MAX = 18,
    }
    
    public enum NERO_RESPONSE
    {
        
        /// <summary>
        /// NERO_RETURN_EXIT and NERO_RETURN_FALSE share the value 0, so they compare equal, a 0
        /// cannot tell them apart, and Enum.ToString on 0 may return either name.
        /// </summary>
        NERO_RETURN_EXIT = 0,
        
        NERO_RETURN_FALSE = 0,
        
        NERO_RETURN_TRUE = 1,
        
        NERO_RETURN_ON_RESTART = 3,
        
        NERO_RETURN_RESTART = 4,
        
        NERO_RETURN_CONTINUE = 5,
        
        NERO_RETURN_INSTALL_DRIVER = 8,
        
        NERO_RETURN_OFF_RESTART = 9,
    }
    
    public enum NERO_ENTRY_ERROR
    {

        NERO_ENTRY_NO_ERROR = 0,
        
        NERO_ENTRY_SEQUENCING_ERROR = 1,
        
        NERO_ENTRY_ERROR_NOT_A_FILE = 2,
        
        NERO_ENTRY_NOT_AVAILABLE = 3,
        
        NERO_ENTRY_INTERFACE_ERROR = 4,
        
        NERO_ENTRY_FEATURE_NOT_AVAILABLE = 5,
    }
    
    /// <summary>
    /// Values are sparse, with blocks at 24 to 39 and 61 to 68 and single values up to 115, so
    /// switch on exact members rather than treating the numbers as a dense range;
    /// NERO_PHASE_UNSPECIFIED is the only negative value.
    /// </summary>
    public enum NERO_MAJOR_PHASE
    {
        
        NERO_PHASE_UNSPECIFIED = -1,

        NERO_PHASE_START_CACHE = 24,
        
        NERO_PHASE_DONE_CACHE = 25,
        
        NERO_PHASE_FAIL_CACHE = 26,
        
        NERO_PHASE_ABORT_CACHE = 27,
        
        NERO_PHASE_START_TEST = 28,
        
        NERO_PHASE_DONE_TEST = 29,
        
        NERO_PHASE_FAIL_TEST = 30,
        
        NERO_PHASE_ABORT_TEST = 31,
        
        NERO_PHASE_START_SIMULATE = 32,
        
        NERO_PHASE_DONE_SIMULATE = 33,
        
        NERO_PHASE_FAIL_SIMULATE = 34,
        
        NERO_PHASE_ABORT_SIMULATE = 35,
        
        /// <summary>
        /// Each start, done, fail and abort quartet takes four consecutive values in that order,
        /// here 36 to 39, so the outcome is the start value plus 1, 2 or 3; the same holds for
        /// cache, test, simulate, both NOSPD groups and prepare CD (105 to 108).
        /// </summary>
        NERO_PHASE_START_WRITE = 36,
        
        NERO_PHASE_DONE_WRITE = 37,
        
        NERO_PHASE_FAIL_WRITE = 38,
        
        NERO_PHASE_ABORT_WRITE = 39,
        
        NERO_PHASE_START_SIMULATE_NOSPD = 61,
        
        NERO_PHASE_DONE_SIMULATE_NOSPD = 62,
        
        NERO_PHASE_FAIL_SUMULATE_NOSPD = 63,
        
        NERO_PHASE_ABORT_SIMULATE_NOSPD = 64,
        
        NERO_PHASE_START_WRITE_NOSPD = 65,
        
        NERO_PHASE_DONE_WRITE_NOSPD = 66,
        
        NERO_PHASE_FAIL_WRITE_NOSPD = 67,
        
        NERO_PHASE_ABORT_WRITE_NOSPD = 68,
        
        NERO_PHASE_PREPARE_ITEMS = 73,
        
        NERO_PHASE_VERIFY_COMPILATION = 78,
        
        NERO_PHASE_VERIFY_ABORTED = 79,
        
        NERO_PHASE_VERIFY_END_OK = 80,
        
        NERO_PHASE_VERIFY_END_FAIL = 81,
        
        NERO_PHASE_ENCODE_VIDEO = 82,
        
        NERO_PHASE_SEAMLESSLINK_ACTIVATED = 87,
        
        NERO_PHASE_BUP_ACTIVATED = 90,
        
        NERO_PHASE_START_FORMATTING = 98,
        
        NERO_PHASE_CONTINUE_FORMATTING = 99,
        
        NERO_PHASE_FORMATTING_SUCCESSFUL = 100,
        
        NERO_PHASE_FORMATTING_FAILED = 101,
        
        NERO_PHASE_PREPARE_CD = 105,
        
        NERO_PHASE_DONE_PREPARE_CD = 106,
        
        NERO_PHASE_FAIL_PREPARE_CD = 107,
        
        NERO_PHASE_ABORT_PREPARE_CD = 108,
        
        NERO_PHASE_DVDVIDEO_DETECTED = 111,
        
        NERO_PHASE_DVDVIDEO_REALLOC_STARTED = 112,
        
        NERO_PHASE_DVDVIDEO_REALLOC_COMPLETED = 113,
        
        NERO_PHASE_DVDVIDEO_REALLOC_NOTNEEDED = 114,
        
        NERO_PHASE_DVDVIDEO_REALLOC_FAILED = 115,
	}
    
    public enum NERO_TEXT_TYPE
    {
        
        NERO_TEXT_INFO = 0,
        
        NERO_TEXT_STOP = 1,
        
        NERO_TEXT_EXCLAMATION = 2,
        
        NERO_TEXT_QUESTION = 3,
        
        NERO_TEXT_DRIVE = 4,
        
        NERO_TEXT_FILE = 5,
        
        NERO_TEXT_UNSPECIFIED = 6,
    }
    
    /// <summary>
    /// Every member is a distinct power of two from 1 to 16384, so flags combine with OR; for
    /// example NERO_BURN_FLAG_WRITE | NERO_BURN_FLAG_DAO | NERO_BURN_FLAG_CLOSE_SESSION is 4 + 8 +
    /// 16 = 28.
    /// </summary>
    public enum NERO_BURN_FLAGS
    {
        
        NERO_BURN_FLAG_SPEED_TEST = 1,
        
        NERO_BURN_FLAG_SIMULATE = 2,
        
        NERO_BURN_FLAG_WRITE = 4,
        
        NERO_BURN_FLAG_DAO = 8,
        
        NERO_BURN_FLAG_CLOSE_SESSION = 16,
        
        NERO_BURN_FLAG_CD_TEXT = 32,
        
        NERO_BURN_FLAG_BUF_UNDERRUN_PROT = 64,
        
        NERO_BURN_FLAG_DISABLE_ABORT = 128,
        
        NERO_BURN_FLAG_DETECT_NON_EMPTY_CDRW = 256,
        
        NERO_BURN_FLAG_DISABLE_EJECT = 512,
        
        NERO_BURN_FLAG_VERIFY = 1024,
        
        NERO_BURN_FLAG_SPEED_IN_KBS = 2048,
        
        NERO_BURN_FLAG_DVDP_BURN_30MM_AT_LEAST = 4096,
        
        NERO_BURN_FLAG_CD_TEXT_IS_JAPANESE = 8192,
        
        NERO_BURN_FLAG_BOOKTYPE_DVDROM = 16384,
    }
    
    public enum NERO_SCSI_DEVTYPE
    {
        
        NERO_SCSI_DEVTYPE_UNKNOWN = 0,

        NERO_SCSI_DEVTYPE_WORM = 1,
        
        NERO_SCSI_DEVTYPE_CDROM = 2,
        
        NERO_SCSI_DEVTYPE_UNSUPPORTED_WORM = 3,
    }
    
    /// <summary>
    /// Mixes single bits with members that are unions of them, so test a composite with (value
    /// &amp; mask) == mask, because equality fails as soon as any other bit is also set.
    /// </summary>
    public enum NERO_MEDIA_TYPE
    {
        
        NERO_MEDIA_NONE = 0,
        
        NERO_MEDIA_CD = 1,
        
        NERO_MEDIA_DDCD = 2,
        
        NERO_MEDIA_DVD_M = 4,
        
        NERO_MEDIA_DVD_P = 8,
        
        /// <summary>
        /// 12 is NERO_MEDIA_DVD_M (4) | NERO_MEDIA_DVD_P (8), so it has both of those bits set.
        /// </summary>
        NERO_MEDIA_DVD_ANY = 12,
        
        NERO_MEDIA_DVD_RAM = 16,
        
        NERO_MEDIA_ML = 32,
        
        NERO_MEDIA_MRW = 64,
        
        NERO_MEDIA_NO_CDR = 128,
        
        NERO_MEDIA_NO_CDRW = 256,
        
        /// <summary>
        /// 129 is NERO_MEDIA_CD (1) | NERO_MEDIA_NO_CDR (128), and NERO_MEDIA_CDR below is 257 = 1
        /// | 256 (NERO_MEDIA_NO_CDRW); each composite pairs the CD bit with the NO_ bit named after
        /// the other kind.
        /// </summary>
        NERO_MEDIA_CDRW = 129,
        
        NERO_MEDIA_CDR = 257,
        
        NERO_MEDIA_DVD_ROM = 512,
        
        NERO_MEDIA_CDROM = 1024,
        
        NERO_MEDIA_NO_DVD_M_RW = 2048,
        
        NERO_MEDIA_NO_DVD_M_R = 4096,
        
        NERO_MEDIA_NO_DVD_P_RW = 8192,
        
        NERO_MEDIA_NO_DVD_P_R = 16384,
        
        /// <summary>
        /// 2052 is NERO_MEDIA_DVD_M (4) | NERO_MEDIA_NO_DVD_M_RW (2048), and the next three follow
        /// the same pattern: 4100 = 4 | 4096, 8200 = 8 | 8192, 16392 = 8 | 16384.
        /// </summary>
        NERO_MEDIA_DVD_M_R = 2052,
        
        NERO_MEDIA_DVD_M_RW = 4100,
        
        NERO_MEDIA_DVD_P_R = 8200,
        
        NERO_MEDIA_DVD_P_RW = 16392,
        
        NERO_MEDIA_FPACKET = 32768,
        
        NERO_MEDIA_VPACKET = 65536,
        
        /// <summary>
        /// 98368 is NERO_MEDIA_FPACKET (32768) | NERO_MEDIA_VPACKET (65536) | NERO_MEDIA_MRW (64).
        /// </summary>
        NERO_MEDIA_PACKETW = 98368,
        
        NERO_MEDIA_HDB = 131072,
    }
    
    /// <summary>
    /// Each member is one distinct bit, so options combine with OR; for example
    /// NERO_BURN_OPTION_CREATE_ISO_FS | NERO_BURN_OPTION_USE_JOLIET is 8 | 1 = 9.
    /// </summary>
    public enum NERO_BURN_OPTIONS
    {
        
        NERO_BURN_OPTION_USE_JOLIET = 1,
        
        NERO_BURN_OPTION_USE_MODE2 = 2,
        
        NERO_BURN_OPTION_USE_ROCKRIDGE = 4,
        
        NERO_BURN_OPTION_CREATE_ISO_FS = 8,
        
        NERO_BURN_OPTION_CREATE_UDF_FS = 16,
        
        NERO_BURN_OPTION_CREATE_HFS_FS = 32,
        
        NERO_BURN_OPTION_DVDVIDEO_REALLOC = 64,
        
        NERO_BURN_OPTION_USE_ALLSPACE = 512,
        
        NERO_BURN_OPTION_RELAX_JOLIET = 8192,
    }
    
    public enum NERO_FREESTYLE_SOURCE_TYPE
    {
        
        NERO_FREESTYLE_SOURCE_FILE = 0,
        
        NERO_FREESTYLE_SOURCE_EVENT = 1,
    }
    
    public enum NERO_FREESTYLE_TRACK_TYPE
    {
        
        NERO_FREESTYLE_TRACK_MODE1 = 0,
        
        NERO_FREESTYLE_TRACK_MODE2_FORM1 = 1,
        
        NERO_FREESTYLE_TRACK_AUDIO = 2,
    }
    
    /// <summary>
    /// Each member is one bit, so a capability value can be a sum of them; for example 1 | 2 | 512
    /// = 515 has NERO_CAP_ALLOWED, NERO_CAP_DAO and NERO_CAP_SCSI_BUS set.
    /// </summary>
    public enum NERO_CAPABILITIES
    {
        
        NERO_CAP_ALLOWED = 1,
        
        NERO_CAP_DAO = 2,
        
        NERO_CAP_READ_CD_TEXT = 4,
        
        NERO_CAP_VARIABLE_PAUSES_IN_TAO = 8,
        
        NERO_CAP_DAO_WRITE_CD_TEXT = 16,
        
        NERO_CAP_IMAGE_RECORDER = 64,
        
        NERO_CAP_UNDETECTED = 128,
        
        NERO_CAP_IDE_BUS = 256,
        
        NERO_CAP_SCSI_BUS = 512,
        
        NERO_CAP_BUF_UNDERRUN_PROT = 1024,
        
        NERO_CAP_ALLOW_CHANGE_BOOKTYPE = 8192,
        
        NERO_CAP_DVDPLUSVR_SUPPORTED = 16384,
    }
    
    public enum NERO_DRIVESTATUS_TYPE
    {
        
        NDT_DISC_CHANGE = 0,
        
        NDT_IN_USE_CHANGE = 1,
    }
    
    public enum NERO_DEVICE_OPTION
    {
        
        NERO_DEVICE_OPTION_BOOKTYPE_DVDROM = 0,
    }
    
    /// <summary>
    /// The two members are separate bits, so 3 sets both.
    /// </summary>
    public enum NERO_CDINFO_FLAGS
    {
        
        NERO_READ_CD_TEXT = 1,
        
        NERO_READ_ISRC = 2,
    }
    
    public enum NERO_AUDIO_TRACK_TYPE
    {
        
        NERO_AUDIO_TRACK_FILE_WAV = 0,
        
        NERO_AUDIO_TRACK_THROUGH_EVENT = 1,
        
        NERO_AUDIO_TRACK_FILE_MP3 = 2,
        
        NERO_AUDIO_TRACK_FILE_WMA = 3,
    }
    
    /// <summary>
    /// Single bits 1, 2, 4 and 8, combinable with OR, so 1 | 4 = 5 sets NERO_IMPORT_ROCKRIDGE and
    /// NERO_PREFER_ROCKRIDGE together.
    /// </summary>
    public enum NERO_IMPORT_ISO_TRACK_FLAGS
    {
        
        NERO_IMPORT_ROCKRIDGE = 1,
        
        NERO_IMPORT_ISO_ONLY = 2,
        
        NERO_PREFER_ROCKRIDGE = 4,
        
        NERO_IMPORT_UDF = 8,
    }
    
    public enum NERO_IMPORT_DATA_TRACK_RESULT
    {
        
        NIDTR_NO_ERROR = 0,
        
        NIDTR_GENERIC_ERROR = 1,
        
        NIDTR_DRIVE_ERROR = 2,
        
        NIDTR_READ_ERROR = 3,
        
        NIDTR_INVALID_FS = 4,
    }
    
    public enum NERO_DRIVE_ERROR
    {
        
        NDE_NO_ERROR = 0,
        
        NDE_GENERIC_ERROR = 1,
        
        NDE_DRIVE_IN_USE = 2,
        
        NDE_DRIVE_NOT_READY = 3,
        
        NDE_NO_DRIVE = 4,
        
        NDE_DISC_NOT_PRESENT = 5,
        
        NDE_DISC_NOT_PRESENT_TRAY_OPEN = 6,
        
        NDE_DISC_NOT_PRESENT_TRAY_CLOSED = 7,
    }

    public enum NERO_ERASE_MODE
    {
        
        NERO_ERASE_MODE_DEFAULT = 0,
        
        NERO_ERASE_MODE_DISABLE_EJECT = 1,
        
        NERO_ERASE_MODE_EJECT_AFTER_ERASE = 2,
    }
}
