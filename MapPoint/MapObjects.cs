namespace MapPoint
{
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// A point on the globe. The map makes it (GetLocation, XYToLocation) and measures between two
    /// of them (Distance); no caller reads a member of it.
    /// </summary>
    [ComImport()]
    [Guid("01CBC6E7-A9FA-4851-80FB-1380BDE4B409")]
    public interface Location
    {
    }
    
    [ComImport()]
    [Guid("32C7BCAB-699D-4105-AB13-90104452C9A3")]
    public interface Pushpin
    {
    }
    
    [ComImport()]
    [Guid("FF40CCE0-2923-487F-A97C-7967B26E1864")]
    public interface FindResults
    {
    }
    
    [ComImport()]
    [Guid("7B8C33C4-B5AB-439A-9A17-F730C8D5022D")]
    public interface StreetAddress
    {
    }
}
