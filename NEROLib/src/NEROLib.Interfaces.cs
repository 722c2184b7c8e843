// The GUIDs in this file are new ones taken for this library; they are not the type library's.
namespace NEROLib
{
    using System.Collections;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Because the interface is dual, the order of its members is its vtable layout, so moving a
    /// property or method shifts every later slot. Its properties carry no DispId, while its
    /// methods pin theirs at 6, 10, 11 and 12.
    /// </summary>
    [ComImport, Guid("DA5AF8A0-61DD-45A5-BC7C-4449A5D2471C"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface INero
    {
        string LanguageFile { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        bool EnableOverburn { get; [param: In] set; }
        int OverburnSize { get; [param: In] set; }
        string LastError { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string ErrorLog { [return: MarshalAs(UnmanagedType.BStr)] get; }
        /// <summary>
        /// GetDrives takes a media type and returns the NeroDrives collection, whose Item gives
        /// each drive as INeroDrive for an int index.
        /// </summary>
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        NeroDrives GetDrives([In] NERO_MEDIA_TYPE lVal);
        /// <summary>
        /// This indexer is a COM parameterised property keyed by NERO_MEDIA_TYPE. nero[type] calls
        /// a getter that returns a BSTR rather than looking anything up in a .NET collection.
        /// </summary>
        string this[[In] NERO_MEDIA_TYPE lVal] { [return: MarshalAs(UnmanagedType.BStr)] get; }
        int WriteBufferSize { [param: In] set; }
        string RuntimeLanguageFile { [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// All four version parts come back through ref shorts marked In and Out, so pass
        /// initialised variables and read them after the call.
        /// </summary>
        [DispId(10)]
        void APIVersion([In, Out] ref short pmajhi, [In, Out] ref short pmajlo, [In, Out] ref short pminhi, [In, Out] ref short pminlo);
        [DispId(11)]
        void ClearErrors();
        [DispId(12)]
        void Abort();
    }

    /// <summary>
    /// Like INeroDrive2, INero2 repeats the INero methods it keeps (DispIds 6 to 12) before adding
    /// its own.
    /// </summary>
    [ComImport, Guid("42D2B803-2A87-48E1-B65A-D4B6C52F78A5"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface INero2 : INero
    {
        /// <summary>
        /// new hides the INero declaration of the same name, and the DispId stays 6, so both
        /// declarations dispatch to one member.
        /// </summary>
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        new NeroDrives GetDrives([In] NERO_MEDIA_TYPE lVal);
        [DispId(10)]
        new void APIVersion([In, Out] ref short pmajhi, [In, Out] ref short pmajlo, [In, Out] ref short pminhi, [In, Out] ref short pminlo);
        [DispId(11)]
        new void ClearErrors();
        [DispId(12)]
        new void Abort();
        /// <summary>
        /// GetDiscImageInfo takes an image file name as a BSTR and returns a NeroCDInfo, the same
        /// type OnDoneCDInfo hands to its handler.
        /// </summary>
        [DispId(13)]
        [return: MarshalAs(UnmanagedType.Interface)]
        NeroCDInfo GetDiscImageInfo([In, MarshalAs(UnmanagedType.BStr)] string bstrImageFilename);
        /// <summary>
        /// DispIds jump from 13 to 15 here. Keep 15 and 16 as they are, since late-bound calls go
        /// by number.
        /// </summary>
        [DispId(15)]
        void EnableDriveChangeCallback([In] bool bEnable);
        /// <summary>
        /// The result is typed as INeroFileSystemBlockWriter, which declares no members, so nothing
        /// can be called on it through this type. ImageAccessMode has no named values, so callers
        /// pass a cast int.
        /// </summary>
        [DispId(16)]
        [return: MarshalAs(UnmanagedType.Interface)]
        INeroFileSystemBlockWriter CreateBlockAccessFromImage([In, MarshalAs(UnmanagedType.BStr)] string Filename, [In, ComAliasName("NEROLib.ImageAccessMode")] ImageAccessMode ImageAccessMode);
    }

    /// <summary>
    /// CoClass(typeof(NeroClass)) lets C# code write new Nero(), which creates a NeroClass. That
    /// one reference then offers both the INero2 members and the _INeroEvents_Event events.
    /// </summary>
    [ComImport, Guid("4F411CFF-2817-437A-A43C-E10C5E27C475"), CoClass(typeof(NeroClass))]
    public interface Nero : INero2, _INeroEvents_Event
    {
    }

    /// <summary>
    /// NeroDrive has no CoClass, so new NeroDrive() does not compile. A drive object has to come
    /// from a COM call, and it then gives both the INeroDrive2 members and the drive events.
    /// </summary>
    [ComImport, Guid("8F15A709-CEA3-4630-BF48-CCFAA1AA793E"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface NeroDrive : INeroDrive2, _INeroDriveEvents_Event
    {
    }

    /// <summary>
    /// Item is DispId 0, the default member, and GetEnumerator is DispId -4, the id COM reserves
    /// for enumeration. Unlike INeroDirectory there is no Count, so enumerate to learn how many
    /// drives there are.
    /// </summary>
    [ComImport, Guid("39DB553E-A0A8-4453-9B1F-B4DDEDACEDAB"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface INeroDrives
    {
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        INeroDrive Item([In] int Index);
        [DispId(-4)]
        IEnumerator GetEnumerator();
    }

    /// <summary>
    /// NeroDrives, NeroDirectoryContainer, NeroDirectoryEntryContainer, NeroAudioTracks,
    /// NeroFileContent, NeroFSPartitionInfo and NeroDataInputStream add nothing to their base. Each
    /// gives the same members a second GUID and name.
    /// </summary>
    [ComImport, Guid("5D79E07D-6AD5-466F-9D71-D28F65C29CFE")]
    public interface NeroDrives : INeroDrives
    {
    }

    [ComImport, Guid("B8B27F50-091A-43BB-9425-0F79E3BD0771"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface INeroDirectory
    {
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        INeroDirectoryEntry Item([In] int Index);
        [DispId(-4)]
        IEnumerator GetEnumerator();
        int Count { get; }
    }

    /// <summary>
    /// The container redeclares Item and GetEnumerator with new at the same DispIds, then adds the
    /// members that build and query the tree. AddDirectory and SubDirectory return a
    /// NeroDirectoryContainer, so a path can be built or walked one level per call.
    /// </summary>
    [ComImport, Guid("3408AE6B-7D67-4C9E-93E7-F2E225C52D2E"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface INeroDirectoryContainer : INeroDirectory
    {
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        new INeroDirectoryEntry Item([In] int Index);
        [DispId(-4)]
        new IEnumerator GetEnumerator();
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        NeroDirectoryContainer AddDirectory([In, MarshalAs(UnmanagedType.BStr)] string bstrName, [In] int lDirectoryPriority);
        /// <summary>
        /// The length arrives as two ints, iHiWordLength and iLoWordLength. Each is a signed 32-bit
        /// value, so a half of 0xC0000000 must be passed as unchecked((int)0xC0000000), which is
        /// -1,073,741,824.
        /// </summary>
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.Interface)]
        NeroDirectoryEntryContainer AddFile([In, MarshalAs(UnmanagedType.BStr)] string bstrName, [In, MarshalAs(UnmanagedType.Interface)] NeroFileProducer pProducer, [In] int iHiWordLength, [In] int iLoWordLength, [In] int iPriority, [In] int iDirectoryPriority);
        /// <summary>
        /// AddFile2 takes a source path as a BSTR in place of a producer and a split length. The
        /// two priorities follow in the same order as in AddFile.
        /// </summary>
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        NeroDirectoryEntryContainer AddFile2([In, MarshalAs(UnmanagedType.BStr)] string bstrName, [In, MarshalAs(UnmanagedType.BStr)] string bstrSourcePath, [In] int iPriority, [In] int iDirectoryPriority);
        [DispId(5)]
        bool RemoveEntry([In, MarshalAs(UnmanagedType.BStr)] string bstrName);
        /// <summary>
        /// Entry finds an entry by its BSTR name, as RemoveEntry does, while Entry2 finds one by an
        /// int index.
        /// </summary>
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        NeroDirectoryEntryContainer Entry([In, MarshalAs(UnmanagedType.BStr)] string bstrName);
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.Interface)]
        NeroDirectoryEntryContainer Entry2([In] int iIndex);
        [DispId(8)]
        [return: MarshalAs(UnmanagedType.Interface)]
        NeroDirectoryContainer SubDirectory([In, MarshalAs(UnmanagedType.BStr)] string bstrName);
    }

    [ComImport, Guid("D923D5AC-54A8-4995-BA7E-AA8635C30BAE")]
    public interface NeroDirectoryContainer : INeroDirectoryContainer
    {
    }

    [ComImport, Guid("4F2339BD-1756-4CCE-9399-68F7849A7A73")]
    public interface NeroDirectoryEntryContainer : INeroDirectoryEntryContainer
    {
    }

    /// <summary>
    /// DispIds run 0, 1, 3 and -4, and 2 is not declared, so keep Remove at 3.
    /// </summary>
    [ComImport, Guid("A209B600-9D9C-40A9-B9DA-01F93A8BD51E"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface INeroAudioTracks
    {
        /// <summary>
        /// Item returns NeroAudioTrack, which declares no members, so a track can only be passed
        /// on, for example back to Add.
        /// </summary>
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        NeroAudioTrack Item([In] int Index);
        [DispId(1)]
        void Add([In, MarshalAs(UnmanagedType.Interface)] NeroAudioTrack pNewVal);
        [DispId(3)]
        void Remove([In] int Index);
        [DispId(-4)]
        IEnumerator GetEnumerator();
    }

    [ComImport, Guid("26AE058E-223E-4999-A017-9D8D097CB7C3")]
    public interface NeroAudioTracks : INeroAudioTracks
    {
    }

    [ComImport, Guid("800271A4-27DC-4FA7-91A9-89F8AE9E62CB"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface INeroFileContent
    {
        [DispId(1)]
        int Read([In, Out, MarshalAs(UnmanagedType.Struct)] ref object pVar, [In] int lLength);
    }

    [ComImport, Guid("2621834A-FB56-43BA-AAC1-B1D9FDCB33F9")]
    public interface NeroFileContent : INeroFileContent
    {
    }

    [ComImport, Guid("C6CA4620-176A-4887-8CFB-2C792870E5C3"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface INeroFSPartitionInfo
    {
        [DispId(1)]
        void PartitionNumber([In] ref int piNumber);
    }

    [ComImport, Guid("208276B8-C188-45A3-9772-1B06A2F45694")]
    public interface NeroFSPartitionInfo : INeroFSPartitionInfo
    {
    }

    [ComImport, Guid("BAD2E918-1937-4E91-A563-86ACD58EB54A"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface INeroDataInputStream
    {
        /// <summary>
        /// The buffer travels as a VARIANT and its size as a separate int, and the compiler does
        /// not relate the two.
        /// </summary>
        [DispId(1)]
        void Write([In, MarshalAs(UnmanagedType.Struct)] object varBuffer, [In] int lSize);
    }

    [ComImport, Guid("5F6F6BA8-FF07-4E4A-8667-0C429D035F42")]
    public interface NeroDataInputStream : INeroDataInputStream
    {
    }

    /// <summary>
    /// An ISO track: the volume's descriptive fields and the root of its folder tree.
    /// </summary>
    [ComImport, Guid("5EDE78BB-9F0A-4487-A3BF-3E5947D1707F"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface INeroISOTrack
    {
        string Name { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        string Publisher { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        string VolumeSet { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        string Application { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        string DataPreparer { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        NERO_BURN_OPTIONS BurnOptions { get; [param: In] set; }
        /// <summary>
        /// RootFolder is the top of the track's tree. Build it from NeroFolder objects, adding
        /// child folders through Folders.Add and files through Files.Add, then assign the root
        /// here.
        /// </summary>
        NeroFolder RootFolder { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
    }

    /// <summary>
    /// Because of CoClass(typeof(NeroISOTrackClass)), new NeroISOTrack() creates the COM object.
    /// NeroFolder and NeroFile work the same way with their classes, so all three are made directly
    /// rather than fetched.
    /// </summary>
    [ComImport, Guid("47B653C2-873D-419A-BC22-746E0ACB94D8"), CoClass(typeof(NeroISOTrackClass))]
    public interface NeroISOTrack : INeroISOTrack
    {
    }

    [ComImport, Guid("6AA787F2-CD89-44BF-8C12-3FD4AD3DC0AA"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface INeroFolder
    {
        string Name { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        NeroFolders Folders { [return: MarshalAs(UnmanagedType.Interface)] get; }
        NeroFiles Files { [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    [ComImport, Guid("6AF6FFD0-E854-4D84-8457-E4B0EDE0401B"), CoClass(typeof(NeroFolderClass))]
    public interface NeroFolder : INeroFolder
    {
    }

    /// <summary>
    /// NeroFolders and NeroFiles offer only Add. Nothing here reads, counts or removes an added
    /// item, so the tree has to be right as it is built.
    /// </summary>
    [ComImport, Guid("5EA77D9C-5B39-47F7-956B-8C75735D2DA5"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface NeroFolders
    {
        void Add([In, MarshalAs(UnmanagedType.Interface)] NeroFolder pNewVal);
    }

    [ComImport, Guid("C01E59E8-CBBC-4A1D-AB07-16D6C48FF270"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface INeroFile
    {
        string Name { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        string SourceFilePath { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
    }

    [ComImport, Guid("4D72B024-4F06-4DFD-9C05-7EF6E3406D8A"), CoClass(typeof(NeroFileClass))]
    public interface NeroFile : INeroFile
    {
    }

    [ComImport, Guid("DEBD5B39-3670-490D-B11D-41B8DD4C4E00"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface NeroFiles
    {
        void Add([In, MarshalAs(UnmanagedType.Interface)] NeroFile pNewVal);
    }

    /// <summary>
    /// What OnDoneCDInfo reports about the disc in the drive.
    /// </summary>
    [ComImport, Guid("A51A05A3-4EAC-4E9D-AF50-D4756EE82A70"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface NeroCDInfo
    {
        /// <summary>
        /// All four properties are read-only. FreeCapacityInBlocks is counted in blocks, and
        /// AvailableEraseModes is a plain int.
        /// </summary>
        string Artist { [return: MarshalAs(UnmanagedType.BStr)] get; }
        int AvailableEraseModes { get; }
        int FreeCapacityInBlocks { get; }
        bool IsWriteable { get; }
    }

    // These appear only as parameter or return types of the members above.
    [ComImport, Guid("6F44AFBB-88D1-4C8E-A589-CDFFFE2C3FB7")] public interface NeroAudioTrack { }
    /// <summary>
    /// These interfaces declare no members, so a reference of their type can only be passed to or
    /// received from other calls, and nothing can be invoked on it through this declaration.
    /// </summary>
    [ComImport, Guid("59B5396F-B3F9-4767-B5BE-B0B4794910A0")] public interface NeroSpeeds { }
    [ComImport, Guid("B34D4F07-A406-4F0E-A64E-8D62562F8BC9")] public interface NeroVideoItems { }
    [ComImport, Guid("A0983105-D833-4333-BCF0-731559261333")] public interface NeroFileSystemDescContainer { }
    [ComImport, Guid("443FB698-8B79-48AF-B17B-3739EB3D973D")] public interface NeroFreestyleTracks { }
    [ComImport, Guid("D2F64B91-9516-42AB-987A-DA250B857305")] public interface NeroCDStamp { }
    [ComImport, Guid("CB1BEBEE-9B43-4A16-A65E-F7FDA0D6D4FA")] public interface NeroFileSystemBlock { }
    [ComImport, Guid("2BBC6ABD-5689-44A3-BF17-43E3378ABC3F")] public interface INeroFileSystemBlockWriter { }
    [ComImport, Guid("4D41A515-0155-499F-96F3-1C980832AD8E")] public interface NeroFileProducer { }

    /// <summary>
    /// These enums have no named members, so a value must be a cast int such as (AccessMode)1, and
    /// default(AccessMode) is 0.
    /// </summary>
    public enum NERO_ACCESSTYPE { }
    public enum AccessMode { }
    public enum ImageAccessMode { }
}
