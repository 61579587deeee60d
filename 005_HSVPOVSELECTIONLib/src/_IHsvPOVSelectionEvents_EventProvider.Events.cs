namespace HSVPOVSELECTIONLib
{
    using System;
    using System.Runtime.InteropServices;
    using System.Threading;

    /// <summary>
    /// The events of _IHsvPOVSelectionEvents_Event, each handing its handler to the add and remove
    /// methods, and Finalize, which Dispose calls.
    /// </summary>
    internal sealed partial class _IHsvPOVSelectionEvents_EventProvider
    {
        event _IHsvPOVSelectionEvents_DimensionWasSelectedEventHandler _IHsvPOVSelectionEvents_Event.DimensionWasSelected
        {
            add { this.add_DimensionWasSelected(value); }
            remove { this.remove_DimensionWasSelected(value); }
        }

        event _IHsvPOVSelectionEvents_SelectionChangedEventHandler _IHsvPOVSelectionEvents_Event.SelectionChanged
        {
            add { this.add_SelectionChanged(value); }
            remove { this.remove_SelectionChanged(value); }
        }

        event _IHsvPOVSelectionEvents_CheckBoxChangedEventHandler _IHsvPOVSelectionEvents_Event.CheckBoxChanged
        {
            add { this.add_CheckBoxChanged(value); }
            remove { this.remove_CheckBoxChanged(value); }
        }

        event _IHsvPOVSelectionEvents_MultiCheckBoxChangedEventHandler _IHsvPOVSelectionEvents_Event.MultiCheckBoxChanged
        {
            add { this.add_MultiCheckBoxChanged(value); }
            remove { this.remove_MultiCheckBoxChanged(value); }
        }

        /// <summary>
        /// Unadvises every sink still connected and releases the connection point, so the control
        /// holds no reference to this provider afterwards. It never throws.
        /// </summary>
#pragma warning disable CS0465
        public void Finalize()
#pragma warning restore CS0465
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint != null)
                {
                    foreach (_IHsvPOVSelectionEvents_SinkHelper helper in this.m_aEventSinkHelpers)
                    {
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                    }
                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                }
            }
            catch (Exception)
            {
            }
            finally
            {
                this.m_ConnectionPoint = null;
                this.m_aEventSinkHelpers = null;
                Monitor.Exit(this);
            }
        }
    }
}
