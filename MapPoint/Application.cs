namespace MapPoint
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The application object as a program holds it: _Application80, the events of
    /// _ApplicationEvents, and UserControl.
    /// </summary>
    [ComImport()]
    [Guid("97CD03D7-0754-464C-AB93-D00FF015550F")]
    public interface Application : MapPoint._Application80
    {
        
        event MapPoint._ApplicationEvents_NewEventHandler New;
        
        event MapPoint._ApplicationEvents_OpenEventHandler Open;
        
        /// <summary>
        /// Shares its name with the Quit method of _Application80, which it hides.
        /// </summary>
        new event MapPoint._ApplicationEvents_QuitEventHandler Quit;
        
        event MapPoint._ApplicationEvents_BeforeSaveEventHandler BeforeSave;
        
        event MapPoint._ApplicationEvents_BeforeCloseEventHandler BeforeClose;
        
        /// <summary>
        /// True hands the application to the user, who then decides when it closes.
        /// </summary>
        [DispId(0x6000119)]
        bool UserControl
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000119)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(0x6000119)]
            [param: In()]
            set;
        }
    }
}
