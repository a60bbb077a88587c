// Stand-in for the map application, a host program that these machines lack. It shows one blank
// map window (no map art) that spreads the whole globe over its client area, raises the mouse and
// close events that the program handles, and measures great-circle distances in miles. Members that
// nothing in the project calls throw NotSupportedException.
namespace MapPoint
{
    using System;
    using System.Drawing;
    using System.Windows.Forms;
    
    
    public class ApplicationClass : MapPoint.Application
    {
        private readonly Form window = new Form();
        private readonly MapClass map;
        
        public ApplicationClass()
        {
            window.Text = "Map";
            window.ClientSize = new Size(720, 360);
            map = new MapClass(window);
            window.FormClosing += (sender, e) =>
            {
                bool cancel = false;
                BeforeClose?.Invoke(out cancel);
                e.Cancel = cancel;
            };
        }
        
        public event _ApplicationEvents_BeforeCloseEventHandler BeforeClose;
        
        /// <summary>
        /// Only stored in this stub, so it changes nothing about when the window closes. In the
        /// real application, true leaves the closing to the user.
        /// </summary>
        public bool UserControl { get; set; }
        
        public bool Visible
        {
            get => window.Visible;
            set => window.Visible = value;
        }
        
        public MapPoint.Map ActiveMap => map;
        
        public event _ApplicationEvents_NewEventHandler New { add => throw new NotSupportedException(); remove => throw new NotSupportedException(); }
        public event _ApplicationEvents_OpenEventHandler Open { add => throw new NotSupportedException(); remove => throw new NotSupportedException(); }
        event _ApplicationEvents_QuitEventHandler MapPoint.Application.Quit { add => throw new NotSupportedException(); remove => throw new NotSupportedException(); }
        public event _ApplicationEvents_BeforeSaveEventHandler BeforeSave { add => throw new NotSupportedException(); remove => throw new NotSupportedException(); }
        public MapPoint.Application Application => throw new NotSupportedException();
        public MapPoint.Application Parent => throw new NotSupportedException();
        public string Name => throw new NotSupportedException();
        public MapPoint.Map OpenMap(string FileName, bool AddToRecentFiles) => throw new NotSupportedException();
        public MapPoint.Map NewMap(string Template) => throw new NotSupportedException();
        public string Caption { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Path => throw new NotSupportedException();
        public string DefaultFilePath => throw new NotSupportedException();
        public string FullName => throw new NotSupportedException();
        public string Version => throw new NotSupportedException();
        public string Build => throw new NotSupportedException();
        public void Activate() => throw new NotSupportedException();
        public int Height { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public int Left { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public int Width { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public int Top { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public GeoWindowState WindowState { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public void AddCommand(string DisplayName, string MethodName, object Target) => throw new NotSupportedException();
        public void RemoveCommands(object Target) => throw new NotSupportedException();
        public GeoUnits Units { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public GeoPaneState PaneState { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public GeoMapRegion Region => throw new NotSupportedException();
        public void Quit() => throw new NotSupportedException();
    }
    
    /// <summary>
    /// The map of the stand-in's window. Pixel (0, 0) is latitude 90, longitude -180; the client
    /// area's far corner is latitude -90, longitude 180.
    /// </summary>
    public class MapClass : MapPoint.Map
    {
        private const double EarthRadiusMiles = 3958.8;
        private readonly Control window;
        
        internal MapClass(Control window)
        {
            this.window = window;
            window.MouseMove += (sender, e) => MouseMove?.Invoke(ButtonNumber(e.Button), ShiftNumber(), e.X, e.Y);
            // The blank window does nothing with a click, so a Cancel leaves nothing to drop.
            window.MouseDown += (sender, e) => BeforeClick?.Invoke(ButtonNumber(e.Button), ShiftNumber(), e.X, e.Y, out _);
        }
        
        public event _MapEvents_BeforeClickEventHandler BeforeClick;
        
        public event _MapEvents_MouseMoveEventHandler MouseMove;
        
        private static int ButtonNumber(MouseButtons button)
        {
            switch (button)
            {
                case MouseButtons.Left: return 1;
                case MouseButtons.Right: return 2;
                case MouseButtons.Middle: return 4;
                default: return 0;
            }
        }
        
        private static int ShiftNumber()
        {
            Keys keys = Control.ModifierKeys;
            return ((keys & Keys.Shift) != 0 ? 1 : 0) | ((keys & Keys.Control) != 0 ? 2 : 0) | ((keys & Keys.Alt) != 0 ? 4 : 0);
        }
        
        /// <summary>
        /// The real map reads the point from the map it shows, at its current view and projection.
        /// This stub always spreads the whole globe evenly over the client area.
        /// </summary>
        public MapPoint.Location XYToLocation(int X, int Y)
        {
            Size size = window.ClientSize;
            return new LocationClass(90 - 180.0 * Y / size.Height, 360.0 * X / size.Width - 180);
        }
        
        /// <summary>
        /// This stub ignores Altitude. The real map keeps it as the height from which the location
        /// is viewed.
        /// </summary>
        public MapPoint.Location GetLocation(double Latitude, double Longitude, double Altitude) => new LocationClass(Latitude, Longitude);
        
        /// <summary>
        /// Great-circle distance on a sphere of the Earth's radius, by the haversine formula.
        /// </summary>
        public double Distance(MapPoint.Location StartLocation, MapPoint.Location EndLocation)
        {
            // This stub always measures in miles, while the real map gives the distance in the
            // application's current Units. Here, a Location not made by this stub fails the cast.
            LocationClass start = (LocationClass)StartLocation, end = (LocationClass)EndLocation;
            double sinLat = Math.Sin(Radians(end.Latitude - start.Latitude) / 2);
            double sinLon = Math.Sin(Radians(end.Longitude - start.Longitude) / 2);
            double h = sinLat * sinLat + Math.Cos(Radians(start.Latitude)) * Math.Cos(Radians(end.Latitude)) * sinLon * sinLon;
            return 2 * EarthRadiusMiles * Math.Asin(Math.Min(1, Math.Sqrt(h)));
        }
        
        private static double Radians(double degrees) => degrees * Math.PI / 180;
        
        public void Save() => throw new NotSupportedException();
        public void SaveAs(string FileName, GeoSaveFormat SaveFormat, bool AddToRecentFiles) => throw new NotSupportedException();
        public void PrintOut(string OutputFileName, string Title, int Copies, GeoPrintArea PrintArea, GeoPrintQuality PrintQuality, GeoPrintOrientation PrintOrientation, bool Collate, bool IncludeLegend, bool IncludeOverview, bool Faxable) => throw new NotSupportedException();
        public object Find(string Name) => throw new NotSupportedException();
        public object ShowFindDialog80(string Name, GeoFindState FindState, int HWndParent) => throw new NotSupportedException();
        public MapPoint.Location FindAddress(string Street, ref object[] AddressStrings) => throw new NotSupportedException();
        public Pushpin FindPushpin(string Name) => throw new NotSupportedException();
        public Pushpin AddPushpin(MapPoint.Location AtLocation, string Name) => throw new NotSupportedException();
        public void CopyMap() => throw new NotSupportedException();
        public void CopyDirections() => throw new NotSupportedException();
        public void GoToLatLong(double Latitude, double Longitude, double Altitude) => throw new NotSupportedException();
        public FindResults FindResults(string Name) => throw new NotSupportedException();
        public FindResults FindAddressResults(string Street, string City, string OtherCity, string Region, string PostalCode, object Country) => throw new NotSupportedException();
        public object ShowFindDialog(string Name, GeoFindState FindState, int HWndParent, bool AutoConfirmExactMatch) => throw new NotSupportedException();
        public int LocationToX(MapPoint.Location Where) => throw new NotSupportedException();
        public int LocationToY(MapPoint.Location Where) => throw new NotSupportedException();
        public void Pan(GeoPanCmd PanDirection, double PanFactor) => throw new NotSupportedException();
        public MapPoint.Location Union(object ArrayOfLocations) => throw new NotSupportedException();
        public FindResults ObjectsFromPoint(int X, int Y) => throw new NotSupportedException();
        public void ZoomIn() => throw new NotSupportedException();
        public void ZoomOut() => throw new NotSupportedException();
        public void GoBack() => throw new NotSupportedException();
        public void GoForward() => throw new NotSupportedException();
        public void Paste() => throw new NotSupportedException();
        public StreetAddress ParseStreetAddress(string Address) => throw new NotSupportedException();
        public FindResults FindPlaceResults(string Name) => throw new NotSupportedException();
    }
    
    internal class LocationClass : MapPoint.Location
    {
        internal readonly double Latitude;
        internal readonly double Longitude;
        
        internal LocationClass(double latitude, double longitude)
        {
            Latitude = latitude;
            Longitude = longitude;
        }
    }
}
