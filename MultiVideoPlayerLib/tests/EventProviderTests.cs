/*
 * Tests that the event provider, built over a connection-point container, looks up the control's
 * connection point once when the first handler is added and then calls every added Click and
 * MouseDown handler, in order, when the control raises those events. It also checks that removed
 * handlers are no longer called and that a handler added after the last removal causes a second
 * lookup. Events are raised by calling the control's protected On methods through reflection.
 * CountingContainer sits between the provider and the control so the lookups can be counted.
 */
using System;
using System.Collections.Generic;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using MultiVideoPlayer;
using Xunit;

namespace MultiVideoPlayerLib.Tests
{
    /// <summary>
    /// The events of a control used without the wrapper, joined through _DMultiVideoPlayerEvents_Event
    /// to its provider, which advises its sinks on the control's connection point.
    /// </summary>
    public class EventProviderTests
    {
        [Fact]
        public void EachHandlerIsAdvisedUntilRemovedAndTheConnectionPointIsReleasedAfterTheLast()
        {
            using (var control = new MultiVideoPlayerControl())
            {
                // The provider receives the counting wrapper rather than the control itself, so
                // every lookup it makes passes through Finds.
                var container = new CountingContainer(control);
                _DMultiVideoPlayerEvents_Event events = new _DMultiVideoPlayerEvents_EventProvider(container);
                var calls = new List<string>();
                _DMultiVideoPlayerEvents_ClickEventHandler first = () => calls.Add("first");
                _DMultiVideoPlayerEvents_ClickEventHandler second = () => calls.Add("second");
                _DMultiVideoPlayerEvents_MouseDownEventHandler down = (button, shift, x, y) => calls.Add($"down {button} {shift} {x} {y}");

                // Removing a handler that was never added does nothing, before the first add and after the last remove.
                events.Click -= first;
                events.Click += first;
                events.Click += second;
                events.MouseDown += down;
                Raise(control, "OnClick", EventArgs.Empty);
                // For example, Left maps to button 1, no modifier key held gives shift 0, and the
                // point (3, 4) passes through unchanged, which gives "down 1 0 3 4".
                Raise(control, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, 3, 4, 0));
                Assert.Equal(new[] { "first", "second", "down 1 0 3 4" }, calls);
                // Three adds across two events cost a single lookup.
                Assert.Equal(1, container.Finds);

                calls.Clear();
                events.Click -= first;
                Raise(control, "OnClick", EventArgs.Empty);
                Assert.Equal(new[] { "second" }, calls);

                calls.Clear();
                events.Click -= second;
                events.MouseDown -= down;
                // Removing second a second time, after it is already gone, must leave the provider
                // in the same state as after the last removal.
                events.Click -= second;
                Raise(control, "OnClick", EventArgs.Empty);
                Raise(control, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, 3, 4, 0));
                Assert.Empty(calls);

                events.Click += first;
                // Adding a handler after all were removed makes the provider look the point up
                // again, so Finds goes from 1 to 2.
                Assert.Equal(2, container.Finds);
                Raise(control, "OnClick", EventArgs.Empty);
                Assert.Equal(new[] { "first" }, calls);
            }
        }

        private static void Raise(Control control, string method, EventArgs e)
        {
            // The On methods are protected, so they are reached by reflection; calling them stands
            // in for real mouse input and reaches the advised sinks.
            control.GetType().GetMethod(method, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(control, new object[] { e });
        }

        /// <summary>
        /// Hands on to the control's own connection point, counting how often the provider looks it up.
        /// </summary>
        private sealed class CountingContainer : UCOMIConnectionPointContainer
        {
            private readonly UCOMIConnectionPointContainer control;

            public CountingContainer(UCOMIConnectionPointContainer control)
            {
                this.control = control;
            }

            public int Finds { get; private set; }

            public void FindConnectionPoint(ref Guid riid, out UCOMIConnectionPoint ppCP)
            {
                // The count goes up before the call is handed on, so a lookup that throws is still
                // counted.
                Finds++;
                control.FindConnectionPoint(ref riid, out ppCP);
            }

            public void EnumConnectionPoints(out UCOMIEnumConnectionPoints ppEnum)
            {
                // Only FindConnectionPoint is expected from the provider; any call here fails the
                // test.
                throw new NotSupportedException();
            }
        }
    }
}
