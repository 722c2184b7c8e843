/*
 * Declares managed views of COM dual interfaces for directory entries and drives, so .NET code can
 * call them through the runtime's COM interop. Each member is an InternalCall stub that the
 * runtime forwards to the COM object. Strings cross as BSTRs, object arguments as interface
 * pointers and untyped option values as VARIANTs. Two interfaces extend a base. The directory
 * entry container redeclares the entry's nine members before adding two setters. The second drive
 * interface repeats the drive's methods from DispId 16 to 28 before adding option, erase, status
 * and block-access calls.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace NEROLib
{
	/// <summary>
	/// COM binds these members by DispId, not by name, so every DispId and the order of
	/// declarations must stay in step with the type library. Inheriting INeroDirectoryEntry in
	/// managed code does not lay out the base members first in this vtable, so they are
	/// redeclared here first, in the base's order, before the container's own members.
	/// </summary>
	[ComImport, Guid("35AE74CE-6BEA-4435-8A0E-458A78618A55"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface INeroDirectoryEntryContainer : INeroDirectoryEntry
	{
		/// <summary>
		/// Redeclaring with new hides the inherited member, so a caller holding the container
		/// interface binds to this slot; it must keep DispId 1 to reach the same property as the
		/// base.
		/// </summary>
		[DispId(1)]
		new string Name
		{
			// The interop layer copies the returned BSTR into a managed string and frees it, so
			// callers release nothing.
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1)] [return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		[DispId(2)]
		new INeroDirectory SubDirectory
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(2)] [return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// This is a method named get_Content marked SpecialName because it takes a parameter,
		/// which a C# property cannot. The NERO_ENTRY_ERROR status is the return value, and
		/// pContent passes both ways, so the caller reads back whatever the object stores there.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(3), SpecialName]
		new NERO_ENTRY_ERROR get_Content([MarshalAs(UnmanagedType.Interface), In, Out] ref NeroFileContent pContent);

		[DispId(4)]
		new string SourceFilePath
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(4)] [return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		/// <summary>
		/// Both ints are In/Out refs, so the caller passes initialized variables and reads the
		/// result from them after the call. Going by the parameter names, a 64-bit size would be
		/// rebuilt as ((long)hi &lt;&lt; 32) | (uint)lo. The uint cast matters because a low word
		/// of 0x80000000 or more arrives as a negative int.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
		new void Size([In, Out] ref int plHiWordSize, [In, Out] ref int plLoWordSize);

		[DispId(6)]
		new int FilePriority
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
			get;
		}

		[DispId(7)]
		new int DirOrder
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
			get;
		}

		[DispId(8)]
		new int id
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(8)]
			get;
		}

		[DispId(9)]
		new int DataStartSec
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(9)]
			get;
		}

		/// <summary>
		/// The set_ prefix with SpecialName stands for a property put that takes two arguments. The
		/// second argument is named p1, so its meaning has to come from the COM side.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(10), SpecialName]
		void set_Size([In] int lHiWordSize, [In] int p1);

		/// <summary>
		/// DispIds 11 to 16 are not declared on this interface, so this setter sits at 17. It must
		/// keep that number even if members are added around it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(17), SpecialName]
		void set_Flags([In] bool bEnable, [In] int p1);
	}

	/// <summary>
	/// FNonExtensible marks the object's IDispatch as exposing only the members described here, so
	/// late-bound calls to other names fail instead of being resolved at run time.
	/// </summary>
	[ComImport, Guid("78C2CA69-8076-4F10-84D0-2603EA3C2798"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible)]
	public interface INeroDirectoryEntry
	{
		[DispId(1)]
		string Name
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1)] [return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		[DispId(2)]
		INeroDirectory SubDirectory
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(2)] [return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[MethodImpl(MethodImplOptions.InternalCall), DispId(3), SpecialName]
		NERO_ENTRY_ERROR get_Content([MarshalAs(UnmanagedType.Interface), In, Out] ref NeroFileContent pContent);

		[DispId(4)]
		string SourceFilePath
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(4)] [return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		[MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
		void Size([In, Out] ref int plHiWordSize, [In, Out] ref int plLoWordSize);

		[DispId(6)]
		int FilePriority
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
			get;
		}

		[DispId(7)]
		int DirOrder
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
			get;
		}

		[DispId(8)]
		int id
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(8)]
			get;
		}

		[DispId(9)]
		int DataStartSec
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(9)]
			get;
		}
	}

	/// <summary>
	/// A cast to INeroDrive2 succeeds only on objects that answer QueryInterface for this GUID.
	/// Code that must also run on objects exposing only INeroDrive should test with 'as' and fall
	/// back.
	/// </summary>
	[ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("B57881C4-0629-42A9-85D5-68E9A12430E2")]
	public interface INeroDrive2 : INeroDrive
	{
		/// <summary>
		/// Methods 16 to 28 repeat INeroDrive's in the same order and with the same DispIds, so any
		/// change there must be made in both interfaces.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(16), SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		NeroSpeeds get_AvailableSpeeds([In] NERO_ACCESSTYPE accessType, [In] NERO_MEDIA_TYPE nmt);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(17)]
		void EjectCD();

		[MethodImpl(MethodImplOptions.InternalCall), DispId(18)]
		void LoadCD();

		[MethodImpl(MethodImplOptions.InternalCall), DispId(19)]
		int EraseCDRW([In] bool Quick);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(20)]
		void DAE([In] int TrackStartBlock, [In] int TrackLengthInBlocks, [MarshalAs(UnmanagedType.BStr), In] string Filename, [In] int Speed);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(21)]
		void CDInfo([In] NERO_CDINFO_FLAGS Flags);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(22)]
		void BurnVideoCD([MarshalAs(UnmanagedType.Interface), In] NeroVideoItems VideoItems, [In] bool SuperVideoCD, [MarshalAs(UnmanagedType.BStr), In] string TempPath, [MarshalAs(UnmanagedType.Interface), In] INeroISOTrack ISOTrack, [In] NERO_BURN_FLAGS Flags, [In] int Speed);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(23)]
		void BurnImage([MarshalAs(UnmanagedType.BStr), In] string ImageFilename, [In] NERO_BURN_FLAGS Flags, [In] int Speed);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(24)]
		void ImportIsoTrack([In] int TrackNumber, [In] NERO_IMPORT_ISO_TRACK_FLAGS dwFlags);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(25)]
		void BurnFreestyleCD([MarshalAs(UnmanagedType.Interface), In] NeroFileSystemDescContainer pContent, [MarshalAs(UnmanagedType.BStr), In] string Artist, [MarshalAs(UnmanagedType.BStr), In] string Title, [In] bool CDExtra, [MarshalAs(UnmanagedType.Interface), In] INeroISOTrack ISOTrack, [MarshalAs(UnmanagedType.Interface), In] NeroFreestyleTracks FreestyleTracks, [MarshalAs(UnmanagedType.Interface), In] NeroCDStamp CDStamp, [In] NERO_BURN_FLAGS Flags, [In] int Speed, [In] NERO_MEDIA_TYPE type);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(26)]
		void BurnIsoAudioCD([MarshalAs(UnmanagedType.BStr), In] string Artist, [MarshalAs(UnmanagedType.BStr), In] string Title, [In] bool CDExtra, [MarshalAs(UnmanagedType.Interface), In] INeroISOTrack ISOTrack, [MarshalAs(UnmanagedType.Interface), In] NeroAudioTracks AudioTracks, [MarshalAs(UnmanagedType.Interface), In] NeroCDStamp CDStamp, [In] NERO_BURN_FLAGS Flags, [In] int Speed, [In] NERO_MEDIA_TYPE type);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(27)]
		void BurnFileSystemContent([MarshalAs(UnmanagedType.Interface), In] NeroFileSystemDescContainer pContent, [In] NERO_BURN_FLAGS Flags, [In] int Speed, [In] NERO_MEDIA_TYPE type);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(28)]
		void WaitForMedia([In] NERO_MEDIA_TYPE MediaType, [In] NERO_BURN_FLAGS BurnFlags, [MarshalAs(UnmanagedType.Interface), In] NeroCDStamp pCDStamp);
	
		/// <summary>
		/// varOption is marshaled as a VARIANT, so the boxed managed type picks the variant type:
		/// an int becomes VT_I4, a bool VT_BOOL and a string VT_BSTR. Which type each
		/// NERO_DEVICE_OPTION expects is decided by the COM object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(29)]
		void SetDeviceOption([In] NERO_DEVICE_OPTION deviceOption, [MarshalAs(UnmanagedType.Struct), In] object varOption);

		/// <summary>
		/// The returned VARIANT is unboxed to the matching managed type, for example VT_I4 to int,
		/// so callers cast the result according to the option they asked for.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(30)] [return: MarshalAs(UnmanagedType.Struct)]
		object GetDeviceOption([In] NERO_DEVICE_OPTION deviceOption);

		/// <summary>
		/// Without PreserveSig, a failing HRESULT still surfaces as a COMException; the
		/// NERO_DRIVE_ERROR value is the call's ordinary result.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(31)]
		NERO_DRIVE_ERROR UpdateDeviceInfo([In] NERO_MEDIA_TYPE MediaType);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(32)]
		int EraseDisc([In] bool Quick, [In] NERO_ERASE_MODE eraseMode);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(33)]
		void EnableStatusCallback([In] NERO_DRIVESTATUS_TYPE driveStatus, [In] bool bEnable);

		/// <summary>
		/// Numbering jumps from 33 to 35, so new members must take DispIds from the type library
		/// rather than continue the count. ComAliasName only records the parameter's type-library
		/// alias and does not change marshaling.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(35)]
		[return: MarshalAs(UnmanagedType.Interface)]
		NeroFileSystemBlock CreateBlockReader([In, ComAliasName("NEROLib.AccessMode")] AccessMode AccessMode);

		/// <summary>
		/// The writer comes back wrapped in a runtime callable wrapper. The COM object is released
		/// when that wrapper is collected or Marshal.ReleaseComObject is called on it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(36)]
		[return: MarshalAs(UnmanagedType.Interface)]
		INeroFileSystemBlockWriter CreateBlockWriter([In, ComAliasName("NEROLib.AccessMode")] AccessMode AccessMode);
	}

	/// <summary>
	/// Properties take DispIds 1 to 15 and methods begin at 16. INeroDrive2 relies on this method
	/// order for the members it repeats.
	/// </summary>
	[ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible), Guid("3F0F9F15-92CE-11D4-8215-08CB77000000")]
	public interface INeroDrive
	{
		[DispId(1)]
		string DeviceName
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1)] [return: MarshalAs(UnmanagedType.BStr)]
			get;
		}
		[DispId(2)]
		string HostAdapterName
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(2)] [return: MarshalAs(UnmanagedType.BStr)]
			get;
		}
		[DispId(3)]
		int HostAdapterNo
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
			get;
		}
		[DispId(4)]
		int DeviceID
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
			get;
		}
		[DispId(5)]
		NERO_SCSI_DEVTYPE DevType
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
			get;
		}
		[DispId(6)]
		string DriveLetter
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(6)] [return: MarshalAs(UnmanagedType.BStr)]
			get;
		}
		[DispId(7)]
		NERO_CAPABILITIES Capabilities
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
			get;
		}
		[DispId(8)]
		NeroSpeeds ReadSpeeds
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(8)] [return: MarshalAs(UnmanagedType.Interface)]
			get;
		}
		[DispId(9)]
		NeroSpeeds WriteSpeeds
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(9)] [return: MarshalAs(UnmanagedType.Interface)]
			get;
		}
		[DispId(10)]
		bool DeviceReady
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(10)]
			get;
		}
		/// <summary>
		/// IndexerName makes this C# indexer appear to reflection and other languages as a property
		/// named CDRWErasingTime, while C# callers write drive[quick]. On the COM side it is a
		/// property get at DispId 11 taking one argument.
		/// </summary>
		[DispId(11), IndexerName("CDRWErasingTime")]
		int this[[In]  bool Quick] 
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(11)]
			get;
		}
		[DispId(12)]
		string BufUnderrunProtName
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(12)] [return: MarshalAs(UnmanagedType.BStr)]
			get;
		}
		[DispId(13)]
		int MandatoryBUPSpeed
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
			get;
		}
		[DispId(14)]
		int MediaSupport
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(14)]
			get;
		}
		[DispId(15)]
		int DriveBufferSize
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(15)]
			get;
		}

		/// <summary>
		/// Like get_Content on the entry interfaces, this is a property get with parameters. It is
		/// therefore called as a method with both the access type and the media type.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(16), SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		NeroSpeeds get_AvailableSpeeds([In] NERO_ACCESSTYPE accessType, [In] NERO_MEDIA_TYPE nmt);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(17)]
		void EjectCD();

		[MethodImpl(MethodImplOptions.InternalCall), DispId(18)]
		void LoadCD();

		[MethodImpl(MethodImplOptions.InternalCall), DispId(19)]
		int EraseCDRW([In] bool Quick);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(20)]
		void DAE([In] int TrackStartBlock, [In] int TrackLengthInBlocks, [MarshalAs(UnmanagedType.BStr), In] string Filename, [In] int Speed);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(21)]
		void CDInfo([In] NERO_CDINFO_FLAGS Flags);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(22)]
		void BurnVideoCD([MarshalAs(UnmanagedType.Interface), In] NeroVideoItems VideoItems, [In] bool SuperVideoCD, [MarshalAs(UnmanagedType.BStr), In] string TempPath, [MarshalAs(UnmanagedType.Interface), In] INeroISOTrack ISOTrack, [In] NERO_BURN_FLAGS Flags, [In] int Speed);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(23)]
		void BurnImage([MarshalAs(UnmanagedType.BStr), In] string ImageFilename, [In] NERO_BURN_FLAGS Flags, [In] int Speed);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(24)]
		void ImportIsoTrack([In] int TrackNumber, [In] NERO_IMPORT_ISO_TRACK_FLAGS dwFlags);

		/// <summary>
		/// The same positional rule as in INeroDrive2 applies: the ten arguments must keep this
		/// order and these marshaling attributes to match the COM method's signature.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(25)]
		void BurnFreestyleCD([MarshalAs(UnmanagedType.Interface), In] NeroFileSystemDescContainer pContent, [MarshalAs(UnmanagedType.BStr), In] string Artist, [MarshalAs(UnmanagedType.BStr), In] string Title, [In] bool CDExtra, [MarshalAs(UnmanagedType.Interface), In] INeroISOTrack ISOTrack, [MarshalAs(UnmanagedType.Interface), In] NeroFreestyleTracks FreestyleTracks, [MarshalAs(UnmanagedType.Interface), In] NeroCDStamp CDStamp, [In] NERO_BURN_FLAGS Flags, [In] int Speed, [In] NERO_MEDIA_TYPE type);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(26)]
		void BurnIsoAudioCD([MarshalAs(UnmanagedType.BStr), In] string Artist, [MarshalAs(UnmanagedType.BStr), In] string Title, [In] bool CDExtra, [MarshalAs(UnmanagedType.Interface), In] INeroISOTrack ISOTrack, [MarshalAs(UnmanagedType.Interface), In] NeroAudioTracks AudioTracks, [MarshalAs(UnmanagedType.Interface), In] NeroCDStamp CDStamp, [In] NERO_BURN_FLAGS Flags, [In] int Speed, [In] NERO_MEDIA_TYPE type);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(27)]
		void BurnFileSystemContent([MarshalAs(UnmanagedType.Interface), In] NeroFileSystemDescContainer pContent, [In] NERO_BURN_FLAGS Flags, [In] int Speed, [In] NERO_MEDIA_TYPE type);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(28)]
		void WaitForMedia([In] NERO_MEDIA_TYPE MediaType, [In] NERO_BURN_FLAGS BurnFlags, [MarshalAs(UnmanagedType.Interface), In] NeroCDStamp pCDStamp);
	}
}
