// The GUIDs in this file are new ones taken for this library; they are not the type library's.
namespace NEROLib {
    using System.Runtime.InteropServices;


    /// <summary>
    /// The coclasses behind NeroISOTrack, NeroFolder and NeroFile: an ISO track and the folder tree
    /// it writes. Every member is carried out by the COM object.
    /// </summary>
    [ComImport, Guid("38515247-D6CF-40F1-9BE6-7B139DCC2069"), ClassInterface(ClassInterfaceType.None)]
    public class NeroISOTrackClass : INeroISOTrack, NeroISOTrack {
        public virtual extern string Name { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        public virtual extern string Publisher { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        public virtual extern string VolumeSet { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        public virtual extern string Application { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        public virtual extern string DataPreparer { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        public virtual extern NERO_BURN_OPTIONS BurnOptions { get; [param: In] set; }
        public virtual extern NeroFolder RootFolder { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
    }

    [ComImport, Guid("C3D700EA-20A3-4B61-B436-01EC96F13E67"), ClassInterface(ClassInterfaceType.None)]
    public class NeroFolderClass : INeroFolder, NeroFolder {
        public virtual extern string Name { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        public virtual extern NeroFolders Folders { [return: MarshalAs(UnmanagedType.Interface)] get; }
        public virtual extern NeroFiles Files { [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    [ComImport, Guid("E1B27A59-E22F-495C-85C5-49E4F40A883E"), ClassInterface(ClassInterfaceType.None)]
    public class NeroFileClass : INeroFile, NeroFile {
        public virtual extern string Name { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        public virtual extern string SourceFilePath { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
    }
}
