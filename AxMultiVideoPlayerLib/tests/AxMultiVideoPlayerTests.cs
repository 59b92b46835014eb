/*
 * Exercises the AxMultiVideoPlayer wrapper the way a caller would, hosting it docked in a 320x240
 * form. xUnit builds a fresh instance per test, so each test gets its own form and player and
 * disposes them afterwards. Most tests call Show first so the host creates the control. Snapshot,
 * Count, PumpUntil and Raise layer pixel checks, timed waits and synthetic input on top of that.
 * The assembly attribute runs the tests one at a time.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace AxMultiVideoPlayerLib.Tests
{
    /// <summary>
    /// The wrapper as another caller uses it: on a shown form, where its host creates the control.
    /// </summary>
    public sealed class AxMultiVideoPlayerTests : IDisposable
    {
        /// <summary>
        /// Resolved against the test output directory; the expected 4-second length and 64x48 frame
        /// depend on this file.
        /// </summary>
        private static readonly string Clip = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "media", "clip.avi");
        /// <summary>
        /// Docking fills this client area, so the pixel rectangles in the tests are in form
        /// coordinates.
        /// </summary>
        private readonly Form form = new Form { ClientSize = new Size(320, 240) };
        private readonly AxMultiVideoPlayer player = new AxMultiVideoPlayer { Dock = DockStyle.Fill };

        public AxMultiVideoPlayerTests()
        {
            // Adding the player does not create the control; that waits until the form is shown.
            form.Controls.Add(player);
        }

        public void Dispose()
        {
            // Disposing the form also disposes its child controls, the player included.
            form.Dispose();
        }

        [Fact]
        public void CallsBeforeTheControlExistsThrowNamingTheMemberAndTheKindOfCall()
        {
            // Show is never called here, so a method call, a property get and a property set each
            // reach an uncreated control.
            var method = Assert.ThrowsAny<System.Windows.Forms.AxHost.InvalidActiveXStateException>(() => player.Play());
            var get = Assert.ThrowsAny<System.Windows.Forms.AxHost.InvalidActiveXStateException>(() => player.XLoop);
            var set = Assert.ThrowsAny<System.Windows.Forms.AxHost.InvalidActiveXStateException>(() => player.XEffectSpeed = 300);

            Assert.EndsWith("Invoke:Play", method.ToString());
            Assert.Equal("PropertyGet:XLoop", get.ToString());
            Assert.Equal("PropertySet:XEffectSpeed", set.ToString());
        }

        [Fact]
        public void PlaybackDetailsAreTheMainVideosAndOnFinishComesAtItsEnd()
        {
            Show();
            player.LoadMediaFile(Clip, 0, true);
            // Precision 1 rounds both values to one decimal, so 3.96 passes but 3.9 does not.
            Assert.Equal(4, player.GetDuration(), 1);
            Assert.Equal("00:00:04", player.GetDurationHHMMSS());
            Assert.Equal(64, player.GetVideoWidth());
            Assert.Equal(48, player.GetVideoHeight());

            // From 3 s of a 4 s clip at rate 2, one media second plays in about 0.5 s of wall
            // time; the 0.3 to 1.5 range allows for slack.
            player.SetPosition(3);
            player.SetPlaybackRate(2);
            Assert.Equal("00:00:03", player.GetPositionHHMMSS());
            Assert.Equal(2, player.GetPlaybackRate());
            int finished = 0;
            player.OnFinish += (sender, e) => finished++;
            DateTime start = DateTime.Now;
            player.Play();
            // Pumps messages so the event can be delivered on this thread, giving up after 3000
            // ms; a timeout shows up as the count assertion failing.
            PumpUntil(() => finished > 0, 3000);

            Assert.Equal(1, finished);
            Assert.InRange((DateTime.Now - start).TotalSeconds, 0.3, 1.5);
            Assert.Equal(4, player.GetPosition(), 1);
        }

        [Fact]
        public void XLoopStartsTheMainVideoAgainInsteadOfFinishing()
        {
            Show();
            player.LoadMediaFile(Clip, 0, true);
            player.XLoop = true;
            // 0.5 s remain, which at rate 4 takes about 0.125 s, so a wrap back below 3 s should
            // come well inside the wait.
            player.SetPosition(3.5);
            player.SetPlaybackRate(4);
            bool finished = false;
            player.OnFinish += (sender, e) => finished = true;
            player.Play();
            // Waits for the wrap rather than for OnFinish, which must not fire at all.
            PumpUntil(() => player.GetPosition() < 3, 3000);

            Assert.True(player.GetPosition() < 3);
            Assert.False(finished);
        }

        [Fact]
        public void TextIsDrawnAtItsPlaceInItsFontUntilDisabled()
        {
            Show();
            player.SetFontName("DejaVu Sans");
            player.SetFontSize(30);
            // ToOle gives the OLE colour integer the control expects rather than an ARGB value.
            player.SetFontColor(ColorTranslator.ToOle(Color.Yellow));
            player.SetText("MMM", 100, 100);

            // Loose thresholds admit antialiased edge pixels that are not pure yellow.
            Func<Color, bool> yellow = color => color.R > 200 && color.G > 200 && color.B < 60;
            // Some yellow must appear in the box right of and below the text origin, and none in
            // the band above y=95.
            Assert.True(Count(new Rectangle(160, 100, 60, 60), yellow) > 0);
            Assert.Equal(0, Count(new Rectangle(0, 0, 320, 95), yellow));
            player.DisableText();
            // After DisableText, the whole client area must be free of yellow.
            Assert.Equal(0, Count(new Rectangle(0, 0, 320, 240), yellow));
        }

        [Fact]
        public void AudioSettingsAreKeptByTheControl()
        {
            Show();
            player.SetAudioVolume(40);
            player.SetAudioBalance(-2000);
            player.XMute = true;

            Assert.Equal(40, player.GetAudioVolume());
            Assert.Equal(-2000, player.GetAudioBalance());
            Assert.True(player.XMute);
        }

        [Fact]
        public void GetCurrentImageWritesThePictureTheControlShows()
        {
            Show();
            player.LoadMediaFile(Clip, 0, true);

            using (Bitmap picture = Snapshot())
            {
                Assert.Equal(player.ClientSize, picture.Size);
                // A corner pixel and one near the bottom centre are compared as exact ARGB values.
                Assert.Equal(Color.White.ToArgb(), picture.GetPixel(2, 2).ToArgb());
                Assert.Equal(Color.SteelBlue.ToArgb(), picture.GetPixel(picture.Width / 2, picture.Height - 5).ToArgb());
            }
        }

        [Fact]
        public void MouseAndClickEventsReachTheWrapperAsTheControlSentThem()
        {
            Show();
            var seen = new List<string>();
            player.MouseDownEvent += (sender, e) => seen.Add($"down {sender == player} {e.button} {e.shift} {e.x} {e.y}");
            player.MouseMoveEvent += (sender, e) => seen.Add($"move {sender == player} {e.button} {e.shift} {e.x} {e.y}");
            player.MouseUpEvent += (sender, e) => seen.Add($"up {sender == player} {e.button} {e.shift} {e.x} {e.y}");
            player.ClickEvent += (sender, e) => seen.Add($"click {sender == player}");
            player.DblClick += (sender, e) => seen.Add($"dblclick {sender == player}");
            // The first child control receives the input; Raise calls its protected On methods
            // through reflection.
            Control control = player.Controls[0];
            Raise(control, "OnMouseDown", new MouseEventArgs(MouseButtons.Right, 1, 10, 20, 0));
            Raise(control, "OnMouseMove", new MouseEventArgs(MouseButtons.Left | MouseButtons.Middle, 0, 11, 21, 0));
            Raise(control, "OnMouseUp", new MouseEventArgs(MouseButtons.Right, 1, 12, 22, 0));
            Raise(control, "OnClick", EventArgs.Empty);
            Raise(control, "OnDoubleClick", EventArgs.Empty);

            // Buttons arrive as bit values: Right is 2, and Left with Middle is 1 plus 4, giving
            // 5; no modifier keys gives shift 0, and x and y are unchanged.
            Assert.Equal(new[] { "down True 2 0 10 20", "move True 5 0 11 21", "up True 2 0 12 22", "click True", "dblclick True" }, seen);
        }

        [Fact]
        public void AppearanceBackColorAndLicenseKeyAreTheControlsAndAboutBoxSaysWhatItIs()
        {
            Show();
            player.Appearance = MultiVideoPlayerLib.Appearance.Style3D;
            player.BackColor = Color.FromArgb(0, 128, 0);
            player.XLicenseKey = "KEY-1";

            Assert.Equal(MultiVideoPlayerLib.Appearance.Style3D, player.Appearance);
            Assert.Equal(Color.FromArgb(0, 128, 0).ToArgb(), player.BackColor.ToArgb());
            using (Bitmap picture = Snapshot())
            {
                Assert.Equal(Color.FromArgb(0, 128, 0).ToArgb(), picture.GetPixel(5, 5).ToArgb());
            }
            Assert.Equal("KEY-1", player.XLicenseKey);

            string about = null;
            // The test expects AboutBox to return only after the box closes, so the timer finds
            // and closes it from within that call.
            var timer = new Timer { Interval = 100 };
            timer.Tick += (sender, e) =>
            {
                Form box = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Text == "About MultiVideoPlayer");
                if (box != null)
                {
                    timer.Stop();
                    about = box.Text;
                    box.Close();
                }
            };
            timer.Start();
            player.AboutBox();
            timer.Dispose();
            Assert.Equal("About MultiVideoPlayer", about);
        }

        private void Show()
        {
            form.Show();
            // Processes pending messages so the control is created and painted before the test
            // queries it.
            Application.DoEvents();
        }

        private Bitmap Snapshot()
        {
            // GetTempFileName creates an empty file, which GetCurrentImage then fills.
            string path = Path.GetTempFileName();
            player.GetCurrentImage(path);
            // Loading from a copy of the bytes keeps the Bitmap from holding the file open, so the
            // delete that follows can succeed.
            var picture = new Bitmap(new MemoryStream(File.ReadAllBytes(path)));
            File.Delete(path);
            return picture;
        }

        private int Count(Rectangle area, Func<Color, bool> match)
        {
            using (Bitmap picture = Snapshot())
            {
                // Sums the matches down each column; the area must lie inside the picture, or
                // GetPixel throws.
                return Enumerable.Range(area.Left, area.Width).Sum(x => Enumerable.Range(area.Top, area.Height).Count(y => match(picture.GetPixel(x, y))));
            }
        }

        private static void Raise(Control control, string method, EventArgs e)
        {
            control.GetType().GetMethod(method, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(control, new object[] { e });
        }

        private static void PumpUntil(Func<bool> done, int milliseconds)
        {
            DateTime end = DateTime.Now.AddMilliseconds(milliseconds);
            // Checks the condition before each pump and returns quietly on timeout, leaving the
            // assertion to the caller.
            while (!done() && DateTime.Now < end)
            {
                Application.DoEvents();
                System.Threading.Thread.Sleep(10);
            }
        }
    }
}
