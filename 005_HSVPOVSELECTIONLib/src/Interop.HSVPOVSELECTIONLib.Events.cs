/*
 * Exposes a COM control's events to .NET. The dispatch interface lists the four calls the control
 * makes on its event sink, identified by DispId. The event interface offers the same calls as .NET
 * events, and each event's delegate type has the same parameters as the matching interface method.
 * The event provider named in the ComEventInterface attribute connects the two when handlers are
 * added or removed.
 */
namespace HSVPOVSELECTIONLib {
    /// <summary>
    /// Because the interface is IDispatch-only, incoming calls are matched by DispId, not by name
    /// or order. The DispId values must therefore stay equal to those in the control's type
    /// library, or events go to the wrong method or are lost.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("F7C2BBB0-7519-11D3-B537-006008B6FD2D")]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface _IHsvPOVSelectionEvents {
        
        /// <summary>
        /// DispId 1 passes only the dimension number, with no item.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void DimensionWasSelected([System.Runtime.InteropServices.In()] int lDim);
        
        /// <summary>
        /// DispId 2 passes the dimension, then the previous item and parent IDs, then the new item
        /// and parent IDs. Dispatch arguments bind by position, so this order must be kept.
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SelectionChanged([System.Runtime.InteropServices.In()] int lDim, [System.Runtime.InteropServices.In()] int lPrevItemID, [System.Runtime.InteropServices.In()] int lPrevParentID, [System.Runtime.InteropServices.In()] int lNewItemID, [System.Runtime.InteropServices.In()] int lNewParentID);
        
        /// <summary>
        /// DispId 3 reports one item, given by its item and parent IDs, together with its new check
        /// state.
        /// </summary>
        [System.Runtime.InteropServices.DispId(3)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void CheckBoxChanged([System.Runtime.InteropServices.In()] int lDim, [System.Runtime.InteropServices.In()] int lItemID, [System.Runtime.InteropServices.In()] int lParentID, [System.Runtime.InteropServices.In()] bool bNewCheckState);
        
        /// <summary>
        /// DispId 4 reports a check change for the dimension as a whole, so it carries no item IDs.
        /// </summary>
        [System.Runtime.InteropServices.DispId(4)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MultiCheckBoxChanged([System.Runtime.InteropServices.In()] int lDim, [System.Runtime.InteropServices.In()] bool bNewCheckState);
    }
    
    /// <summary>
    /// The control's events as .NET events. The runtime hands a handler added on the control to
    /// the event provider, which advises a sink on the control's connection point for it.
    /// </summary>
    [System.Runtime.InteropServices.ComEventInterface(typeof(_IHsvPOVSelectionEvents), typeof(_IHsvPOVSelectionEvents_EventProvider))]
    [System.Runtime.InteropServices.ComVisible(false)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public interface _IHsvPOVSelectionEvents_Event {
        
        /// <summary>
        /// Each event's delegate type must match its interface method parameter for parameter,
        /// since a sink call is passed on as a delegate call.
        /// </summary>
        event _IHsvPOVSelectionEvents_DimensionWasSelectedEventHandler DimensionWasSelected;
        
        event _IHsvPOVSelectionEvents_SelectionChangedEventHandler SelectionChanged;
        
        event _IHsvPOVSelectionEvents_CheckBoxChangedEventHandler CheckBoxChanged;
        
        event _IHsvPOVSelectionEvents_MultiCheckBoxChangedEventHandler MultiCheckBoxChanged;
    }
    
    /// <summary>
    /// The delegates are not COM-visible. They exist only to type the .NET events above.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IHsvPOVSelectionEvents_CheckBoxChangedEventHandler([System.Runtime.InteropServices.In()] int lDim, [System.Runtime.InteropServices.In()] int lItemID, [System.Runtime.InteropServices.In()] int lParentID, [System.Runtime.InteropServices.In()] bool bNewCheckState);
    
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IHsvPOVSelectionEvents_DimensionWasSelectedEventHandler([System.Runtime.InteropServices.In()] int lDim);
    
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IHsvPOVSelectionEvents_MultiCheckBoxChangedEventHandler([System.Runtime.InteropServices.In()] int lDim, [System.Runtime.InteropServices.In()] bool bNewCheckState);
    
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _IHsvPOVSelectionEvents_SelectionChangedEventHandler([System.Runtime.InteropServices.In()] int lDim, [System.Runtime.InteropServices.In()] int lPrevItemID, [System.Runtime.InteropServices.In()] int lPrevParentID, [System.Runtime.InteropServices.In()] int lNewItemID, [System.Runtime.InteropServices.In()] int lNewParentID);
}
