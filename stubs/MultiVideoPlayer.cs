// Stand-in for the "MultiVideoPlayer" ActiveX control (CLSID bf41f365-8f04-4fac-8291-9891a57cc0a3), a
// native Windows video player with two video layers, an overlay bitmap, overlay text and effects. There is
// no COM and no such binary here. This plain control decodes and renders no video and plays no sound: it
// keeps what it is told and shows it. Each loaded layer is a filled rectangle at its place and alpha,
// flipped or mirrored as set (a white square marks the frame's top left), labelled with its file name
// and position; over them the bitmap, then the text. The duration and frame size of a file are read with
// TagLibSharp, and a timer moves the position on while it plays. Its events go to the sinks advised on its
// connection point for _DMultiVideoPlayerEvents, as the real control's do.
namespace MultiVideoPlayer
{
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Drawing.Imaging;
    using System.IO;
    using System.Linq;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using MultiVideoPlayerLib;

    [Guid("BF41F365-8F04-4FAC-8291-9891A57CC0A3")]
    public class MultiVideoPlayerControl : Control, _DMultiVideoPlayer, UCOMIConnectionPointContainer, UCOMIConnectionPoint
    {
        private const short SliderMax = 1000;
        private const int CONNECT_E_NOCONNECTION = unchecked((int)0x80040200);

        private readonly Media[] media = new Media[2];
        private readonly Rectangle[] layerPlace = new Rectangle[2];
        private readonly short[] layerAlpha = { 100, 100 };
        private readonly bool[] layerFlipped = new bool[2];
        private readonly bool[] layerMirrored = new bool[2];
        private readonly Timer playTimer = new Timer { Interval = 100 };
        private readonly Timer effectTimer = new Timer();
        private readonly Dictionary<int, _DMultiVideoPlayerEvents> sinks = new Dictionary<int, _DMultiVideoPlayerEvents>();
        private int lastCookie;
        private double position;
        private double playbackRate = 1;
        private DateTime lastTick;
        private bool aspectRatio;
        private short audioVolume = 100;
        private int audioBalance;
        private Bitmap overlay;
        private Rectangle overlayPlace;
        private int overlayAlpha;
        private bool overlayFlipped;
        private bool overlayMirrored;
        private bool overlayShown;
        private Action effectStep;
        private string text;
        private Point textPlace;
        private string fontName = DefaultFont.Name;
        private int fontSize = 12;
        private Color fontColor = Color.White;

        public MultiVideoPlayerControl()
        {
            // Its own colour: an inherited one would be read back from the host, which asks this control.
            BackColor = Color.Black;
            DoubleBuffered = true;
            ResizeRedraw = true;
            playTimer.Tick += PlayTick;
            effectTimer.Tick += (sender, e) => effectStep();
        }

        public MultiVideoPlayerLib.Appearance Appearance { get; set; }

        uint _DMultiVideoPlayer.BackColor
        {
            get { return (uint)ColorTranslator.ToOle(BackColor); }
            set { BackColor = ColorTranslator.FromOle((int)value); }
        }

        public bool XAspectRatio
        {
            get { return aspectRatio; }
            set { aspectRatio = value; Invalidate(); }
        }

        public bool XMute { get; set; }

        public bool XLoop { get; set; }

        public string XLicenseKey { get; set; } = "";

        /// <summary>
        /// The time in milliseconds between two steps of the slide and strobe effects.
        /// </summary>
        public int XEffectSpeed { get; set; } = 100;

        public void LoadMediaFile(string filePath, short layer, bool haveSound)
        {
            using (TagLib.File file = TagLib.File.Create(filePath))
            {
                media[layer] = new Media
                {
                    Path = filePath,
                    Duration = file.Properties.Duration.TotalSeconds,
                    Width = file.Properties.VideoWidth,
                    Height = file.Properties.VideoHeight,
                    Color = layer == 0 ? Color.SteelBlue : Color.DarkOrange,
                };
            }
            if (layer == 0)
            {
                position = 0;
            }
            Invalidate();
        }

        public void Play()
        {
            if (media[0] == null)
            {
                return;
            }
            if (position >= GetDuration())
            {
                position = 0;
            }
            lastTick = DateTime.Now;
            playTimer.Start();
        }

        public void Pause()
        {
            playTimer.Stop();
        }

        public void Stop()
        {
            playTimer.Stop();
            position = 0;
            Invalidate();
        }

        private void PlayTick(object sender, EventArgs e)
        {
            DateTime now = DateTime.Now;
            position += (now - lastTick).TotalSeconds * playbackRate;
            lastTick = now;
            bool ended = position >= GetDuration();
            bool finished = ended && !XLoop;
            if (ended)
            {
                position = finished ? GetDuration() : 0;
            }
            if (finished)
            {
                playTimer.Stop();
            }
            Invalidate();
            Raise(sink => sink.OnPlaying());
            if (finished)
            {
                Raise(sink => sink.OnFinish());
            }
        }

        public short GetSliderMax()
        {
            return SliderMax;
        }

        public int GetSliderPosition()
        {
            return GetDuration() > 0 ? (int)Math.Round(position / GetDuration() * SliderMax) : 0;
        }

        public void SetSliderPosition(int position)
        {
            SetPosition(position * GetDuration() / SliderMax);
        }

        public double GetDuration()
        {
            return media[0] == null ? 0 : media[0].Duration;
        }

        public string GetDurationHHMMSS()
        {
            return TimeText(GetDuration());
        }

        public double GetPosition()
        {
            return position;
        }

        public string GetPositionHHMMSS()
        {
            return TimeText(position);
        }

        public void SetPosition(double position)
        {
            this.position = Math.Max(0, Math.Min(position, GetDuration()));
            Invalidate();
        }

        public double GetPlaybackRate()
        {
            return playbackRate;
        }

        public void SetPlaybackRate(double playbackRate)
        {
            this.playbackRate = playbackRate;
        }

        public int GetVideoWidth()
        {
            return media[0] == null ? 0 : media[0].Width;
        }

        public int GetVideoHeight()
        {
            return media[0] == null ? 0 : media[0].Height;
        }

        public short GetAudioVolume()
        {
            return audioVolume;
        }

        public void SetAudioVolume(short volume)
        {
            audioVolume = volume;
        }

        public int GetAudioBalance()
        {
            return audioBalance;
        }

        public void SetAudioBalance(int balance)
        {
            audioBalance = balance;
        }

        public void SetLayerSize(short layer, int left, int top, int width, int height)
        {
            layerPlace[layer] = new Rectangle(left, top, width, height);
            Invalidate();
        }

        public void SetLayerAlpha(short layer, short alpha)
        {
            layerAlpha[layer] = alpha;
            Invalidate();
        }

        public void FlipVideo(short layer)
        {
            layerFlipped[layer] = !layerFlipped[layer];
            Invalidate();
        }

        public void MirrorVideo(short layer)
        {
            layerMirrored[layer] = !layerMirrored[layer];
            Invalidate();
        }

        public void SwapVideo()
        {
            Media main = media[0];
            media[0] = media[1];
            media[1] = main;
            Invalidate();
        }

        public void SetOverlayBitmap(string filePath, int left, int top, int width, int height, int alpha)
        {
            DisableOverlayBitmap();
            using (Image image = Image.FromFile(filePath))
            {
                overlay = new Bitmap(image);
            }
            overlayFlipped = false;
            overlayMirrored = false;
            overlayShown = true;
            UpdateOverlayBitmapParam(left, top, width, height, alpha);
        }

        public void UpdateOverlayBitmapParam(int left, int top, int width, int height, int alpha)
        {
            overlayPlace = new Rectangle(left, top, width, height);
            overlayAlpha = alpha;
            Invalidate();
        }

        public void FlipEffect()
        {
            overlayFlipped = !overlayFlipped;
            Invalidate();
        }

        public void MirrorEffect()
        {
            overlayMirrored = !overlayMirrored;
            Invalidate();
        }

        public void SlideEffect()
        {
            StartEffect(() => overlayPlace.X = overlayPlace.X > ClientSize.Width ? -overlayPlace.Width : overlayPlace.X + 10);
        }

        public void StrobeEffect()
        {
            StartEffect(() => overlayShown = !overlayShown);
        }

        private void StartEffect(Action step)
        {
            overlayShown = true;
            effectStep = () => { step(); Invalidate(); };
            effectTimer.Interval = XEffectSpeed;
            effectTimer.Start();
        }

        public void DisableOverlayBitmap()
        {
            effectTimer.Stop();
            overlay?.Dispose();
            overlay = null;
            Invalidate();
        }

        public void SetText(string text, int left, int top)
        {
            this.text = text;
            textPlace = new Point(left, top);
            Invalidate();
        }

        public void SetFontName(string fontName)
        {
            this.fontName = fontName;
            Invalidate();
        }

        public void SetFontSize(int fontSize)
        {
            this.fontSize = fontSize;
            Invalidate();
        }

        public void SetFontColor(int fontColor)
        {
            this.fontColor = ColorTranslator.FromOle(fontColor);
            Invalidate();
        }

        public void DisableText()
        {
            text = null;
            Invalidate();
        }

        public void GetCurrentImage(string filePath)
        {
            using (Bitmap picture = new Bitmap(ClientSize.Width, ClientSize.Height))
            {
                using (Graphics graphics = Graphics.FromImage(picture))
                {
                    Draw(graphics);
                }
                picture.Save(filePath, ImageFormat.Bmp);
            }
        }

        public void AboutBox()
        {
            MessageBox.Show("A stand-in for the MultiVideoPlayer ActiveX control: it shows what it is told to play, and decodes no video.", "About MultiVideoPlayer");
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            Draw(e.Graphics);
        }

        private void Draw(Graphics graphics)
        {
            graphics.Clear(BackColor);
            for (int layer = 0; layer < media.Length; layer++)
            {
                if (media[layer] != null)
                {
                    DrawLayer(graphics, layer);
                }
            }
            if (overlay != null && overlayShown)
            {
                DrawFaded(graphics, overlay, overlayPlace, overlayAlpha, overlayFlipped, overlayMirrored);
            }
            if (text != null)
            {
                using (Font font = new Font(fontName, fontSize))
                using (Brush brush = new SolidBrush(fontColor))
                {
                    graphics.DrawString(text, font, brush, textPlace);
                }
            }
        }

        private void DrawLayer(Graphics graphics, int layer)
        {
            Media shown = media[layer];
            Rectangle place = layerPlace[layer].IsEmpty ? ClientRectangle : layerPlace[layer];
            if (layer == 0 && aspectRatio && shown.Width > 0 && shown.Height > 0)
            {
                double scale = Math.Min((double)place.Width / shown.Width, (double)place.Height / shown.Height);
                Size size = new Size((int)(shown.Width * scale), (int)(shown.Height * scale));
                place = new Rectangle(place.X + (place.Width - size.Width) / 2, place.Y + (place.Height - size.Height) / 2, size.Width, size.Height);
            }
            if (place.Width <= 0 || place.Height <= 0)
            {
                return;
            }
            using (Bitmap frame = new Bitmap(place.Width, place.Height))
            {
                using (Graphics frameGraphics = Graphics.FromImage(frame))
                {
                    int mark = Math.Min(place.Width, place.Height) / 4;
                    frameGraphics.Clear(shown.Color);
                    frameGraphics.FillRectangle(Brushes.White, 0, 0, mark, mark);
                    string label = Path.GetFileName(shown.Path) + "  " + TimeText(Math.Min(position, shown.Duration)) + " / " + TimeText(shown.Duration);
                    frameGraphics.DrawString(label, Font, Brushes.White, 2, mark + 2);
                }
                DrawFaded(graphics, frame, place, layerAlpha[layer], layerFlipped[layer], layerMirrored[layer]);
            }
        }

        /// <summary>
        /// Draws the image into the place at the alpha (0 to 100), turned over from top to bottom
        /// where flipped and from left to right where mirrored.
        /// </summary>
        private static void DrawFaded(Graphics graphics, Image image, Rectangle place, int alpha, bool flipped, bool mirrored)
        {
            int left = mirrored ? place.Right : place.Left;
            int right = mirrored ? place.Left : place.Right;
            int top = flipped ? place.Bottom : place.Top;
            int bottom = flipped ? place.Top : place.Bottom;
            Point[] corners = { new Point(left, top), new Point(right, top), new Point(left, bottom) };
            using (ImageAttributes attributes = new ImageAttributes())
            {
                attributes.SetColorMatrix(new ColorMatrix { Matrix33 = alpha / 100f });
                attributes.SetWrapMode(System.Drawing.Drawing2D.WrapMode.TileFlipXY);
                graphics.DrawImage(image, corners, new Rectangle(0, 0, image.Width, image.Height), GraphicsUnit.Pixel, attributes);
            }
        }

        private static string TimeText(double seconds)
        {
            return TimeSpan.FromSeconds(seconds).ToString(@"hh\:mm\:ss");
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            Raise(sink => sink.MouseDown(ButtonFlags(e.Button), ShiftFlags(), e.X, e.Y));
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            Raise(sink => sink.MouseMove(ButtonFlags(e.Button), ShiftFlags(), e.X, e.Y));
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            Raise(sink => sink.MouseUp(ButtonFlags(e.Button), ShiftFlags(), e.X, e.Y));
        }

        protected override void OnClick(EventArgs e)
        {
            base.OnClick(e);
            Raise(sink => sink.Click());
        }

        protected override void OnDoubleClick(EventArgs e)
        {
            base.OnDoubleClick(e);
            Raise(sink => sink.DblClick());
        }

        private static short ButtonFlags(MouseButtons buttons)
        {
            return (short)(((buttons & MouseButtons.Left) != 0 ? 1 : 0) | ((buttons & MouseButtons.Right) != 0 ? 2 : 0) | ((buttons & MouseButtons.Middle) != 0 ? 4 : 0));
        }

        private static short ShiftFlags()
        {
            Keys keys = ModifierKeys;
            return (short)(((keys & Keys.Shift) != 0 ? 1 : 0) | ((keys & Keys.Control) != 0 ? 2 : 0) | ((keys & Keys.Alt) != 0 ? 4 : 0));
        }

        private void Raise(Action<_DMultiVideoPlayerEvents> call)
        {
            foreach (_DMultiVideoPlayerEvents sink in sinks.Values.ToList())
            {
                call(sink);
            }
        }

        public void FindConnectionPoint(ref Guid riid, out UCOMIConnectionPoint ppCP)
        {
            if (riid != typeof(_DMultiVideoPlayerEvents).GUID)
            {
                throw new COMException("The control has no connection point for " + riid, CONNECT_E_NOCONNECTION);
            }
            ppCP = this;
        }

        public void EnumConnectionPoints(out UCOMIEnumConnectionPoints ppEnum)
        {
            // A COM connection-point container answers this call with an enumerator of its
            // connection points, and E_NOTIMPL is not an allowed answer; this stub throws instead,
            // so a caller that enumerates connection points gets an exception.
            throw new NotImplementedException();
        }

        public void GetConnectionInterface(out Guid pIID)
        {
            pIID = typeof(_DMultiVideoPlayerEvents).GUID;
        }

        public void GetConnectionPointContainer(out UCOMIConnectionPointContainer ppCPC)
        {
            ppCPC = this;
        }

        public void Advise(object pUnkSink, out int pdwCookie)
        {
            pdwCookie = ++lastCookie;
            // A COM connection point asks the sink for the events interface and answers Advise
            // with CONNECT_E_CANNOTCONNECT if the sink lacks it; in this stub the cast throws
            // InvalidCastException instead, and no cookie is handed out for that sink.
            sinks.Add(pdwCookie, (_DMultiVideoPlayerEvents)pUnkSink);
        }

        public void Unadvise(int dwCookie)
        {
            if (!sinks.Remove(dwCookie))
            {
                throw new COMException("No sink is advised with cookie " + dwCookie, CONNECT_E_NOCONNECTION);
            }
        }

        public void EnumConnections(out UCOMIEnumConnections ppEnum)
        {
            throw new NotImplementedException();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                playTimer.Dispose();
                effectTimer.Dispose();
                overlay?.Dispose();
            }
            base.Dispose(disposing);
        }

        private class Media
        {
            public string Path;
            public double Duration;
            public int Width;
            public int Height;
            public Color Color;
        }
    }
}
