/*
 * Declares the event interface that the map application calls back into, plus one delegate per
 * event with a matching signature for wiring .NET handlers to those callbacks.
 */
namespace MapPoint
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Dispatch-only event source. PreserveSig keeps each handler's result out of
    /// HRESULT translation, so an exception thrown by a handler is not reported back to the
    /// application.
    /// </summary>
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [Guid("91848759-5033-4956-8E9C-B840F11C6045")]
    public interface _ApplicationEvents
    {
        
        /// <summary>
        /// The interface is dispatch-only, so it is called by DispId rather than by position.
        /// Member order here does not matter, but each DispId must stay unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0x6041501)]
        void New();
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0x6041502)]
        void Open();
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0x6041503)]
        void Quit();
        
        /// <summary>
        /// Cancel is an out parameter, so every handler must assign it before returning, and the
        /// value it is given is marshalled back to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0x6041504)]
        void BeforeSave([In()] bool SaveAsUI, out bool Cancel);
        
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(0x6041505)]
        void BeforeClose(out bool Cancel);
    }
    
    /// <summary>
    /// Each delegate repeats the parameter list of the interface method with the same name,
    /// including In and out. ComVisible(false) keeps the delegates out of COM exposure.
    /// </summary>
    [ComVisible(false)]
    public delegate void _ApplicationEvents_NewEventHandler();
    
    [ComVisible(false)]
    public delegate void _ApplicationEvents_OpenEventHandler();
    
    [ComVisible(false)]
    public delegate void _ApplicationEvents_QuitEventHandler();
    
    [ComVisible(false)]
    public delegate void _ApplicationEvents_BeforeSaveEventHandler([In()] bool SaveAsUI, out bool Cancel);
    
    [ComVisible(false)]
    public delegate void _ApplicationEvents_BeforeCloseEventHandler(out bool Cancel);
}
