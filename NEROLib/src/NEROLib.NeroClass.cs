/*
 * Declares .NET wrappers for two COM classes of the Nero library: a main object that returns drive
 * collections, reports its version and errors, aborts work and is an event source, and a data
 * input stream that accepts written buffers. Every extern member is an InternalCall, so the
 * runtime forwards it to the COM object and no managed body runs. The main class exposes some
 * methods both publicly and again as explicit INero members, and its settings and error properties
 * are reachable only through an INero reference.
 */
namespace NEROLib {
    
    
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("F3FBC8E5-93A3-11D4-8217-A85459000000")]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("NEROLib._INeroEvents\0\0")]
    [System.Runtime.InteropServices.ComImport()]
    public partial class NeroClass : INero2, Nero, _INeroEvents_Event, INero {

        /// <summary>
        /// The enum is not range-checked, so a combined mask such as NERO_MEDIA_DVD_ANY (12) or any
        /// unnamed sum of media bits is passed as it stands.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern NeroDrives GetDrives([System.Runtime.InteropServices.In()] NERO_MEDIA_TYPE lVal);
        
        /// <summary>
        /// The four version parts come back through ref arguments marked In and Out, so each
        /// variable must be assigned before the call, as C# requires of ref, and holds the returned
        /// part after it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        public virtual extern void APIVersion([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref short pmajhi, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref short pmajlo, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref short pminhi, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref short pminlo);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        public virtual extern void ClearErrors();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        public virtual extern void Abort();
        
        /// <summary>
        /// The image file name crosses as a BSTR, and the result is a NeroCDInfo interface rather
        /// than a managed object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern NeroCDInfo GetDiscImageInfo([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrImageFilename);

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        public virtual extern void EnableDriveChangeCallback([System.Runtime.InteropServices.In()] bool bEnable);

        /// <summary>
        /// Filename crosses as a BSTR and ImageAccessMode is typed through its type-library alias;
        /// the result is returned as an INeroFileSystemBlockWriter interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern INeroFileSystemBlockWriter CreateBlockAccessFromImage([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Filename, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.ComAliasNameAttribute("NEROLib.ImageAccessMode")] ImageAccessMode ImageAccessMode);

        /// <summary>
        /// Explicit INero member, so callers must cast to INero to read or set it; the string
        /// crosses as a BSTR in both directions.
        /// </summary>
        extern string INero.LanguageFile {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Like OverburnSize below, this is read and written only through an INero reference;
        /// nothing in the wrapper ties the two values together.
        /// </summary>
        extern bool INero.EnableOverburn {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        extern int INero.OverburnSize {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        /// <summary>
        /// Has only a getter, as does ErrorLog below, so neither can be assigned from .NET.
        /// </summary>
        extern string INero.LastError {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        
        extern string INero.ErrorLog {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// Second GetDrives declaration bound to the INero slot: a call through an INero reference
        /// lands here, while a call on a NeroClass reference lands on the public method above.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        extern NeroDrives INero.GetDrives([System.Runtime.InteropServices.In()] NERO_MEDIA_TYPE lVal);

        /// <summary>
        /// Indexer keyed by NERO_MEDIA_TYPE that returns a string, usable only as
        /// ((INero)obj)[mediaType], and it has no setter.
        /// </summary>
        extern string INero.this[[System.Runtime.InteropServices.In()] NERO_MEDIA_TYPE lVal] {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// Setter only, so the buffer size can be written but not read back through this wrapper.
        /// </summary>
        extern int INero.WriteBufferSize {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        /// <summary>
        /// Also set-only, unlike LanguageFile above, which has both accessors.
        /// </summary>
        extern string INero.RuntimeLanguageFile {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Explicit INero versions of APIVersion, ClearErrors and Abort mirror the public ones
        /// above, so the same calls work whether the object is typed as NeroClass or as INero.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void INero.APIVersion([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref short pmajhi, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref short pmajlo, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref short pminhi, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref short pminlo);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void INero.ClearErrors();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void INero.Abort();

    }
    

    /// <summary>
    /// ComImport class for the data input stream, declared without the TypeLibType FCanCreate flag
    /// that the main class carries.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("E22059F9-D6FF-4A11-842A-BA2C16085CE1")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComImport()]
    public class NeroDataInputStreamClass : INeroDataInputStream, NeroDataInputStream {
        
        /// <summary>
        /// varBuffer is marshaled as a VARIANT (UnmanagedType.Struct), so an array or other value
        /// can be passed in it, and lSize goes across as a separate integer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual extern void Write([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object varBuffer, [System.Runtime.InteropServices.In()] int lSize);
    }
}
