/*
 * Wraps a COM video player control so Windows Forms code can host it and treat it as a .NET
 * control. AxMultiVideoPlayer derives from AxHost, which creates the COM object by its class id.
 * After creation it casts the object to its dispatch interface and stores it in ocx, which every
 * property and method then forwards to. The control's events go the other way: a sink object is
 * connected to the control's event connection point, and each callback builds an argument object
 * and raises the matching .NET event on the host. Nearly every member throws while ocx is still
 * null; BackColor alone falls back to AxHost's own value.
 */
namespace AxMultiVideoPlayerLib
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;
    using System.Windows.Forms.Design;
    using Microsoft.CSharp;
    using System.CodeDom.Compiler;
    using System.CodeDom;

    /// <summary>
    /// DefaultEvent makes OnPlaying the handler the designer wires up on double-click,
    /// ClsidAttribute ties the class to the COM class it hosts, and DesignTimeVisible lets it
    /// appear in the designer toolbox.
    /// </summary>
    [DefaultEvent("OnPlaying"), ClsidAttribute("{bf41f365-8f04-4fac-8291-9891a57cc0a3}"), DesignTimeVisible(true)]
    public class AxMultiVideoPlayer : AxHost
    {
        /// <summary>
        /// Typed dispatch interface of the hosted control; it stays null until AttachInterfaces
        /// succeeds, and every guarded member checks it before forwarding.
        /// </summary>
        private MultiVideoPlayerLib._DMultiVideoPlayer ocx = null;
        /// <summary>
        /// Event sink that the control calls back into; it is held here so it stays referenced
        /// while connected.
        /// </summary>
        private AxMultiVideoPlayerEventMulticaster eventMulticaster = null;
        /// <summary>
        /// Handle to the event connection made in CreateSink; DetachSink needs it to disconnect the
        /// sink.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie = null;

        /// <summary>
        /// AxHost uses this class id string to create the COM object; it is the same value given in
        /// ClsidAttribute above.
        /// </summary>
        public AxMultiVideoPlayer() : 
                base("bf41f365-8f04-4fac-8291-9891a57cc0a3")
        {
            // Registers AboutBox with AxHost so the hosting designer can show the control's about
            // dialog.
            SetAboutBoxDelegate(new AxHost.AboutBoxDelegate(AboutBox));
        }

        /// <summary>
        /// Each forwarded member follows this guard: if ocx is null (the control has not been
        /// created yet, or the cast in AttachInterfaces failed), it throws
        /// InvalidActiveXStateException naming the member and whether it was a property get,
        /// property set or method call. DesignerSerializationVisibility.Hidden keeps the designer
        /// from writing the value into generated form code.
        /// </summary>
        [DispId(-520)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MultiVideoPlayerLib.Appearance Appearance
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Appearance", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Appearance;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Appearance", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Appearance = value;
            }
        }
        
        /// <summary>
        /// Unlike the other properties, BackColor never throws when the control is missing; it
        /// keeps a copy in AxHost, and ComAliasName marks the COM side as an unsigned 32-bit color.
        /// </summary>
        [Browsable(true), DispId(-501), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ComAliasName("System.UInt32")]
        public override Color BackColor
        {
            get
            {
                // PropsValid is AxHost's check that the hosted control's properties can be read
                // now; without it, reads fall back to the stored base value.
                if (((ocx != null) 
                            && PropsValid()))
                {
                    // Converts the control's OLE color, laid out as 0x00BBGGRR, into a Color; for
                    // example 0x000000FF becomes pure red.
                    return GetColorFromOleColor(ocx.BackColor);
                }
                return base.BackColor;
            }
            set
            {
                // The value is stored in the base first so it is kept even before the COM control
                // exists; it is forwarded only when ocx is present.
                base.BackColor = value;
                if ((ocx != null))
                {
                    ocx.BackColor = GetOleColorFromColor(value);
                }
            }
        }
        
        /// <summary>
        /// The boolean is passed through unchanged; its effect on display is decided inside the
        /// control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1)]
        public virtual bool XAspectRatio
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("XAspectRatio", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.XAspectRatio;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("XAspectRatio", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.XAspectRatio = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(2)]
        public virtual bool XMute
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("XMute", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.XMute;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("XMute", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.XMute = value;
            }
        }
        
        [DispId(3), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool XLoop
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("XLoop", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.XLoop;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("XLoop", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.XLoop = value;
            }
        }
        
        /// <summary>
        /// The string is passed to and from the control unchanged; this wrapper does no checks on
        /// it.
        /// </summary>
        [DispId(4), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string XLicenseKey
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("XLicenseKey", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.XLicenseKey;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("XLicenseKey", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.XLicenseKey = value;
            }
        }
        
        /// <summary>
        /// No range is enforced here; any int is forwarded and the control decides what it accepts.
        /// </summary>
        [DispId(5), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int XEffectSpeed
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("XEffectSpeed", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.XEffectSpeed;
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("XEffectSpeed", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.XEffectSpeed = value;
            }
        }
        
        /// <summary>
        /// These events are raised only by the sink through the internal Raise methods below, never
        /// by this class on its own.
        /// </summary>
        public event System.EventHandler OnFinish;
        
        public event System.EventHandler OnPlaying;
        
        /// <summary>
        /// The Event suffix on MouseUpEvent, MouseMoveEvent, MouseDownEvent and ClickEvent keeps
        /// them from hiding the MouseUp, MouseMove, MouseDown and Click events inherited from
        /// Control.
        /// </summary>
        public event _DMultiVideoPlayerEvents_MouseUpEventHandler MouseUpEvent;
        
        public event _DMultiVideoPlayerEvents_MouseMoveEventHandler MouseMoveEvent;
        
        public event _DMultiVideoPlayerEvents_MouseDownEventHandler MouseDownEvent;
        
        public event System.EventHandler DblClick;
        
        public event System.EventHandler ClickEvent;

        /// <summary>
        /// Also reached through the delegate registered in the constructor; it throws like the
        /// other members if ocx is null.
        /// </summary>
        public virtual void AboutBox()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AboutBox();
        }
        /// <summary>
        /// Path, layer number and sound flag are forwarded unchanged; no file or range checks
        /// happen here.
        /// </summary>
        public virtual void LoadMediaFile(string filePath, short layer, bool haveSound)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("LoadMediaFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.LoadMediaFile(filePath, layer, haveSound);
        }
        /// <summary>
        /// Only forwards the path; nothing is returned to the caller.
        /// </summary>
        public virtual void GetCurrentImage(string filePath)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetCurrentImage", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.GetCurrentImage(filePath);
        }
        
        public virtual void DisableOverlayBitmap()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("DisableOverlayBitmap", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.DisableOverlayBitmap();
        }
        
        public virtual void FlipEffect()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("FlipEffect", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.FlipEffect();
        }
        
        public virtual void MirrorEffect()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("MirrorEffect", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.MirrorEffect();
        }
        
        public virtual void StrobeEffect()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("StrobeEffect", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.StrobeEffect();
        }
        
        public virtual void SlideEffect()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SlideEffect", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SlideEffect();
        }
        
        public virtual void DisableText()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("DisableText", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.DisableText();
        }
        
        public virtual void SetFontName(string fontName)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetFontName", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetFontName(fontName);
        }
        
        /// <summary>
        /// Unlike BackColor, the color is a plain int with no Color conversion, so the caller must
        /// supply the numeric form the control expects.
        /// </summary>
        public virtual void SetFontColor(int fontColor)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetFontColor", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetFontColor(fontColor);
        }

        public virtual void SetFontSize(int fontSize)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetFontSize", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetFontSize(fontSize);
        }

        /// <summary>
        /// Text and its left/top position go to the control in one call.
        /// </summary>
        public virtual void SetText(string text, int left, int top)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetText", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetText(text, left, top);
        }
        
        /// <summary>
        /// Takes the same position, size and alpha arguments as SetOverlayBitmap, without a file
        /// path.
        /// </summary>
        public virtual void UpdateOverlayBitmapParam(int left, int top, int width, int height, int alpha)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("UpdateOverlayBitmapParam", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.UpdateOverlayBitmapParam(left, top, width, height, alpha);
        }
        
        public virtual void SwapVideo()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SwapVideo", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SwapVideo();
        }
        
        /// <summary>
        /// The layer number is a short, matching the one passed to LoadMediaFile.
        /// </summary>
        public virtual void MirrorVideo(short layer)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("MirrorVideo", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.MirrorVideo(layer);
        }
        
        public virtual void FlipVideo(short layer)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("FlipVideo", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.FlipVideo(layer);
        }

        /// <summary>
        /// All six arguments are forwarded unchanged; no bounds or alpha range is checked in this
        /// wrapper.
        /// </summary>
        public virtual void SetOverlayBitmap(string filePath, int left, int top, int width, int height, int alpha)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetOverlayBitmap", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetOverlayBitmap(filePath, left, top, width, height, alpha);
        }
        
        public virtual void Play()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Play", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Play();
        }
        
        public virtual int GetVideoWidth()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetVideoWidth", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetVideoWidth();
        }

        public virtual int GetVideoHeight()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetVideoHeight", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetVideoHeight();
        }

        /// <summary>
        /// Both layer and alpha are shorts here, while the overlay methods take alpha as an int.
        /// </summary>
        public virtual void SetLayerAlpha(short layer, short alpha)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetLayerAlpha", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetLayerAlpha(layer, alpha);
        }

        public virtual void SetLayerSize(short layer, int left, int top, int width, int height)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetLayerSize", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetLayerSize(layer, left, top, width, height);
        }

        public virtual void SetAudioVolume(short volume)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetAudioVolume", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetAudioVolume(volume);
        }
        
        /// <summary>
        /// The volume comes back as a short, matching the type SetAudioVolume takes.
        /// </summary>
        public virtual short GetAudioVolume()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetAudioVolume", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetAudioVolume();
        }
        
        public virtual void SetAudioBalance(int balance)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetAudioBalance", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetAudioBalance(balance);
        }
        
        public virtual int GetAudioBalance()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetAudioBalance", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetAudioBalance();
        }

        /// <summary>
        /// The position is a double here, while SetSliderPosition works with an int; this wrapper
        /// does not convert between them.
        /// </summary>
        public virtual void SetPosition(double position)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetPosition", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetPosition(position);
        }
        
        /// <summary>
        /// The formatted string is built by the control and returned as is.
        /// </summary>
        public virtual string GetPositionHHMMSS()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetPositionHHMMSS", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetPositionHHMMSS();
        }

        public virtual double GetPosition()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetPosition", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetPosition();
        }
        
        public virtual void SetPlaybackRate(double playbackRate)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetPlaybackRate", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetPlaybackRate(playbackRate);
        }

        public virtual double GetPlaybackRate()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetPlaybackRate", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetPlaybackRate();
        }

        public virtual double GetDuration()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetDuration", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetDuration();
        }

        public virtual void SetSliderPosition(int position)
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetSliderPosition", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetSliderPosition(position);
        }

        public virtual int GetSliderPosition()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetSliderPosition", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetSliderPosition();
        }

        /// <summary>
        /// The maximum comes back as a short even though slider positions are ints.
        /// </summary>
        public virtual short GetSliderMax()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetSliderMax", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetSliderMax();
        }

        public virtual void Stop()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Stop", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Stop();
        }
        
        public virtual void Pause()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Pause", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Pause();
        }
        /// <summary>
        /// Like GetPositionHHMMSS, the string comes from the control unchanged.
        /// </summary>
        public virtual string GetDurationHHMMSS()
        {
            if ((ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetDurationHHMMSS", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetDurationHHMMSS();
        }

        /// <summary>
        /// AxHost calls this to connect events; it relies on ocx already being set by
        /// AttachInterfaces, because the cookie is made against it.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                eventMulticaster = new AxMultiVideoPlayerEventMulticaster(this);
                // ConnectionPointCookie looks up the control's connection point for the events
                // interface and attaches the sink. If anything throws, the exception is dropped,
                // no events reach the handlers, and the control keeps working.
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(MultiVideoPlayerLib._DMultiVideoPlayerEvents));
            }
                catch (Exception)
            {
            }
        }
        
        /// <summary>
        /// Reverses CreateSink when AxHost tears down events.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                // If CreateSink failed, cookie is still null; the exception from this call is
                // caught and ignored, so teardown goes on.
                cookie.Disconnect();
            }
                catch (Exception)
            {
            }
        }
        
        /// <summary>
        /// AxHost calls this once the COM object exists; it is where ocx gets its value.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                // If the object does not implement the interface, the cast throws and is caught,
                // so ocx stays null and later calls raise InvalidActiveXStateException.
                ocx = ((MultiVideoPlayerLib._DMultiVideoPlayer)(this.GetOcx()));
            }
                catch (Exception)
            {
            }
        }

        /// <summary>
        /// Each Raise method checks for subscribers first, because invoking an event with no
        /// handlers would throw; the sink always passes the host as sender.
        /// </summary>
        internal void RaiseOnOnFinish(object sender, System.EventArgs e)
        {
            if ((this.OnFinish != null))
            {
                this.OnFinish(sender, e);
            }
        }

        internal void RaiseOnOnPlaying(object sender, System.EventArgs e)
        {
            if ((this.OnPlaying != null))
            {
                this.OnPlaying(sender, e);
            }
        }

        /// <summary>
        /// The MouseUp argument object arrives already built by the sink and goes to subscribers
        /// unchanged.
        /// </summary>
        internal void RaiseOnMouseUpEvent(object sender, _DMultiVideoPlayerEvents_MouseUpEvent e)
        {
            if ((this.MouseUpEvent != null))
            {
                this.MouseUpEvent(sender, e);
            }
        }

        internal void RaiseOnMouseMoveEvent(object sender, _DMultiVideoPlayerEvents_MouseMoveEvent e)
        {
            if ((this.MouseMoveEvent != null))
            {
                this.MouseMoveEvent(sender, e);
            }
        }

        internal void RaiseOnMouseDownEvent(object sender, _DMultiVideoPlayerEvents_MouseDownEvent e)
        {
            if ((this.MouseDownEvent != null))
            {
                this.MouseDownEvent(sender, e);
            }
        }

        internal void RaiseOnDblClick(object sender, System.EventArgs e)
        {
            if ((this.DblClick != null))
            {
                this.DblClick(sender, e);
            }
        }

        internal void RaiseOnClickEvent(object sender, System.EventArgs e)
        {
            if ((this.ClickEvent != null))
            {
                this.ClickEvent(sender, e);
            }
        }
    }

    /// <summary>
    /// Handler types for the three mouse events, each taking the host as sender and a class
    /// carrying the callback's arguments.
    /// </summary>
    public delegate void _DMultiVideoPlayerEvents_MouseUpEventHandler(object sender, _DMultiVideoPlayerEvents_MouseUpEvent e);
    public delegate void _DMultiVideoPlayerEvents_MouseMoveEventHandler(object sender, _DMultiVideoPlayerEvents_MouseMoveEvent e);
    public delegate void _DMultiVideoPlayerEvents_MouseDownEventHandler(object sender, _DMultiVideoPlayerEvents_MouseDownEvent e);
    
    /// <summary>
    /// Holds the four MouseUp callback values in public fields. The constructor copies them
    /// unchanged; for example, button 1, shift 0, x 10, y 20 are stored as given.
    /// </summary>
    public class _DMultiVideoPlayerEvents_MouseUpEvent
    {
        public short button;
        public short shift;
        public int x;
        public int y;

        public _DMultiVideoPlayerEvents_MouseUpEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    /// <summary>
    /// Same layout as the MouseUp arguments, filled from the MouseMove callback.
    /// </summary>
    public class _DMultiVideoPlayerEvents_MouseMoveEvent
    {
        public short button;
        public short shift;
        public int x;
        public int y;

        public _DMultiVideoPlayerEvents_MouseMoveEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    /// <summary>
    /// Same layout again, filled from the MouseDown callback.
    /// </summary>
    public class _DMultiVideoPlayerEvents_MouseDownEvent
    {
        public short button;
        public short shift;
        public int x;
        public int y;

        public _DMultiVideoPlayerEvents_MouseDownEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    /// <summary>
    /// Implements the control's event interface, so the COM control calls these methods directly
    /// once the cookie connects it. Each method turns the callback into a .NET argument object and
    /// passes it to the host's matching Raise method.
    /// </summary>
    public class AxMultiVideoPlayerEventMulticaster : MultiVideoPlayerLib._DMultiVideoPlayerEvents
    {
        /// <summary>
        /// The host whose events get raised; it is also used as the sender for every event.
        /// </summary>
        private AxMultiVideoPlayer parent;

        public AxMultiVideoPlayerEventMulticaster(AxMultiVideoPlayer parent)
        {
            this.parent = parent;
        }

        /// <summary>
        /// A new, empty EventArgs is made for each call, since the callback has no arguments.
        /// </summary>
        public virtual void OnFinish()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnFinish(parent, e);
        }

        public virtual void OnPlaying()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnPlaying(parent, e);
        }

        /// <summary>
        /// The button, shift and x/y values from the control are wrapped without change.
        /// </summary>
        public virtual void MouseUp(short button, short shift, int x, int y)
        {
            _DMultiVideoPlayerEvents_MouseUpEvent e = new _DMultiVideoPlayerEvents_MouseUpEvent(button, shift, x, y);
            parent.RaiseOnMouseUpEvent(parent, e);
        }
        
        public virtual void MouseMove(short button, short shift, int x, int y)
        {
            _DMultiVideoPlayerEvents_MouseMoveEvent e = new _DMultiVideoPlayerEvents_MouseMoveEvent(button, shift, x, y);
            parent.RaiseOnMouseMoveEvent(parent, e);
        }
        
        public virtual void MouseDown(short button, short shift, int x, int y)
        {
            _DMultiVideoPlayerEvents_MouseDownEvent e = new _DMultiVideoPlayerEvents_MouseDownEvent(button, shift, x, y);
            parent.RaiseOnMouseDownEvent(parent, e);
        }
        
        /// <summary>
        /// Maps to the host's DblClick event, which has the same name as the callback.
        /// </summary>
        public virtual void DblClick()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnDblClick(parent, e);
        }
        
        /// <summary>
        /// Maps to ClickEvent rather than Click, because Control already has a Click event.
        /// </summary>
        public virtual void Click()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnClickEvent(parent, e);
        }
    }
}
