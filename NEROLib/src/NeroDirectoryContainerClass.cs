/*
 * Wraps a COM directory object so managed code can list, look up, add and remove the entries of
 * one directory. Every member is extern, so each call goes straight to the COM object named by the
 * class Guid and no state is kept on the managed side. The object is reached through three
 * interfaces at once, and the INeroDirectory members are implemented explicitly so they get their
 * own slots. AddDirectory and SubDirectory return another container of this kind, which is how a
 * caller moves down a directory tree.
 */
namespace NEROLib
{ 
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Collections;

/// <summary>
/// ComImport with this Guid makes creating the class activate the COM class of that CLSID.
/// ClassInterfaceType.None exposes only the listed interfaces, and DefaultMember marks Item as the
/// default member for languages that use one.
/// </summary>
[Guid("4B4EB92E-62AC-478F-9C3A-CC766467BB48")]
[ClassInterface(ClassInterfaceType.None)]
[DefaultMember("Item")]
[ComImport()]
    public class NeroDirectoryContainerClass : INeroDirectoryContainer,
        NeroDirectoryContainer, INeroDirectory
    {
        /// <summary>
        /// DispId 0 is the COM default-value id, which matches the DefaultMember attribute; the COM
        /// object decides the valid index range and its base.
        /// </summary>
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern INeroDirectoryEntry Item([In] int Index);
        /// <summary>
        /// DispId -4 is the standard COM id for a new enumerator. The custom marshaler turns the
        /// returned COM enumerator into an IEnumerator so foreach works, and FRestricted hides the
        /// method from script callers.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, 
            MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern IEnumerator GetEnumerator();


        /// <summary>
        /// The new subdirectory comes back as a container, so the same add calls can fill it in
        /// turn.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        virtual public extern NeroDirectoryContainer AddDirectory(
            [MarshalAs(UnmanagedType.BStr)] [In] string bstrName, 
            [In] int lDirectoryPriority);

        /// <summary>
        /// The length is passed as two int arguments, a high word and a low word, so a caller
        /// holding one length value must split it first. The producer goes across as an interface
        /// pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.Interface)]
        virtual public extern NeroDirectoryEntryContainer AddFile(
            [MarshalAs(UnmanagedType.BStr)]  [In] string bstrName, 
            [MarshalAs(UnmanagedType.Interface)]  [In] NeroFileProducer pProducer, 
            [In] int iHiWordLength, [In] int iLoWordLength, [In] int iPriority, 
            [In] int iDirectoryPriority);

        /// <summary>
        /// These explicit slots answer Item, the enumerator and Count when the object is reached
        /// through INeroDirectory, and unlike the public members they carry no DispId.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern INeroDirectoryEntry NEROLib.INeroDirectory.Item([In] int Index);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, 
            MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        extern IEnumerator NEROLib.INeroDirectory.GetEnumerator();
        
        /// <summary>
        /// Count has no public counterpart here, so it can only be read through an INeroDirectory
        /// reference.
        /// </summary>
        extern int NEROLib.INeroDirectory.Count
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }


        /// <summary>
        /// Unlike AddFile, this takes a source path instead of a producer and takes no length
        /// arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        virtual public extern NeroDirectoryEntryContainer AddFile2(
            [MarshalAs(UnmanagedType.BStr)]  [In] string bstrName,    
            [MarshalAs(UnmanagedType.BStr)]  [In] string bstrSourcePath, 
            [In] int iPriority, [In] int iDirectoryPriority);



        /// <summary>
        /// Removal is by name, and the bool result comes from the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        virtual public extern bool RemoveEntry(
            [MarshalAs(UnmanagedType.BStr)]  [In] string bstrName);



        /// <summary>
        /// Entry looks up by name and Entry2 by position, and both return the entry container type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        virtual public extern NeroDirectoryEntryContainer Entry(
            [MarshalAs(UnmanagedType.BStr)]  [In] string bstrName);


        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.Interface)]
        virtual public extern NeroDirectoryEntryContainer Entry2([In] int iIndex);


        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        [return: MarshalAs(UnmanagedType.Interface)]
        virtual public extern NeroDirectoryContainer SubDirectory(
            [MarshalAs(UnmanagedType.BStr)]  [In] string bstrName);

    } // NeroDirectoryContainerClass 
} // NEROLib 
