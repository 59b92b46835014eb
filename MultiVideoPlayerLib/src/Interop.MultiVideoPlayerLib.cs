/*
 * Connects a COM video player control to .NET. MultiVideoPlayerClass declares the control's
 * properties and methods as extern members, and the runtime forwards each of them to the COM
 * object by its dispatch ID. The event provider and the sink helper bring the control's outgoing
 * events back to managed delegates. The first added handler makes the provider find the control's
 * connection point. Each handler then gets a fresh sink helper holding only that delegate, which
 * is advised and kept with its cookie in one shared list. Removing a handler unadvises its helper,
 * and removing the last helper of any kind releases the connection point, so the next add starts
 * over.
 */
namespace MultiVideoPlayerLib
{
    /// <summary>
    /// The GUID identifies this enum to COM. The member values below are the integers that reach
    /// the control through the Appearance property, so they must match what the control expects and
    /// must not be renumbered.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("CAF81E91-F6F8-4702-BC32-7FE8C3A18B82")]
    public enum Appearance
    {
        
        /// <summary>
        /// Zero, so this is also the value of any Appearance field that was never assigned.
        /// </summary>
        Flat = 0,
        
        /// <summary>
        /// The enum type does not limit values: any integer, such as 2, can be cast to Appearance
        /// and sent to the control unchanged.
        /// </summary>
        Style3D = 1,
    }

    /// <summary>
    /// Event Provider Class
    /// </summary>
    internal sealed partial class _DMultiVideoPlayerEvents_EventProvider : _DMultiVideoPlayerEvents_Event, System.IDisposable
    {
        
        /// <summary>
        /// IConnectionPointContainer Object 
        /// </summary>
        private System.Runtime.InteropServices.UCOMIConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// ArrayList to hold Sink
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// IConnectionPoint Object 
        /// </summary>
        private System.Runtime.InteropServices.UCOMIConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Init Event
        /// Find Connection Point
        /// Create Array List
        /// </summary>
        private void Init()
        {
            // The connection point is looked up by the interface ID of the control's event source
            // interface, built here from sixteen raw bytes. These bytes must match the ID the
            // control publishes for its outgoing events, or no connection point is found.
            System.Guid tmpGuid = new System.Guid(new byte[] {
                        66,
                        120,
                        115,
                        226,
                        132,
                        146,
                        70,
                        71,
                        150,
                        62,
                        88,
                        142,
                        93,
                        14,
                        147,
                        32});
            // The Guid goes by ref only because the interface method is declared that way.
            // FindConnectionPoint runs before the list is created, so if it throws, the list stays
            // null, and the exception leaves the calling add_ method after its finally block has
            // released the lock.
            m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out m_ConnectionPoint);
            // A new, empty list goes with the connection point just found. The two fields are set
            // together here and cleared together in each remove_ method when the last helper goes.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Adding Event Handler OnFinish
        /// </summary>
        public void add_OnFinish(_DMultiVideoPlayerEvents_OnFinishEventHandler handler)
        {
            // Every add_ and remove_ method locks this same provider instance. Handler changes for
            // all seven events therefore run one at a time, and no two of them change the
            // connection point, the list or a cookie at once.
            System.Threading.Monitor.Enter(this);
            // The try/finally pairs with Monitor.Enter, so the lock is released even when Init,
            // Advise or the list add throws.
            try
            {
                // The connection point is found lazily: on the very first add, and again on the
                // first add after the last handler was removed and the point was dropped.
                if ((m_ConnectionPoint == null))
                {
                    // Init also replaces the helper list, which is safe here because the list is
                    // null whenever the connection point is.
                    this.Init();
                }
                // Each added handler gets its own helper. A provider with three subscribed
                // handlers holds three helpers, each advised separately and each with its own
                // cookie.
                _DMultiVideoPlayerEvents_SinkHelper sinkHelper = new _DMultiVideoPlayerEvents_SinkHelper();
                int cookie = 0;
                // Advise registers the helper as a sink with the control and returns the cookie
                // that later names this one registration to Unadvise. If Advise throws, the helper
                // is never stored, so the list holds only helpers that were advised.
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                // The cookie is kept on the helper itself because remove_ finds the helper by its
                // delegate and then needs that cookie to unadvise it.
                sinkHelper.m_dwCookie = cookie;
                // The delegate is set only after Advise. An OnFinish raised in between reaches a
                // helper whose delegate is still null and is skipped by its null check. The
                // helper's other six delegate fields stay null, so it answers only OnFinish.
                sinkHelper.m_OnFinishDelegate = handler;
                // One list serves all seven event kinds. Its count is the total number of advised
                // helpers, not the number of OnFinish handlers.
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                // Releasing in finally means an exception from the steps above cannot leave the
                // provider locked.
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removing Event Handler OnFinish
        /// </summary>
        public void remove_OnFinish(_DMultiVideoPlayerEvents_OnFinishEventHandler handler)
        {
            // Takes the same lock as every add_ method, so a removal cannot interleave with a
            // concurrent Advise or Init on this provider.
            System.Threading.Monitor.Enter(this);
            try
            {
                int index;
                // If no handler was ever added since the last release, the list is null here.
                // The count is then 0 and there is nothing to remove.
                int count = ((m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count);
                // The loop bound is the count read before any removal. It stays usable because at
                // most one helper is removed and the loop breaks right after that.
                for (index = 0; (index < count); index = (index + 1))
                {
                    // Every entry was stored by an add_ method as a
                    // _DMultiVideoPlayerEvents_SinkHelper, so the cast matches. Entries made for
                    // other events carry a null OnFinish delegate and fail the test below.
                    _DMultiVideoPlayerEvents_SinkHelper sinkHelper = ((_DMultiVideoPlayerEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                    // Delegate.Equals compares target and method, so a new delegate built from the
                    // same method on the same object matches the one given to add_OnFinish. If the
                    // same handler was added twice, each call removes only the first match, so two
                    // adds need two removes.
                    if (((sinkHelper.m_OnFinishDelegate != null) 
                                && sinkHelper.m_OnFinishDelegate.Equals(handler)))
                    {
                        // RemoveAt comes before Unadvise. If Unadvise throws, the helper is
                        // already out of the list, and the release step below is skipped, so the
                        // connection point is kept.
                        m_aEventSinkHelpers.RemoveAt(index);
                        // Unadvise takes the cookie that Advise returned for this helper. Only
                        // this registration ends; other helpers on the same connection point stay
                        // advised.
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // count was read before RemoveAt, so count == 1 means this helper was the
                        // last in the list, whatever its event kind. Example: with one Click
                        // helper and one OnFinish helper, removing OnFinish sees count 2 and keeps
                        // the point; a later remove_Click sees count 1 and releases it.
                        if ((count == 1))
                        {
                            // The connection point is released only after Unadvise has been called
                            // on it for the last cookie. If these steps were swapped, Unadvise
                            // would run on a released object. A managed connection point is no COM
                            // object and has no reference count: dropping it below releases it.
                            if (System.Runtime.InteropServices.Marshal.IsComObject(m_ConnectionPoint))
                            {
                                // ReleaseComObject drops the reference held by the runtime wrapper
                                // of the connection point. The field is cleared next, so this
                                // provider does not touch that wrapper again.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            }
                            m_ConnectionPoint = null;
                            // After this line the helper list is null until the next add_ call. A
                            // remove_ call made in that window finds nothing to remove.
                            m_aEventSinkHelpers = null;
                        }
                        // Breaking right after the removal means the stale count and the shifted
                        // indices are never used again.
                        break;
                    }
                }
            }
            finally
            {
                // The lock is released whether the handler was found, was not found, or Unadvise
                // or the release threw.
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Adding Event Handler OnPlaying
        /// </summary>
        public void add_OnPlaying(_DMultiVideoPlayerEvents_OnPlayingEventHandler handler)
        {
            // Same steps as add_OnFinish under the same lock; only the delegate slot that gets
            // filled differs.
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _DMultiVideoPlayerEvents_SinkHelper sinkHelper = new _DMultiVideoPlayerEvents_SinkHelper();
                int cookie = 0;
                // Each add makes its own Advise call, so the control holds as many sink
                // registrations as the list holds helpers.
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // Only the OnPlaying slot is filled; this helper does nothing when the control
                // raises any of the other six events.
                sinkHelper.m_OnPlayingDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removing Event Handler OnPlaying
        /// </summary>
        public void remove_OnPlaying(_DMultiVideoPlayerEvents_OnPlayingEventHandler handler)
        {
            // Same lock and removal steps as remove_OnFinish; only the delegate field tested
            // differs.
            System.Threading.Monitor.Enter(this);
            try
            {
                int index;
                // If no OnPlaying handler was ever added, nothing matches and the call returns
                // without an error.
                int count = ((m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count);
                for (index = 0; (index < count); index = (index + 1))
                {
                    _DMultiVideoPlayerEvents_SinkHelper sinkHelper = ((_DMultiVideoPlayerEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                    // A helper made by add_OnPlaying is the only kind whose OnPlaying delegate is
                    // not null, so helpers for other events in the shared list are passed over.
                    if (((sinkHelper.m_OnPlayingDelegate != null) 
                                && sinkHelper.m_OnPlayingDelegate.Equals(handler)))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // The release depends on the whole list, not on OnPlaying alone. If a
                        // MouseMove helper remains, count is 2 here and the connection point stays
                        // open.
                        if ((count == 1))
                        {
                            if (System.Runtime.InteropServices.Marshal.IsComObject(m_ConnectionPoint))
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            }
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Adding Event Handler MouseUp
        /// </summary>
        public void add_MouseUp(_DMultiVideoPlayerEvents_MouseUpEventHandler handler)
        {
            // Mouse events subscribe exactly like the parameterless ones; the extra arguments only
            // matter when the helper invokes the delegate.
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _DMultiVideoPlayerEvents_SinkHelper sinkHelper = new _DMultiVideoPlayerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // Only the MouseUp slot is filled. Button, Shift, X and Y reach this delegate as
                // the control sent them, without conversion in the helper.
                sinkHelper.m_MouseUpDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removing Event Handler MouseUp
        /// </summary>
        public void remove_MouseUp(_DMultiVideoPlayerEvents_MouseUpEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                int index;
                // A null list, meaning no helper at all, gives a count of 0, and the loop does not
                // run.
                int count = ((m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count);
                for (index = 0; (index < count); index = (index + 1))
                {
                    _DMultiVideoPlayerEvents_SinkHelper sinkHelper = ((_DMultiVideoPlayerEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                    if (((sinkHelper.m_MouseUpDelegate != null) 
                                && sinkHelper.m_MouseUpDelegate.Equals(handler)))
                    {
                        // The entry is taken out of the list before its registration ends, as in
                        // every remove_ method.
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // Reaching this branch clears both the connection point and the list, so
                        // the next add of any kind calls Init again.
                        if ((count == 1))
                        {
                            if (System.Runtime.InteropServices.Marshal.IsComObject(m_ConnectionPoint))
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            }
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Adding Event Handler MouseMove
        /// </summary>
        public void add_MouseMove(_DMultiVideoPlayerEvents_MouseMoveEventHandler handler)
        {
            // Locks the provider like the other add_ methods, so a burst of MouseMove
            // subscriptions from several threads is serialized.
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _DMultiVideoPlayerEvents_SinkHelper sinkHelper = new _DMultiVideoPlayerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // The helper keeps this delegate alive for as long as the helper is in the list.
                sinkHelper.m_MouseMoveDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removing Event Handler MouseMove
        /// </summary>
        public void remove_MouseMove(_DMultiVideoPlayerEvents_MouseMoveEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                int index;
                // An empty but non-null list also gives 0 here and skips the loop.
                int count = ((m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count);
                for (index = 0; (index < count); index = (index + 1))
                {
                    _DMultiVideoPlayerEvents_SinkHelper sinkHelper = ((_DMultiVideoPlayerEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                    // Helpers for Click, MouseDown and the rest carry a null MouseMove delegate
                    // and fail this test.
                    if (((sinkHelper.m_MouseMoveDelegate != null) 
                                && sinkHelper.m_MouseMoveDelegate.Equals(handler)))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // The last removal of any kind ends the connection, even if that helper
                        // was advised for MouseMove and all earlier ones were for other events.
                        if ((count == 1))
                        {
                            if (System.Runtime.InteropServices.Marshal.IsComObject(m_ConnectionPoint))
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            }
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Adding Event Handler MouseDown
        /// </summary>
        public void add_MouseDown(_DMultiVideoPlayerEvents_MouseDownEventHandler handler)
        {
            // Subscribes a MouseDown handler through its own helper and cookie.
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _DMultiVideoPlayerEvents_SinkHelper sinkHelper = new _DMultiVideoPlayerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // Only the MouseDown slot is filled, so this helper ignores MouseUp and MouseMove
                // calls, which carry the same argument list.
                sinkHelper.m_MouseDownDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removing Event Handler MouseDown
        /// </summary>
        public void remove_MouseDown(_DMultiVideoPlayerEvents_MouseDownEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                int index;
                // Counted once before the loop, as in the other remove_ methods.
                int count = ((m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count);
                for (index = 0; (index < count); index = (index + 1))
                {
                    _DMultiVideoPlayerEvents_SinkHelper sinkHelper = ((_DMultiVideoPlayerEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                    if (((sinkHelper.m_MouseDownDelegate != null) 
                                && sinkHelper.m_MouseDownDelegate.Equals(handler)))
                    {
                        // Removal by index keeps the order of the remaining helpers.
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // When other helpers remain, the connection point and list stay as they
                        // are for the next add or remove.
                        if ((count == 1))
                        {
                            if (System.Runtime.InteropServices.Marshal.IsComObject(m_ConnectionPoint))
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            }
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Adding Event Handler DblClick
        /// </summary>
        public void add_DblClick(_DMultiVideoPlayerEvents_DblClickEventHandler handler)
        {
            // Subscribes a DblClick handler; Click and DblClick are separate slots, so a handler
            // added here is not called on a single click.
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _DMultiVideoPlayerEvents_SinkHelper sinkHelper = new _DMultiVideoPlayerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // Only the DblClick slot is filled.
                sinkHelper.m_DblClickDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removing Event Handler DblClick
        /// </summary>
        public void remove_DblClick(_DMultiVideoPlayerEvents_DblClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                int index;
                // Read once; the list can't change while this provider's lock is held by this
                // call.
                int count = ((m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count);
                for (index = 0; (index < count); index = (index + 1))
                {
                    _DMultiVideoPlayerEvents_SinkHelper sinkHelper = ((_DMultiVideoPlayerEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                    if (((sinkHelper.m_DblClickDelegate != null) 
                                && sinkHelper.m_DblClickDelegate.Equals(handler)))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // The release clears the shared state only when this was the single
                        // remaining helper.
                        if ((count == 1))
                        {
                            if (System.Runtime.InteropServices.Marshal.IsComObject(m_ConnectionPoint))
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            }
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Adding Event Handler Click
        /// </summary>
        public void add_Click(_DMultiVideoPlayerEvents_ClickEventHandler handler)
        {
            // Subscribes a Click handler through its own helper, cookie and Advise call.
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _DMultiVideoPlayerEvents_SinkHelper sinkHelper = new _DMultiVideoPlayerEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // Only the Click slot is filled.
                sinkHelper.m_ClickDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removing Event Handler Click
        /// </summary>
        public void remove_Click(_DMultiVideoPlayerEvents_ClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                int index;
                // The same count rule as the other remove_ methods.
                int count = ((m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count);
                for (index = 0; (index < count); index = (index + 1))
                {
                    _DMultiVideoPlayerEvents_SinkHelper sinkHelper = ((_DMultiVideoPlayerEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                    // Matching uses Delegate.Equals, as in the other remove_ methods; a handler
                    // never added for Click is not found here.
                    if (((sinkHelper.m_ClickDelegate != null) 
                                && sinkHelper.m_ClickDelegate.Equals(handler)))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // Same release step as the other remove_ methods.
                        if ((count == 1))
                        {
                            if (System.Runtime.InteropServices.Marshal.IsComObject(m_ConnectionPoint))
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                            }
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Construction
        /// </summary>
        public _DMultiVideoPlayerEvents_EventProvider(object container)
        {
            // The container is cast once, here. An object that does not implement
            // UCOMIConnectionPointContainer makes the constructor throw InvalidCastException. No
            // connection point is looked up yet; that waits for the first add_ call.
            m_ConnectionPointContainer = ((System.Runtime.InteropServices.UCOMIConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Implement Cleanup
        /// </summary>
        public void Dispose()
        {
            // Looks up the non-public instance Finalize method declared on object and invokes it
            // on this instance through reflection; the call is dispatched to whatever Finalize
            // this instance's type has.
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            // Because finalization was just run by hand, the garbage collector is told not to run
            // the finalizer for this object again.
            System.GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// The events of _DMultiVideoPlayerEvents_Event, each handed on to its add_ and remove_ method.
    /// </summary>
    internal sealed partial class _DMultiVideoPlayerEvents_EventProvider
    {
        
        /// <summary>
        /// Explicit interface implementation: these events are reached only through a
        /// _DMultiVideoPlayerEvents_Event reference, and each += or -= goes straight to the
        /// matching locked method.
        /// </summary>
        event _DMultiVideoPlayerEvents_OnFinishEventHandler _DMultiVideoPlayerEvents_Event.OnFinish
        {
            // Each += makes one new sink helper and one Advise call.
            add { this.add_OnFinish(value); }
            // Each -= removes at most one helper whose delegate equals value.
            remove { this.remove_OnFinish(value); }
        }
        
        /// <summary>
        /// Forwards OnPlaying subscriptions the same way.
        /// </summary>
        event _DMultiVideoPlayerEvents_OnPlayingEventHandler _DMultiVideoPlayerEvents_Event.OnPlaying
        {
            add { this.add_OnPlaying(value); }
            remove { this.remove_OnPlaying(value); }
        }
        
        /// <summary>
        /// Forwards MouseUp subscriptions; the mouse events share an argument list but keep
        /// separate slots.
        /// </summary>
        event _DMultiVideoPlayerEvents_MouseUpEventHandler _DMultiVideoPlayerEvents_Event.MouseUp
        {
            add { this.add_MouseUp(value); }
            remove { this.remove_MouseUp(value); }
        }
        
        /// <summary>
        /// Forwards MouseMove subscriptions.
        /// </summary>
        event _DMultiVideoPlayerEvents_MouseMoveEventHandler _DMultiVideoPlayerEvents_Event.MouseMove
        {
            add { this.add_MouseMove(value); }
            remove { this.remove_MouseMove(value); }
        }
        
        /// <summary>
        /// Forwards MouseDown subscriptions.
        /// </summary>
        event _DMultiVideoPlayerEvents_MouseDownEventHandler _DMultiVideoPlayerEvents_Event.MouseDown
        {
            add { this.add_MouseDown(value); }
            remove { this.remove_MouseDown(value); }
        }
        
        /// <summary>
        /// Forwards DblClick subscriptions.
        /// </summary>
        event _DMultiVideoPlayerEvents_DblClickEventHandler _DMultiVideoPlayerEvents_Event.DblClick
        {
            add { this.add_DblClick(value); }
            remove { this.remove_DblClick(value); }
        }
        
        /// <summary>
        /// Forwards Click subscriptions.
        /// </summary>
        event _DMultiVideoPlayerEvents_ClickEventHandler _DMultiVideoPlayerEvents_Event.Click
        {
            add { this.add_Click(value); }
            remove { this.remove_Click(value); }
        }
    }

    /// <summary>
    /// SinkHelper For Event
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _DMultiVideoPlayerEvents_SinkHelper : _DMultiVideoPlayerEvents
    {
        
        /// <summary>
        /// Callback for Event OnFinish
        /// </summary>
        public _DMultiVideoPlayerEvents_OnFinishEventHandler m_OnFinishDelegate;
        
        /// <summary>
        /// Callback for Event OnPlaying
        /// </summary>
        public _DMultiVideoPlayerEvents_OnPlayingEventHandler m_OnPlayingDelegate;
        
        /// <summary>
        /// Callback for Event MouseUp
        /// </summary>
        public _DMultiVideoPlayerEvents_MouseUpEventHandler m_MouseUpDelegate;
        
        /// <summary>
        /// Callback for Event MouseMove
        /// </summary>
        public _DMultiVideoPlayerEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        
        /// <summary>
        /// Callback for Event MouseDown
        /// </summary>
        public _DMultiVideoPlayerEvents_MouseDownEventHandler m_MouseDownDelegate;
        
        /// <summary>
        /// Callback for Event DblClick
        /// </summary>
        public _DMultiVideoPlayerEvents_DblClickEventHandler m_DblClickDelegate;
        
        /// <summary>
        /// Callback for Event Click
        /// </summary>
        public _DMultiVideoPlayerEvents_ClickEventHandler m_ClickDelegate;
        
        /// <summary>
        /// Connection point cookie
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Implementation for Event OnFinish
        /// </summary>
        public void OnFinish()
        {
            // Called through the event interface when the control raises OnFinish. Helpers added
            // for other events have a null delegate here and return at once.
            if ((this.m_OnFinishDelegate != null))
            {
                // The delegate runs synchronously on the thread the incoming call arrives on; the
                // helper adds no marshaling of its own.
                this.m_OnFinishDelegate();
            }
        }
        
        /// <summary>
        /// Implementation for Event OnPlaying
        /// </summary>
        public void OnPlaying()
        {
            // Helpers not made by add_OnPlaying have a null delegate here and do nothing.
            if ((this.m_OnPlayingDelegate != null))
            {
                // Runs synchronously on the thread of the incoming call, like every callback in
                // this class.
                this.m_OnPlayingDelegate();
            }
        }
        
        /// <summary>
        /// Implementation for Event MouseUp
        /// </summary>
        public void MouseUp(short Button, short Shift, int X, int Y)
        {
            // The null test is what lets one interface be shared by helpers that each serve one
            // event.
            if ((this.m_MouseUpDelegate != null))
            {
                // The arguments pass through unchanged: Button and Shift stay short, X and Y stay
                // int.
                this.m_MouseUpDelegate(Button, Shift, X, Y);
            }
        }
        
        /// <summary>
        /// Implementation for Event MouseMove
        /// </summary>
        public void MouseMove(short Button, short Shift, int X, int Y)
        {
            // Same pattern as MouseUp, for the MouseMove slot.
            if ((this.m_MouseMoveDelegate != null))
            {
                this.m_MouseMoveDelegate(Button, Shift, X, Y);
            }
        }
        
        /// <summary>
        /// Implementation for Event MouseDown
        /// </summary>
        public void MouseDown(short Button, short Shift, int X, int Y)
        {
            // Same pattern as MouseUp, for the MouseDown slot.
            if ((this.m_MouseDownDelegate != null))
            {
                this.m_MouseDownDelegate(Button, Shift, X, Y);
            }
        }
        
        /// <summary>
        /// Implementation for Event DblClick
        /// </summary>
        public void DblClick()
        {
            // Returns at once unless this helper was made by add_DblClick.
            if ((this.m_DblClickDelegate != null))
            {
                this.m_DblClickDelegate();
            }
        }
        
        /// <summary>
        /// Implementation for Event Click
        /// </summary>
        public void Click()
        {
            // Returns at once unless this helper was made by add_Click.
            if ((this.m_ClickDelegate != null))
            {
                this.m_ClickDelegate();
            }
        }
        
        /// <summary>
        /// Construction
        /// </summary>
        internal _DMultiVideoPlayerEvents_SinkHelper()
        {
            // Matches the default C# gives int fields; add_ methods replace it with the cookie
            // from Advise before the helper is stored.
            m_dwCookie = 0;
            // All seven delegates start null, so a new helper answers no event until an add_
            // method fills exactly one slot.
            this.m_OnFinishDelegate = null;
            this.m_OnPlayingDelegate = null;
            this.m_MouseUpDelegate = null;
            this.m_MouseMoveDelegate = null;
            this.m_MouseDownDelegate = null;
            this.m_DblClickDelegate = null;
            this.m_ClickDelegate = null;
        }
    }
    
    
    /// <summary>
    /// ComImport marks this as a managed declaration of a COM class. Creating it with new asks COM
    /// for the class named by the Guid attribute, and the extern members below have no managed
    /// bodies.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("MultiVideoPlayerLib._DMultiVideoPlayerEvents\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("BF41F365-8F04-4FAC-8291-9891A57CC0A3")]
    public class MultiVideoPlayerClass : _DMultiVideoPlayer, MultiVideoPlayer, _DMultiVideoPlayerEvents_Event
    {
        
        /// <summary>
        /// The same dispatch ID sits on the property and on both accessors, so late-bound callers
        /// reach one member. It is negative, in the range COM reserves for standard members.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-520)]
        public virtual extern MultiVideoPlayerLib.Appearance Appearance
        {
            // InternalCall leaves the body to the runtime, which forwards the call to the COM
            // object.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
            [System.Runtime.InteropServices.DispIdAttribute(-520)]
            get;
            // Setting sends the enum's integer value; see the Appearance members.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
            [System.Runtime.InteropServices.DispIdAttribute(-520)]
            set;
        }
        
        /// <summary>
        /// BackColor is a 32-bit unsigned value here; no color conversion happens on the managed
        /// side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-501)]
        public virtual extern uint BackColor
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
            [System.Runtime.InteropServices.DispIdAttribute(-501)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
            [System.Runtime.InteropServices.DispIdAttribute(-501)]
            set;
        }
        
        /// <summary>
        /// The control's own members use dispatch IDs counting up from 1. Changing one would send
        /// calls to a different member.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual extern bool XAspectRatio
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
            [System.Runtime.InteropServices.DispIdAttribute(1)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
            [System.Runtime.InteropServices.DispIdAttribute(1)]
            set;
        }
        
        /// <summary>
        /// A bool property with its own dispatch ID, used alike by getter and setter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual extern bool XMute
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
            [System.Runtime.InteropServices.DispIdAttribute(2)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
            [System.Runtime.InteropServices.DispIdAttribute(2)]
            set;
        }
        
        /// <summary>
        /// Another bool property; get and set share the ID.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual extern bool XLoop
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
            [System.Runtime.InteropServices.DispIdAttribute(3)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
            [System.Runtime.InteropServices.DispIdAttribute(3)]
            set;
        }
        
        /// <summary>
        /// The string is marshaled as a BSTR in both directions.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        public virtual extern string XLicenseKey
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
            [System.Runtime.InteropServices.DispIdAttribute(4)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
            [System.Runtime.InteropServices.DispIdAttribute(4)]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// An int property passed unchanged in both directions.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        public virtual extern int XEffectSpeed
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
            [System.Runtime.InteropServices.DispIdAttribute(5)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
            [System.Runtime.InteropServices.DispIdAttribute(5)]
            set;
        }
        
        /// <summary>
        /// The BSTR the control returns is turned into a managed string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetDurationHHMMSS();
        
        /// <summary>
        /// Takes no arguments and returns nothing to the managed caller.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern void Pause();
        
        /// <summary>
        /// Takes no arguments and returns nothing to the managed caller.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        public virtual extern void Stop();
        
        /// <summary>
        /// GetSliderMax returns short while GetSliderPosition returns int, so comparing the two
        /// widens the maximum to int.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        public virtual extern short GetSliderMax();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        public virtual extern int GetSliderPosition();
        
        /// <summary>
        /// Position is an int and is not checked against GetSliderMax here; any range check is left
        /// to the control.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        public virtual extern void SetSliderPosition(int Position);
        
        /// <summary>
        /// GetDuration and GetPosition return double while their HHMMSS twins return strings; no
        /// conversion between the two forms is done on the managed side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        public virtual extern double GetDuration();
        
        /// <summary>
        /// Returns the value the control reports, with no managed processing.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        public virtual extern double GetPlaybackRate();
        
        /// <summary>
        /// The double goes to the control unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        public virtual extern void SetPlaybackRate(double PlaybackRate);
        
        /// <summary>
        /// The double counterpart of GetPositionHHMMSS.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        public virtual extern double GetPosition();
        
        /// <summary>
        /// The string counterpart of GetPosition, marshaled from a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetPositionHHMMSS();
        
        /// <summary>
        /// The double goes to the control unchanged; no bounds are checked here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        public virtual extern void SetPosition(double Position);
        
        /// <summary>
        /// Balance is an int both ways, while volume below is a short.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        public virtual extern int GetAudioBalance();
        
        /// <summary>
        /// The int goes to the control unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(19)]
        public virtual extern void SetAudioBalance(int Balance);
        
        /// <summary>
        /// Returns a short, unlike the int balance getter.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        public virtual extern short GetAudioVolume();
        
        /// <summary>
        /// Volume is a short, matching its getter.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(21)]
        public virtual extern void SetAudioVolume(short Volume);
        
        /// <summary>
        /// Layer is a short in every method that takes one: SetLayerSize, SetLayerAlpha,
        /// LoadMediaFile, FlipVideo and MirrorVideo.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(22)]
        public virtual extern void SetLayerSize(short Layer, int Left, int Top, int Width, int Height);
        
        /// <summary>
        /// Alpha is a short here, while the overlay methods take it as an int.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(23)]
        public virtual extern void SetLayerAlpha(short Layer, short Alpha);
        
        /// <summary>
        /// Returned as an int with no managed processing.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(24)]
        public virtual extern int GetVideoHeight();
        
        /// <summary>
        /// Returned as an int with no managed processing.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        public virtual extern int GetVideoWidth();
        
        /// <summary>
        /// Takes no arguments; what plays depends on earlier LoadMediaFile calls on the control.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(26)]
        public virtual extern void Play();
        
        /// <summary>
        /// The path crosses as a BSTR; the rectangle and Alpha go as ints.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(27)]
        public virtual extern void SetOverlayBitmap([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FilePath, int Left, int Top, int Width, int Height, int Alpha);
        
        /// <summary>
        /// Takes only the layer number.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(28)]
        public virtual extern void FlipVideo(short Layer);
        
        /// <summary>
        /// Takes only the layer number.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(29)]
        public virtual extern void MirrorVideo(short Layer);
        
        /// <summary>
        /// Takes no layer argument, unlike the flip and mirror calls above.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(30)]
        public virtual extern void SwapVideo();
        
        /// <summary>
        /// Takes the same rectangle and alpha as SetOverlayBitmap, without a path.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(31)]
        public virtual extern void UpdateOverlayBitmapParam(int Left, int Top, int Width, int Height, int Alpha);
        
        /// <summary>
        /// The text crosses as a BSTR together with its position.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(32)]
        public virtual extern void SetText([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Text, int Left, int Top);
        
        /// <summary>
        /// The int goes to the control unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(33)]
        public virtual extern void SetFontSize(int FontSize);
        
        /// <summary>
        /// FontColor is a signed int, unlike BackColor's uint.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(34)]
        public virtual extern void SetFontColor(int FontColor);
        
        /// <summary>
        /// The font name crosses as a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(35)]
        public virtual extern void SetFontName([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FontName);
        
        /// <summary>
        /// Takes no arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(36)]
        public virtual extern void DisableText();
        
        /// <summary>
        /// Each effect method takes no arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(37)]
        public virtual extern void SlideEffect();
        
        /// <summary>
        /// Takes no arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(38)]
        public virtual extern void StrobeEffect();
        
        /// <summary>
        /// Takes no arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(39)]
        public virtual extern void MirrorEffect();
        
        /// <summary>
        /// Takes no arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(40)]
        public virtual extern void FlipEffect();
        
        /// <summary>
        /// The counterpart to SetOverlayBitmap; takes no arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(41)]
        public virtual extern void DisableOverlayBitmap();
        
        /// <summary>
        /// Only a path is passed in, as a BSTR; nothing is returned to the managed caller.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(42)]
        public virtual extern void GetCurrentImage([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FilePath);
        
        /// <summary>
        /// The path crosses as a BSTR together with a short layer number and a bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(43)]
        public virtual extern void LoadMediaFile([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FilePath, short Layer, bool HaveSound);
        
        /// <summary>
        /// A negative dispatch ID, in the same reserved range as Appearance and BackColor.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        public virtual extern void AboutBox();
        
        /// <summary>
        /// The add and remove bodies of these events are supplied by the runtime, not by managed
        /// code in this class.
        /// </summary>
        [method: System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern event _DMultiVideoPlayerEvents_OnFinishEventHandler OnFinish;
        
        /// <summary>
        /// Runtime-supplied like OnFinish.
        /// </summary>
        [method: System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern event _DMultiVideoPlayerEvents_OnPlayingEventHandler OnPlaying;
        
        /// <summary>
        /// Runtime-supplied; its handler type takes the mouse arguments.
        /// </summary>
        [method: System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern event _DMultiVideoPlayerEvents_MouseUpEventHandler MouseUp;
        
        /// <summary>
        /// Runtime-supplied like MouseUp.
        /// </summary>
        [method: System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern event _DMultiVideoPlayerEvents_MouseMoveEventHandler MouseMove;
        
        /// <summary>
        /// Runtime-supplied like MouseUp.
        /// </summary>
        [method: System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern event _DMultiVideoPlayerEvents_MouseDownEventHandler MouseDown;
        
        /// <summary>
        /// Runtime-supplied like OnFinish.
        /// </summary>
        [method: System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern event _DMultiVideoPlayerEvents_DblClickEventHandler DblClick;
        
        /// <summary>
        /// Runtime-supplied like OnFinish.
        /// </summary>
        [method: System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern event _DMultiVideoPlayerEvents_ClickEventHandler Click;
    }
}
