/*
 * Wraps a COM directory entry object so managed code can read its name, source path, priorities,
 * ids and size, and can set its size and flags. Every member is extern and forwards to the COM
 * object with this Guid. Calls made through INeroDirectoryEntry and calls made through the
 * container interfaces reach the same object.
 */
namespace NEROLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("3F5569F3-DC88-4ACB-9DE2-62EAD8ECD0FF")]
[ClassInterface(ClassInterfaceType.None)]
[ComImport()]
    public class NeroDirectoryEntryContainerClass : INeroDirectoryEntryContainer,
        NeroDirectoryEntryContainer, INeroDirectoryEntry
    { 
        /// <summary>
        /// Both ints are passed by reference in and out, so their values go to the COM object and
        /// are overwritten with what it writes back. The caller must therefore supply a variable
        /// for each half.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        virtual public extern void Size(
            [In, Out] ref int plHiWordSize, [In, Out] ref int plLoWordSize);

        /// <summary>
        /// SpecialName marks this as a property setter. It takes two ints in one call, the first
        /// named as a high word and the second named p1.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(10)]
        virtual public extern void set_Size([In] int lHiWordSize, [In] int p1);

        /// <summary>
        /// This is also a setter, and it sends a bool and an int together.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(17)]
        virtual public extern void set_Flags([In] bool bEnable, [In] int p1);

        /// <summary>
        /// The getters below are read-only, for INeroDirectoryEntry and the container alike; values
        /// are only read from the engine, not cached.
        /// </summary>
        virtual public extern string Name
        {
            // The BStr result is converted to a new managed string on every read.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// Returns the entry's directory as an INeroDirectory, through which Item, the enumerator
        /// and Count can be used.
        /// </summary>
        virtual public extern INeroDirectory SubDirectory
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// get_Content passes the content by ref, so the engine may replace the caller's reference,
        /// and the read returns an entry error code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern NERO_ENTRY_ERROR get_Content(
            [In, Out] [MarshalAs(UnmanagedType.Interface)] ref NeroFileContent pContent);


        virtual public extern string SourceFilePath
        {
            // The path, like Name, is returned as a BStr and converted on each read.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }


        /// <summary>
        /// This explicit slot lets a call through INeroDirectoryEntry reach Size with the same
        /// in-out pair as the public method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void NEROLib.INeroDirectoryEntry.Size(
            [In, Out] ref int plHiWordSize, [In, Out] ref int plLoWordSize);


        virtual public extern int FilePriority
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }


        virtual public extern int DirOrder
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }


        virtual public extern int id
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// Like FilePriority, DirOrder and id, this has no setter, so this class offers no way to
        /// change the value.
        /// </summary>
        virtual public extern int DataStartSec
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

    }
}
