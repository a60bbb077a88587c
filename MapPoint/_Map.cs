/*
 * Declares the COM dual interface for one open map: saving and printing it, finding places,
 * addresses and pushpins, converting between screen pixels and locations, and moving the view by
 * panning, zooming and history. Calls go through the runtime to the COM object. Results such as
 * Location, Pushpin, FindResults and StreetAddress come back as further COM interfaces. A Location
 * returned by one member serves as input to others, such as AddPushpin, Distance and LocationToX.
 */
namespace MapPoint
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Members are bound through the vtable in declaration order, which differs from DispId order.
    /// For example, PrintOut (0x6020208) comes after Save (0x6020209), so sorting members by DispId
    /// would send early-bound calls to the wrong methods.
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("52BEC548-B6B1-4434-9783-D44863E7AF3B")]
    public interface _Map
    {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020209)]
        void Save();
        
        /// <summary>
        /// Optional together with DefaultParameterValue gives C# callers the same optional
        /// arguments as "= value" syntax. Calling SaveAs() passes an empty FileName, geoFormatMap
        /// and true for AddToRecentFiles.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020210)]
        void SaveAs([In()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string FileName, [In()] [Optional()] [DefaultParameterValue(MapPoint.GeoSaveFormat.geoFormatMap)] MapPoint.GeoSaveFormat SaveFormat, [In()] [Optional()] [DefaultParameterValue(true)] bool AddToRecentFiles);
        
        /// <summary>
        /// PrintOut takes ten optional arguments in a fixed order. A named argument such as Copies:
        /// 2 sets one of them, and the rest take the defaults shown: print area geoPrintMap, 1
        /// copy, normal quality, portrait, and Collate, IncludeLegend, IncludeOverview and Faxable
        /// all false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020208)]
        void PrintOut([In()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string OutputFileName, [In()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string Title, [In()] [Optional()] [DefaultParameterValue(1)] int Copies, [In()] [Optional()] [DefaultParameterValue(MapPoint.GeoPrintArea.geoPrintMap)] MapPoint.GeoPrintArea PrintArea, [In()] [Optional()] [DefaultParameterValue(MapPoint.GeoPrintQuality.geoPrintQualityNormal)] MapPoint.GeoPrintQuality PrintQuality, [In()] [Optional()] [DefaultParameterValue(MapPoint.GeoPrintOrientation.geoPrintPortrait)] MapPoint.GeoPrintOrientation PrintOrientation, [In()] [Optional()] [DefaultParameterValue(false)] bool Collate, [In()] [Optional()] [DefaultParameterValue(false)] bool IncludeLegend, [In()] [Optional()] [DefaultParameterValue(false)] bool IncludeOverview, [In()] [Optional()] [DefaultParameterValue(false)] bool Faxable);
        
        /// <summary>
        /// Hidden in the type library. Returns a late-bound IDispatch, so the caller has to cast the result
        /// or use dynamic.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(0x6020204)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Find([In()] [MarshalAs(UnmanagedType.BStr)] string Name);
        
        /// <summary>
        /// ShowFindDialog80 and ShowFindDialog share their first three parameters, and only
        /// ShowFindDialog adds AutoConfirmExactMatch. Like Find, both return a late-bound IDispatch
        /// rather than a typed interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020219)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object ShowFindDialog80([In()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string Name, [In()] [Optional()] [DefaultParameterValue(MapPoint.GeoFindState.geoFindDefault)] MapPoint.GeoFindState FindState, [In()] [Optional()] [DefaultParameterValue(0)] int HWndParent);
        
        /// <summary>
        /// AddressStrings is a ref object[] and is marshalled as a SAFEARRAY of VARIANTs passed by
        /// reference, so the COM object can hand back a different array through the same variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020205)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MapPoint.Location FindAddress([In()] [MarshalAs(UnmanagedType.BStr)] string Street, [In()] ref object[] AddressStrings);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020206)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MapPoint.Pushpin FindPushpin([In()] [MarshalAs(UnmanagedType.BStr)] string Name);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020220)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MapPoint.Pushpin AddPushpin([In()] [MarshalAs(UnmanagedType.Interface)] MapPoint.Location AtLocation, [In()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string Name);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020202)]
        void CopyMap();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020218)]
        void CopyDirections();
        
        /// <summary>
        /// Distance takes two Location interfaces and returns the double computed by the COM
        /// object. No Location is created or checked on this side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020203)]
        double Distance([In()] [MarshalAs(UnmanagedType.Interface)] MapPoint.Location StartLocation, [In()] [MarshalAs(UnmanagedType.Interface)] MapPoint.Location EndLocation);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(0x6020207)]
        void GoToLatLong([In()] double Latitude, [In()] double Longitude, [In()] [Optional()] [DefaultParameterValue(0D)] double Altitude);
        
        /// <summary>
        /// GetLocation and the hidden GoToLatLong take latitude and longitude as doubles with
        /// Altitude optional at 0, so GetLocation(47.6, -122.3) makes the same call as
        /// GetLocation(47.6, -122.3, 0).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020222)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MapPoint.Location GetLocation([In()] double Latitude, [In()] double Longitude, [In()] [Optional()] [DefaultParameterValue(0D)] double Altitude);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x602020C)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MapPoint.FindResults FindResults([In()] [MarshalAs(UnmanagedType.BStr)] string Name);
        
        /// <summary>
        /// Country is Optional with no default and is marshalled as a VARIANT. When a C# caller
        /// omits it, Type.Missing is passed, which COM interop sends as an absent argument rather
        /// than as an empty value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x602020D)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MapPoint.FindResults FindAddressResults([In()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string Street, [In()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string City, [In()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string OtherCity, [In()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string Region, [In()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string PostalCode, [In()] [Optional()] [MarshalAs(UnmanagedType.Struct)] object Country);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020228)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object ShowFindDialog([In()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string Name, [In()] [Optional()] [DefaultParameterValue(MapPoint.GeoFindState.geoFindDefault)] MapPoint.GeoFindState FindState, [In()] [Optional()] [DefaultParameterValue(0)] int HWndParent, [In()] [Optional()] [DefaultParameterValue(false)] bool AutoConfirmExactMatch);
        
        /// <summary>
        /// XYToLocation turns a pixel position into a Location. LocationToX and LocationToY each
        /// return one coordinate, so converting a Location back to an X,Y pair takes two calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x602020E)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MapPoint.Location XYToLocation([In()] int X, [In()] int Y);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x602020F)]
        int LocationToX([In()] [MarshalAs(UnmanagedType.Interface)] MapPoint.Location Where);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x602021A)]
        int LocationToY([In()] [MarshalAs(UnmanagedType.Interface)] MapPoint.Location Where);
        
        /// <summary>
        /// Pan takes a GeoPanCmd direction, and PanFactor is written as 0 into the call when the
        /// caller omits it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x602021B)]
        void Pan([In()] MapPoint.GeoPanCmd PanDirection, [In()] [Optional()] [DefaultParameterValue(0D)] double PanFactor);
        
        /// <summary>
        /// ArrayOfLocations is typed object and marshalled as a VARIANT, so the compiler does not
        /// check that an array of Location objects is passed; what is accepted is decided by the
        /// COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x602021D)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MapPoint.Location Union([In()] [MarshalAs(UnmanagedType.Struct)] object ArrayOfLocations);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020226)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MapPoint.FindResults ObjectsFromPoint([In()] int X, [In()] int Y);
        
        /// <summary>
        /// ZoomIn, ZoomOut, GoBack and GoForward take no arguments and act on the map's current
        /// view inside the application.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x602021E)]
        void ZoomIn();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x602021F)]
        void ZoomOut();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020224)]
        void GoBack();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020223)]
        void GoForward();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x602002C)]
        void Paste();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x600022F)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MapPoint.StreetAddress ParseStreetAddress([In()] [MarshalAs(UnmanagedType.BStr)] string Address);
        
        /// <summary>
        /// FindPlaceResults is declared last, so its vtable slot follows ParseStreetAddress. A new
        /// member can go after it only if the COM interface defines one in that slot.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6020231)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MapPoint.FindResults FindPlaceResults([In()] [MarshalAs(UnmanagedType.BStr)] string Name);
    }
}
