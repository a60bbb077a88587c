namespace MapPoint
{
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// A map as a program holds it: _Map and the map's mouse events. X and Y are pixel positions in
    /// the map window.
    /// </summary>
    [ComImport()]
    [Guid("0228B161-183C-497B-98CA-49648D0FD17A")]
    public interface Map : MapPoint._Map
    {
        
        /// <summary>
        /// Raised when a mouse button is pressed on the map; setting Cancel to true drops the click.
        /// </summary>
        event MapPoint._MapEvents_BeforeClickEventHandler BeforeClick;
        
        event MapPoint._MapEvents_MouseMoveEventHandler MouseMove;
    }
    
    /// <summary>
    /// Button is 1 for the left, 2 for the right and 4 for the middle button; Shift holds the
    /// modifier keys (1 Shift, 2 Ctrl, 4 Alt).
    /// </summary>
    [ComVisible(false)]
    public delegate void _MapEvents_BeforeClickEventHandler(int Button, int Shift, int X, int Y, out bool Cancel);
    
    [ComVisible(false)]
    public delegate void _MapEvents_MouseMoveEventHandler(int Button, int Shift, int X, int Y);
}
