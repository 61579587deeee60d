/*
 * Connects .NET delegates to COM events raised by the object passed to the constructor, using that
 * object's connection point for the _IHsvPOVSelectionEvents interface. Each add_ method locks the
 * provider, finds the connection point on first use, creates a sink helper, and registers it with
 * Advise. The helper keeps the returned cookie and the handler in the delegate field for that one
 * event. Each remove_ method finds the first helper holding an equal delegate in that field, calls
 * Unadvise with its cookie and drops it. When the last helper of any event kind is removed, the
 * connection point is released, so a later add starts over through Init.
 */
namespace HSVPOVSELECTIONLib
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;
    using System.Threading;

    internal sealed partial class _IHsvPOVSelectionEvents_EventProvider : 
        _IHsvPOVSelectionEvents_Event, IDisposable
    {
        /// <summary>
        /// Set only by the constructor, and kept for the provider's lifetime so that Init can be
        /// run again after the connection point has been released.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One list shared by every event kind, holding one sink helper per registered handler; it
        /// is null before the first add and again after the last remove.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means that either no handler has been added yet or the last one was removed; every
        /// add_ method checks it to decide whether Init must run first.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Run only under the provider's lock, from an add_ method that found no connection point;
        /// it replaces the helper list with an empty one.
        /// </summary>
        private void Init()
        {
            // The GUID of the event interface type comes from its Guid attribute and serves as the
            // IID that FindConnectionPoint expects.
            Guid iid = typeof(_IHsvPOVSelectionEvents).GUID;
            // Asks the control for the connection point of the event interface.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref iid, out this.m_ConnectionPoint);
            this.m_aEventSinkHelpers = new ArrayList();
        }

        public void add_DimensionWasSelected(_IHsvPOVSelectionEvents_DimensionWasSelectedEventHandler handler)
        {
            // Locking on the provider instance serializes all add and remove calls, so the lazy
            // Init and the shared list are never changed by two threads at once.
            Monitor.Enter(this);
            try
            {
                int cookie = 0;
                // The first add after construction, or after the last remove released the
                // connection, has to look up the connection point again.
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                // Each handler gets its own helper and its own Advise connection, so adding two
                // handlers makes two separate subscriptions, each with its own cookie.
                _IHsvPOVSelectionEvents_SinkHelper sinkHelper = new _IHsvPOVSelectionEvents_SinkHelper();
                // If Advise throws, the helper is never added to the list and the finally block
                // still releases the lock.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_DimensionWasSelectedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removing a handler that was never added, or removing after the list is null, does
        /// nothing.
        /// </summary>
        public void remove_DimensionWasSelected(_IHsvPOVSelectionEvents_DimensionWasSelectedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    // Count is read before RemoveAt and is the size of the whole list across all
                    // event kinds, which is why a test for count <= 1 later means the removed
                    // helper was the last one.
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        while (true)
                        {
                            _IHsvPOVSelectionEvents_SinkHelper helper = (_IHsvPOVSelectionEvents_SinkHelper) this.m_aEventSinkHelpers[index];
                            // Delegate Equals compares target and method, and helpers for other
                            // events have this field null, so they are skipped. Only the first
                            // match is removed, so a handler added twice needs two removes.
                            if ((helper.m_DimensionWasSelectedDelegate != null) && helper.m_DimensionWasSelectedDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                // The cookie stored at Advise time identifies which connection to
                                // end.
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // With two helpers registered, count is 2, so removing one keeps
                                // the connection point. With one helper, count is 1, so the
                                // connection point is released and both fields are reset to null.
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                            // Reaching the end without a match leaves the list and the connection
                            // unchanged.
                            if (index >= count)
                            {
                                break;
                            }
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Follows the same steps as add_DimensionWasSelected, storing the handler in the
        /// SelectionChanged field of a new helper.
        /// </summary>
        public void add_SelectionChanged(_IHsvPOVSelectionEvents_SelectionChangedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                int cookie = 0;
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _IHsvPOVSelectionEvents_SinkHelper sinkHelper = new _IHsvPOVSelectionEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_SelectionChangedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches only helpers whose SelectionChanged field is set, but its count check still
        /// covers helpers of every event kind.
        /// </summary>
        public void remove_SelectionChanged(_IHsvPOVSelectionEvents_SelectionChangedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        while (true)
                        {
                            _IHsvPOVSelectionEvents_SinkHelper helper = (_IHsvPOVSelectionEvents_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_SelectionChangedDelegate != null) && helper.m_SelectionChangedDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                            if (index >= count)
                            {
                                break;
                            }
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Follows the same steps as the other add_ methods, storing the handler in the
        /// CheckBoxChanged field.
        /// </summary>
        public void add_CheckBoxChanged(_IHsvPOVSelectionEvents_CheckBoxChangedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                int cookie = 0;
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _IHsvPOVSelectionEvents_SinkHelper sinkHelper = new _IHsvPOVSelectionEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_CheckBoxChangedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper whose CheckBoxChanged delegate equals the handler, and releases
        /// the connection when it was the only helper left.
        /// </summary>
        public void remove_CheckBoxChanged(_IHsvPOVSelectionEvents_CheckBoxChangedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        while (true)
                        {
                            _IHsvPOVSelectionEvents_SinkHelper helper = (_IHsvPOVSelectionEvents_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_CheckBoxChangedDelegate != null) && helper.m_CheckBoxChangedDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                            if (index >= count)
                            {
                                break;
                            }
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Follows the same steps as the other add_ methods, storing the handler in the
        /// MultiCheckBoxChanged field.
        /// </summary>
        public void add_MultiCheckBoxChanged(_IHsvPOVSelectionEvents_MultiCheckBoxChangedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                int cookie = 0;
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _IHsvPOVSelectionEvents_SinkHelper sinkHelper = new _IHsvPOVSelectionEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_MultiCheckBoxChangedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper whose MultiCheckBoxChanged delegate equals the handler, and
        /// releases the connection if no helpers remain.
        /// </summary>
        public void remove_MultiCheckBoxChanged(_IHsvPOVSelectionEvents_MultiCheckBoxChangedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        while (true)
                        {
                            _IHsvPOVSelectionEvents_SinkHelper helper = (_IHsvPOVSelectionEvents_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_MultiCheckBoxChangedDelegate != null) && helper.m_MultiCheckBoxChangedDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                            if (index >= count)
                            {
                                break;
                            }
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Casting a COM object to IConnectionPointContainer queries it for that interface and
        /// throws InvalidCastException if it lacks it. No connection point is looked up until the
        /// first handler is added.
        /// </summary>
        public _IHsvPOVSelectionEvents_EventProvider(object pContainer)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) pContainer;
        }

        public void Dispose()
        {
            // Calls Finalize directly, then SuppressFinalize stops the garbage collector from
            // calling it a second time for this instance.
            this.Finalize();
            GC.SuppressFinalize(this);
        }
    }
}
