namespace MapPoint
{
    /// <summary>
    /// The enumerations that the interop interfaces use. Each holds only the members that those
    /// interfaces name as a default value.
    /// </summary>
    public enum GeoWindowState
    {
    }
    
    public enum GeoUnits
    {
    }
    
    public enum GeoPaneState
    {
    }
    
    public enum GeoMapRegion
    {
    }
    
    public enum GeoPanCmd
    {
    }
    
    public enum GeoSaveFormat
    {
        geoFormatMap,
    }
    
    public enum GeoPrintArea
    {
        geoPrintMap,
    }
    
    public enum GeoPrintQuality
    {
        geoPrintQualityNormal,
    }
    
    public enum GeoPrintOrientation
    {
        geoPrintPortrait,
    }
    
    public enum GeoFindState
    {
        geoFindDefault,
    }
}
