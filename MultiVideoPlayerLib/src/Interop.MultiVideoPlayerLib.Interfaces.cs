/*
 * Declares the COM interop surface of an ActiveX video player control. Callers use the
 * MultiVideoPlayer interface, which merges the dispatch interface of properties and methods with a
 * set of .NET events. Every call is resolved by its DispId through IDispatch rather than by vtable
 * position. The control raises notifications on the _DMultiVideoPlayerEvents source interface, and
 * the event provider named in ComEventInterface forwards them to handlers of the matching delegate
 * types.
 */
namespace MultiVideoPlayerLib {
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Dispatch-only interface (InterfaceIsIDispatch), so every call is resolved
    /// through IDispatch by the DispId values below; changing a DispId calls a different method on
    /// the control rather than failing to compile.
    /// </summary>
    [ComImport()]
    [Guid("6AAA7559-E8CC-4CB0-B860-B730B8050F0E")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DMultiVideoPlayer {
        
        /// <summary>
        /// -520 is the standard OLE DISPID_APPEARANCE, so containers can treat this as the stock
        /// Appearance property without knowing the control.
        /// </summary>
        [DispId(-520)]
        Appearance Appearance { get; set; }
        
        /// <summary>
        /// An OLE colour; the wrapper converts it to and from a Color.
        /// </summary>
        [DispId(-501)]
        uint BackColor { get; set; }
        
        /// <summary>
        /// DispIds 1 to 5 are the control's own properties; 6 to 43 are its methods, so member
        /// order in this interface has no effect on which call is made.
        /// </summary>
        [DispId(1)]
        bool XAspectRatio { get; set; }
        
        [DispId(2)]
        bool XMute { get; set; }
        
        [DispId(3)]
        bool XLoop { get; set; }
        
        /// <summary>
        /// The key is marshalled as a BSTR in both directions: the getter returns one and the
        /// setter passes one.
        /// </summary>
        [DispId(4)]
        string XLicenseKey { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(5)]
        int XEffectSpeed { get; set; }
        
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetDurationHHMMSS();
        
        [DispId(7)]
        void Pause();
        
        [DispId(8)]
        void Stop();
        
        /// <summary>
        /// The maximum comes back as a 16-bit short, so it can never exceed 32767, while position
        /// values travel as 32-bit int.
        /// </summary>
        [DispId(9)]
        short GetSliderMax();
        
        [DispId(10)]
        int GetSliderPosition();
        
        /// <summary>
        /// Slider positions use an int scale, separate from the double values used by SetPosition
        /// and GetPosition.
        /// </summary>
        [DispId(11)]
        void SetSliderPosition([In()] int Position);
        
        [DispId(12)]
        double GetDuration();
        
        [DispId(13)]
        double GetPlaybackRate();
        
        [DispId(14)]
        void SetPlaybackRate([In()] double PlaybackRate);
        
        [DispId(15)]
        double GetPosition();
        
        [DispId(16)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetPositionHHMMSS();
        
        /// <summary>
        /// Takes a double, matching GetPosition and GetDuration rather than the integer slider
        /// methods.
        /// </summary>
        [DispId(17)]
        void SetPosition([In()] double Position);
        
        [DispId(18)]
        int GetAudioBalance();
        
        [DispId(19)]
        void SetAudioBalance([In()] int Balance);
        
        /// <summary>
        /// Volume is a 16-bit short in both the getter and the setter, while balance uses int.
        /// </summary>
        [DispId(20)]
        short GetAudioVolume();
        
        [DispId(21)]
        void SetAudioVolume([In()] short Volume);
        
        /// <summary>
        /// The Layer argument is marshalled as I2, a 16-bit value, so layer numbers outside the
        /// short range cannot be passed.
        /// </summary>
        [DispId(22)]
        void SetLayerSize([In()] [MarshalAs(UnmanagedType.I2)] short Layer, [In()] int Left, [In()] int Top, [In()] int Width, [In()] int Height);
        
        /// <summary>
        /// Layer and Alpha are both marshalled as 16-bit values.
        /// </summary>
        [DispId(23)]
        void SetLayerAlpha([In()] [MarshalAs(UnmanagedType.I2)] short Layer, [In()] [MarshalAs(UnmanagedType.I2)] short Alpha);
        
        [DispId(24)]
        int GetVideoHeight();
        
        [DispId(25)]
        int GetVideoWidth();
        
        [DispId(26)]
        void Play();
        
        /// <summary>
        /// Unlike SetLayerAlpha, Alpha here is a 32-bit int, and the path crosses as a BSTR.
        /// </summary>
        [DispId(27)]
        void SetOverlayBitmap([In()] [MarshalAs(UnmanagedType.BStr)] string FilePath, [In()] int Left, [In()] int Top, [In()] int Width, [In()] int Height, [In()] int Alpha);
        
        [DispId(28)]
        void FlipVideo([In()] [MarshalAs(UnmanagedType.I2)] short Layer);
        
        [DispId(29)]
        void MirrorVideo([In()] [MarshalAs(UnmanagedType.I2)] short Layer);
        
        [DispId(30)]
        void SwapVideo();
        
        /// <summary>
        /// The same five geometry and alpha arguments as SetOverlayBitmap, without the file path.
        /// </summary>
        [DispId(31)]
        void UpdateOverlayBitmapParam([In()] int Left, [In()] int Top, [In()] int Width, [In()] int Height, [In()] int Alpha);
        
        [DispId(32)]
        void SetText([In()] [MarshalAs(UnmanagedType.BStr)] string Text, [In()] int Left, [In()] int Top);
        
        [DispId(33)]
        void SetFontSize([In()] int FontSize);
        
        [DispId(34)]
        void SetFontColor([In()] int FontColor);
        
        [DispId(35)]
        void SetFontName([In()] [MarshalAs(UnmanagedType.BStr)] string FontName);
        
        [DispId(36)]
        void DisableText();
        
        [DispId(37)]
        void SlideEffect();
        
        [DispId(38)]
        void StrobeEffect();
        
        [DispId(39)]
        void MirrorEffect();
        
        [DispId(40)]
        void FlipEffect();
        
        [DispId(41)]
        void DisableOverlayBitmap();
        
        /// <summary>
        /// Takes only a BSTR file path and returns nothing to the caller.
        /// </summary>
        [DispId(42)]
        void GetCurrentImage([In()] [MarshalAs(UnmanagedType.BStr)] string FilePath);
        
        /// <summary>
        /// HaveSound is marshalled as a VARIANT_BOOL, where true crosses as -1 and false as 0, not
        /// as a 4-byte Win32 BOOL.
        /// </summary>
        [DispId(43)]
        void LoadMediaFile([In()] [MarshalAs(UnmanagedType.BStr)] string FilePath, [In()] [MarshalAs(UnmanagedType.I2)] short Layer, [In()] [MarshalAs(UnmanagedType.VariantBool)] bool HaveSound);
        
        /// <summary>
        /// -552 is the standard DISPID_ABOUTBOX, which containers invoke to show the control's
        /// about dialog.
        /// </summary>
        [DispId(-552)]
        void AboutBox();
    }
    
    /// <summary>
    /// The source interface the control calls back on; DispIds belong to each interface, so
    /// OnPlaying's 1 here does not clash with XAspectRatio's 1 above.
    /// </summary>
    [ComImport()]
    [Guid("E2737842-9284-4746-963E-588E5D0E9320")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DMultiVideoPlayerEvents {
        
        /// <summary>
        /// -600, -601 and -605 to -607 are the standard OLE stock event DispIds for Click,
        /// DblClick, MouseDown, MouseMove and MouseUp.
        /// </summary>
        [DispId(-600)]
        void Click();
        
        [DispId(-601)]
        void DblClick();
        
        /// <summary>
        /// Button and Shift cross as 16-bit values, and the OLE_XPOS_PIXELS and OLE_YPOS_PIXELS
        /// aliases mark x and y as pixel coordinates in the type library.
        /// </summary>
        [DispId(-605)]
        void MouseDown([In()] [MarshalAs(UnmanagedType.I2)] short Button, [In()] [MarshalAs(UnmanagedType.I2)] short Shift, [In()] [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [In()] [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        
        [DispId(-606)]
        void MouseMove([In()] [MarshalAs(UnmanagedType.I2)] short Button, [In()] [MarshalAs(UnmanagedType.I2)] short Shift, [In()] [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [In()] [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        
        [DispId(-607)]
        void MouseUp([In()] [MarshalAs(UnmanagedType.I2)] short Button, [In()] [MarshalAs(UnmanagedType.I2)] short Shift, [In()] [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [In()] [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        
        /// <summary>
        /// The control's own events use DispIds 1 and 2.
        /// </summary>
        [DispId(1)]
        void OnPlaying();
        
        [DispId(2)]
        void OnFinish();
    }

    /// <summary>
    /// The player's coclass interface: the type library's default interface together with its
    /// events, created as MultiVideoPlayerClass.
    /// </summary>
    [ComImport()]
    [Guid("6AAA7559-E8CC-4CB0-B860-B730B8050F0E")]
    [CoClass(typeof(MultiVideoPlayerClass))]
    public interface MultiVideoPlayer : _DMultiVideoPlayer, _DMultiVideoPlayerEvents_Event {
    }

    /// <summary>
    /// The .NET events of _DMultiVideoPlayerEvents; ComEventInterface joins them to the event
    /// provider, which advises a sink on the control's connection point for each handler.
    /// </summary>
    [ComEventInterface(typeof(_DMultiVideoPlayerEvents), typeof(_DMultiVideoPlayerEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DMultiVideoPlayerEvents_Event {
        
        /// <summary>
        /// Each event uses the delegate type for the source method of the same name.
        /// </summary>
        event _DMultiVideoPlayerEvents_OnFinishEventHandler OnFinish;
        
        event _DMultiVideoPlayerEvents_OnPlayingEventHandler OnPlaying;
        
        event _DMultiVideoPlayerEvents_MouseUpEventHandler MouseUp;
        
        event _DMultiVideoPlayerEvents_MouseMoveEventHandler MouseMove;
        
        event _DMultiVideoPlayerEvents_MouseDownEventHandler MouseDown;
        
        event _DMultiVideoPlayerEvents_DblClickEventHandler DblClick;
        
        event _DMultiVideoPlayerEvents_ClickEventHandler Click;
    }

    /// <summary>
    /// Delegate types matching each event signature; ComVisible(false) keeps them out of anything
    /// exported to COM.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DMultiVideoPlayerEvents_ClickEventHandler();
    
    [ComVisible(false)]
    public delegate void _DMultiVideoPlayerEvents_DblClickEventHandler();
    
    /// <summary>
    /// These delegate parameters repeat the source method's order and types, so the provider can
    /// pass Button, Shift, x and y through unchanged.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DMultiVideoPlayerEvents_MouseDownEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    
    [ComVisible(false)]
    public delegate void _DMultiVideoPlayerEvents_MouseMoveEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    
    [ComVisible(false)]
    public delegate void _DMultiVideoPlayerEvents_MouseUpEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    
    [ComVisible(false)]
    public delegate void _DMultiVideoPlayerEvents_OnFinishEventHandler();
    
    [ComVisible(false)]
    public delegate void _DMultiVideoPlayerEvents_OnPlayingEventHandler();
}
