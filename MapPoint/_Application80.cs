/*
 * Declares the COM dual interface that .NET code uses to drive an external map application:
 * reading its identity strings, opening or creating maps, moving and sizing its window,
 * registering commands and quitting it. Every member is an InternalCall stub, so the runtime
 * forwards each call to the COM object. Strings are marshalled as BSTRs and object results as COM
 * interfaces. The returned Application and Map objects lead to the other interfaces, such as _Map,
 * which carry the map-level work.
 */
namespace MapPoint
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// This is a dual interface with no InterfaceType attribute, so the runtime binds calls through
    /// the vtable in the order the members are declared here. Reordering, inserting or removing
    /// members sends calls to the wrong slot. The Guid and DispIds must also stay unchanged for
    /// late-bound callers.
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("31851F81-AFE6-11D2-A3C9-00C04F72F340")]
    public interface _Application80
    {
        
        /// <summary>
        /// A getter whose result is marshalled as Interface hands back a runtime-callable wrapper
        /// around the COM object, and that wrapper holds a COM reference until it is released or
        /// collected.
        /// </summary>
        [DispId(0x6000011)]
        MapPoint.Application Application
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000011)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        [DispId(-803)]
        MapPoint.Application Parent
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(-803)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        [DispId(-800)]
        string Name
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(-800)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// ActiveMap gives access to the _Map members. Each read of this property is a separate COM
        /// call rather than a value held on the .NET side.
        /// </summary>
        [DispId(0x6000101)]
        MapPoint.Map ActiveMap
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000101)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// AddToRecentFiles defaults to false here, and NewMap's Template defaults to an empty
        /// string. C# copies such defaults into each call site at compile time, so changing them
        /// here does not affect callers until they are recompiled.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020103)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MapPoint.Map OpenMap([In()] [MarshalAs(UnmanagedType.BStr)] string FileName, [In()] bool AddToRecentFiles = false);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020104)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MapPoint.Map NewMap([In()] [MarshalAs(UnmanagedType.BStr)] string Template = "");
        
        /// <summary>
        /// Caption, like the geometry and state properties below, uses one DispId for both its
        /// getter and its setter. The [param: In()] on each setter marks the value as passed only
        /// into the COM object.
        /// </summary>
        [DispId(0x6000106)]
        string Caption
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000106)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000106)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        [DispId(0x6000015)]
        string Path
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000015)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        [DispId(0x6000107)]
        string DefaultFilePath
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000107)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        [DispId(0x6000014)]
        string FullName
        {
            // FHidden hides this getter in the type library; it still works when called.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [TypeLibFunc(TypeLibFuncFlags.FHidden)]
            [DispId(0x6000014)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        [DispId(0x6000108)]
        string Version
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000108)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        [DispId(0x6000109)]
        string Build
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000109)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020119)]
        void Activate();
        
        /// <summary>
        /// Height, Left, Width and Top are 32-bit integers passed by value. Nothing on this side
        /// checks their range, so any int is handed to the application unchanged.
        /// </summary>
        [DispId(0x6000112)]
        int Height
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000112)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000112)]
            [param: In()]
            set;
        }
        
        [DispId(0x6000113)]
        int Left
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000113)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000113)]
            [param: In()]
            set;
        }
        
        [DispId(0x6000114)]
        int Width
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000114)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000114)]
            [param: In()]
            set;
        }
        
        [DispId(0x6000115)]
        int Top
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000115)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000115)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Visible crosses as a bool, which COM interop marshals as a VARIANT_BOOL in COM interface
        /// methods.
        /// </summary>
        [DispId(0x6000116)]
        bool Visible
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000116)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000116)]
            [param: In()]
            set;
        }
        
        [DispId(0x6000117)]
        MapPoint.GeoWindowState WindowState
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000117)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000117)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Target is marshalled as IDispatch, so the object passed is exposed to the application
        /// through a late-bound dispatch interface. RemoveCommands takes a Target marshalled the
        /// same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020120)]
        void AddCommand([In()] [MarshalAs(UnmanagedType.BStr)] string DisplayName, [In()] [MarshalAs(UnmanagedType.BStr)] string MethodName, [In()] [MarshalAs(UnmanagedType.IDispatch)] object Target);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020121)]
        void RemoveCommands([In()] [MarshalAs(UnmanagedType.IDispatch)] object Target);
        
        [DispId(0x6000102)]
        MapPoint.GeoUnits Units
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000102)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000102)]
            [param: In()]
            set;
        }
        
        [DispId(0x6000118)]
        MapPoint.GeoPaneState PaneState
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000118)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000118)]
            [param: In()]
            set;
        }
        
        [DispId(0x6000111)]
        MapPoint.GeoMapRegion Region
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000111)]
            get;
        }
        
        /// <summary>
        /// This Quit is a method the caller invokes on the application. It is unrelated to the Quit
        /// callback in _ApplicationEvents, which sits on a different interface with a different
        /// DispId.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020105)]
        void Quit();
    }
}
