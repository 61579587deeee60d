/*
 * Wraps an ActiveX control, identified by its class id, as a Windows Forms control so that a form
 * can host it, call its methods and subscribe to its events. AxHost creates the underlying control
 * and then calls AttachInterfaces, which stores the control's COM interface in ocx, and
 * CreateSink, which connects an event sink to the control's event interface. Every public method
 * passes its arguments straight to ocx and throws InvalidActiveXStateException while ocx is null.
 * Incoming events reach subscribers through the internal Raise methods, which invoke the handler
 * lists kept by the custom event accessors. The small classes and delegates at the end define each
 * event's arguments.
 */
namespace AxHSVPOVSELECTIONLib
{
    using System;
    using System.ComponentModel;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;
    
    
    /// <summary>
    /// DefaultEvent makes the designer wire DimensionWasSelected when the control is
    /// double-clicked. The class id in ClsidAttribute must match the string passed to the base
    /// constructor, or the designer and the runtime would refer to different COM classes.
    /// </summary>
    [DefaultEvent("DimensionWasSelected")]
    [DesignTimeVisible(true)]
    [AxHost.ClsidAttribute("{f7c2bbaf-7519-11d3-b537-006008b6fd2d}")]
    public class AxHsvPOVSelection : AxHost
    {
        /// <summary>
        /// Null until AttachInterfaces succeeds. It stays null if the control has not been created
        /// yet or if the cast there failed, and each forwarding method checks it before use.
        /// </summary>
        private HSVPOVSELECTIONLib.IHsvPOVSelection ocx;
        /// <summary>
        /// The object handed to the control's connection point as the receiver of its events. It is
        /// built with a reference to this wrapper.
        /// </summary>
        private AxHsvPOVSelectionEventMulticaster eventMulticaster;
        /// <summary>
        /// Keeps the event connection alive so that DetachSink can break it. If CreateSink failed,
        /// this stays null and Disconnect throws inside DetachSink's try, so the failure goes
        /// unseen.
        /// </summary>
        private ConnectionPointCookie cookie;
        /// <summary>
        /// Backing delegates for the four events, changed only through the accessors below. Each
        /// field is null whenever the event has no subscribers.
        /// </summary>
        private _IHsvPOVSelectionEvents_DimensionWasSelectedEventHandler DimensionWasSelectedEvent;
        private _IHsvPOVSelectionEvents_SelectionChangedEventHandler SelectionChangedEvent;
        private _IHsvPOVSelectionEvents_CheckBoxChangedEventHandler CheckBoxChangedEvent;
        private _IHsvPOVSelectionEvents_MultiCheckBoxChangedEventHandler MultiCheckBoxChangedEvent;
        /// <summary>
        /// The id string is the same class id as in the attribute, without braces. AxHost uses it
        /// to create the control later, not in this constructor.
        /// </summary>
        public AxHsvPOVSelection()
            : base("f7c2bbaf-7519-11d3-b537-006008b6fd2d")
        {
        }
        
        public event _IHsvPOVSelectionEvents_DimensionWasSelectedEventHandler DimensionWasSelected
        {
            // Synchronized locks on this instance, so concurrent add and remove calls cannot lose
            // a handler while the read-combine-write sequence runs.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // Delegate.Combine with a null field simply returns the new handler. Adding the
                // same handler twice makes it run twice.
                DimensionWasSelectedEvent = ((_IHsvPOVSelectionEvents_DimensionWasSelectedEventHandler)(System.Delegate.Combine(DimensionWasSelectedEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                // Removing the last handler sets the field back to null. Removing a handler that
                // was never added leaves the list unchanged.
                DimensionWasSelectedEvent = ((_IHsvPOVSelectionEvents_DimensionWasSelectedEventHandler)(System.Delegate.Remove(DimensionWasSelectedEvent, value)));
            }
        }

        /// <summary>
        /// Works the same way as DimensionWasSelected, with its own backing field.
        /// </summary>
        public event _IHsvPOVSelectionEvents_SelectionChangedEventHandler SelectionChanged
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                SelectionChangedEvent = ((_IHsvPOVSelectionEvents_SelectionChangedEventHandler)(System.Delegate.Combine(SelectionChangedEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                SelectionChangedEvent = ((_IHsvPOVSelectionEvents_SelectionChangedEventHandler)(System.Delegate.Remove(SelectionChangedEvent, value)));
            }
        }

        /// <summary>
        /// Works the same way as DimensionWasSelected, with its own backing field.
        /// </summary>
        public event _IHsvPOVSelectionEvents_CheckBoxChangedEventHandler CheckBoxChanged
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                CheckBoxChangedEvent = ((_IHsvPOVSelectionEvents_CheckBoxChangedEventHandler)(System.Delegate.Combine(CheckBoxChangedEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                CheckBoxChangedEvent = ((_IHsvPOVSelectionEvents_CheckBoxChangedEventHandler)(System.Delegate.Remove(CheckBoxChangedEvent, value)));
            }
        }

        /// <summary>
        /// Works the same way as DimensionWasSelected, with its own backing field.
        /// </summary>
        public event _IHsvPOVSelectionEvents_MultiCheckBoxChangedEventHandler MultiCheckBoxChanged
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                MultiCheckBoxChangedEvent = ((_IHsvPOVSelectionEvents_MultiCheckBoxChangedEventHandler)(System.Delegate.Combine(MultiCheckBoxChangedEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                MultiCheckBoxChangedEvent = ((_IHsvPOVSelectionEvents_MultiCheckBoxChangedEventHandler)(System.Delegate.Remove(MultiCheckBoxChangedEvent, value)));
            }
        }
        
        /// <summary>
        /// Every forwarding method follows this pattern. It rejects the call while ocx is null,
        /// using the method's own name in the exception, and otherwise passes the arguments
        /// unchanged. The session argument is typed object, so the COM layer, not this wrapper,
        /// decides whether it is acceptable.
        /// </summary>
        public virtual void Initialize(object pIHsvSessionUnk)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Initialize", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Initialize(pIHsvSessionUnk);
        }
        
        /// <summary>
        /// The four strings are handed over as they are, and nothing here checks them for null or
        /// empty values.
        /// </summary>
        public virtual void InitializeHTTP(string bstrWebSessionKey, string bstrURL, string bstrAppName, string bstrServerName)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("InitializeHTTP", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.InitializeHTTP(bstrWebSessionKey, bstrURL, bstrAppName, bstrServerName);
        }
        
        public virtual void EnableDimension(int lDim, bool bEnable)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("EnableDimension", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.EnableDimension(lDim, bEnable);
        }
        
        public virtual void ShowCheckBoxes(int lDim, bool bShow)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ShowCheckBoxes", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ShowCheckBoxes(lDim, bShow);
        }
        
        public virtual void SelectDimension(int lDim)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SelectDimension", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SelectDimension(lDim);
        }
        
        /// <summary>
        /// Both out values come straight from the control. If ocx is null, the exception is thrown
        /// before either one is assigned.
        /// </summary>
        public virtual void GetMember(int lDim, out int plItemID, out int plParentID)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetMember", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetMember(lDim, out plItemID, out plParentID);
        }
        
        public virtual void SetMember(int lDim, int lItemID, int lParentID)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetMember", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetMember(lDim, lItemID, lParentID);
        }
        
        /// <summary>
        /// The checked items come back as plain objects, so callers must cast them to whatever
        /// collection type the control returns.
        /// </summary>
        public virtual void GetCheckedItems(int lDim, out object pvaralItemIDs, out object pvaralParentIDs)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetCheckedItems", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetCheckedItems(lDim, out pvaralItemIDs, out pvaralParentIDs);
        }
        
        /// <summary>
        /// The two id collections are passed as objects without any check. The last flag is
        /// forwarded so the control can clear earlier checks before applying these.
        /// </summary>
        public virtual void SetCheckedItems(int lDim, object varalItemIDs, object varalParentIDs, bool bCheck, bool bClearAllExistingCheckedItems)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetCheckedItems", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetCheckedItems(lDim, varalItemIDs, varalParentIDs, bCheck, bClearAllExistingCheckedItems);
        }
        
        public virtual void CheckAllItemsUsingSelectedList(int lDim, bool bCheck)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("CheckAllItemsUsingSelectedList", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.CheckAllItemsUsingSelectedList(lDim, bCheck);
        }
        
        public virtual void CheckAllItems(int lDim, bool bCheck)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("CheckAllItems", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.CheckAllItems(lDim, bCheck);
        }
        
        public virtual void GetNumCheckedItems(int lDim, out int plNumCheckedItems)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetNumCheckedItems", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetNumCheckedItems(lDim, out plNumCheckedItems);
        }
        
        public virtual void GetListInfo(int lDim, out int plListID, out int plListTopMemberID)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetListInfo", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetListInfo(lDim, out plListID, out plListTopMemberID);
        }
        
        public virtual void SetListInfo(int lDim, int lListID, int lListTopMemberID)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetListInfo", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetListInfo(lDim, lListID, lListTopMemberID);
        }
        
        /// <summary>
        /// All four values are outputs and are filled only by the control.
        /// </summary>
        public virtual void GetOBPInfo(out bool pvarbEnabled, out int plScenario, out int plYear, out int plPeriod)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetOBPInfo", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetOBPInfo(out pvarbEnabled, out plScenario, out plYear, out plPeriod);
        }
        
        public virtual void SetOBPInfo(bool varbEnabled, int lScenario, int lYear, int lPeriod)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetOBPInfo", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetOBPInfo(varbEnabled, lScenario, lYear, lPeriod);
        }
        
        public virtual void SetDimUnk(int lDim, object pIDimUnk)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetDimUnk", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetDimUnk(lDim, pIDimUnk);
        }
        
        /// <summary>
        /// Takes the arguments of both Initialize and InitializeHTTP, plus a flag, and forwards all
        /// of them in one call. This wrapper does not choose which of them the control uses.
        /// </summary>
        public virtual void InitializeEx(bool vbUseHTTP, object pIUnkHsvSession, string bstrWebSessionKey, string bstrURL, string bstrApplicationName, string bstrServerName)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("InitializeEx", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.InitializeEx(vbUseHTTP, pIUnkHsvSession, bstrWebSessionKey, bstrURL, bstrApplicationName, bstrServerName);
        }
        
        public virtual void InitializeWithConnection(object pIUnkConnection)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("InitializeWithConnection", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.InitializeWithConnection(pIUnkConnection);
        }
        
        public virtual void SetResourceAndLanguage(object pIUnkHsvResourceManager, int lHFMLanguage)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetResourceAndLanguage", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetResourceAndLanguage(pIUnkHsvResourceManager, lHFMLanguage);
        }
        
        /// <summary>
        /// Uses ocx as the event source, so it relies on AttachInterfaces having already stored it.
        /// Any failure here is swallowed, which leaves the control working but with none of its
        /// events raised.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxHsvPOVSelectionEventMulticaster(this);
                // Registers the multicaster with the control for the event interface passed as the
                // type argument.
                this.cookie = new ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(HSVPOVSELECTIONLib._IHsvPOVSelectionEvents));
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// Any exception from Disconnect is discarded, including the one thrown when cookie was
        /// never set.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// GetOcx returns the created control, and the cast checks that it supports the expected
        /// interface. If the cast fails, the exception is swallowed, ocx stays null, and later
        /// method calls throw InvalidActiveXStateException instead.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                this.ocx = ((HSVPOVSELECTIONLib.IHsvPOVSelection)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// Internal, so only code in this assembly can fire the event. With no subscribers the call
        /// does nothing, and the sender is passed to handlers unchanged.
        /// </summary>
        internal void RaiseOnDimensionWasSelected(object sender, _IHsvPOVSelectionEvents_DimensionWasSelectedEvent e)
        {
            if ((this.DimensionWasSelectedEvent != null))
            {
                this.DimensionWasSelectedEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Same null check and pass-through as RaiseOnDimensionWasSelected.
        /// </summary>
        internal void RaiseOnSelectionChanged(object sender, _IHsvPOVSelectionEvents_SelectionChangedEvent e)
        {
            if ((this.SelectionChangedEvent != null))
            {
                this.SelectionChangedEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Same null check and pass-through as RaiseOnDimensionWasSelected.
        /// </summary>
        internal void RaiseOnCheckBoxChanged(object sender, _IHsvPOVSelectionEvents_CheckBoxChangedEvent e)
        {
            if ((this.CheckBoxChangedEvent != null))
            {
                this.CheckBoxChangedEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Same null check and pass-through as RaiseOnDimensionWasSelected.
        /// </summary>
        internal void RaiseOnMultiCheckBoxChanged(object sender, _IHsvPOVSelectionEvents_MultiCheckBoxChangedEvent e)
        {
            if ((this.MultiCheckBoxChangedEvent != null))
            {
                this.MultiCheckBoxChangedEvent(sender, e);
            }
        }
    }
}

namespace AxHSVPOVSELECTIONLib
{
    using System;
    
    /// <summary>
    /// Argument of DimensionWasSelected; it holds only the dimension number that was reported.
    /// </summary>
    public class _IHsvPOVSelectionEvents_DimensionWasSelectedEvent
    {
        public int lDim;

        public _IHsvPOVSelectionEvents_DimensionWasSelectedEvent(int lDim)
        {
            this.lDim = lDim;
        }
    }

    /// <summary>
    /// Argument of SelectionChanged. It carries the item and parent pair from before the change and
    /// the pair after it, so a handler can compare the two without asking the control again.
    /// </summary>
    public class _IHsvPOVSelectionEvents_SelectionChangedEvent
    {
        public int lDim;

        public int lPrevItemID;

        public int lPrevParentID;

        public int lNewItemID;

        public int lNewParentID;

        /// <summary>
        /// The constructor only copies its arguments into the public fields, in the same order.
        /// </summary>
        public _IHsvPOVSelectionEvents_SelectionChangedEvent(int lDim, int lPrevItemID, int lPrevParentID, int lNewItemID, int lNewParentID)
        {
            this.lDim = lDim;
            this.lPrevItemID = lPrevItemID;
            this.lPrevParentID = lPrevParentID;
            this.lNewItemID = lNewItemID;
            this.lNewParentID = lNewParentID;
        }
    }
 
    /// <summary>
    /// Argument of CheckBoxChanged, which identifies one item by item id and parent id within a
    /// dimension, together with its new check state.
    /// </summary>
    public class _IHsvPOVSelectionEvents_CheckBoxChangedEvent
    {
        public int lDim;

        public int lItemID;

        public int lParentID;

        public bool bNewCheckState;

        public _IHsvPOVSelectionEvents_CheckBoxChangedEvent(int lDim, int lItemID, int lParentID, bool bNewCheckState)
        {
            this.lDim = lDim;
            this.lItemID = lItemID;
            this.lParentID = lParentID;
            this.bNewCheckState = bNewCheckState;
        }
    }

    /// <summary>
    /// Argument of MultiCheckBoxChanged. It has a dimension and one new state but no item ids, so a
    /// handler must call GetCheckedItems to see which items changed.
    /// </summary>
    public class _IHsvPOVSelectionEvents_MultiCheckBoxChangedEvent
    {
        public int lDim;

        public bool bNewCheckState;

        public _IHsvPOVSelectionEvents_MultiCheckBoxChangedEvent(int lDim, bool bNewCheckState)
        {
            this.lDim = lDim;
            this.bNewCheckState = bNewCheckState;
        }
    }

    /// <summary>
    /// Each delegate takes a sender and the matching argument class, and it is the type of both the
    /// public event and its backing field.
    /// </summary>
    public delegate void _IHsvPOVSelectionEvents_CheckBoxChangedEventHandler(object sender, _IHsvPOVSelectionEvents_CheckBoxChangedEvent e);
    public delegate void _IHsvPOVSelectionEvents_DimensionWasSelectedEventHandler(object sender, _IHsvPOVSelectionEvents_DimensionWasSelectedEvent e);

    public delegate void _IHsvPOVSelectionEvents_MultiCheckBoxChangedEventHandler(object sender, _IHsvPOVSelectionEvents_MultiCheckBoxChangedEvent e);

    public delegate void _IHsvPOVSelectionEvents_SelectionChangedEventHandler(object sender, _IHsvPOVSelectionEvents_SelectionChangedEvent e);
}
