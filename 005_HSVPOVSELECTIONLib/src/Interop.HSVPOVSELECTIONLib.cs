/*
 * Exposes a COM control's methods and events to .NET code. Calls go from a .NET caller through
 * IHsvPOVSelection or the HsvPOVSelection coclass interface into HsvPOVSelectionClass, whose
 * extern methods the runtime forwards to the COM object under DispIds 1 to 20. Events go the other
 * way: the COM object calls _IHsvPOVSelectionEvents methods on a
 * _IHsvPOVSelectionEvents_SinkHelper, which hands each call, with its arguments unchanged, to the
 * delegate stored in the matching field. The interface and the class describe one COM object, so
 * they must keep the same method order, signatures and DispIds.
 */
namespace HSVPOVSELECTIONLib {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Receives event calls from the COM object. With ClassInterfaceType.None, COM sees only the
    /// _IHsvPOVSelectionEvents methods and no generated class interface, and FHidden marks the type
    /// as hidden in the type library.
    /// </summary>
    [TypeLibTypeAttribute(TypeLibTypeFlags.FHidden)]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public sealed class _IHsvPOVSelectionEvents_SinkHelper : _IHsvPOVSelectionEvents {
        
        /// <summary>
        /// Target for DimensionWasSelected calls. While it is null, that event is dropped instead
        /// of raising a NullReferenceException.
        /// </summary>
        public _IHsvPOVSelectionEvents_DimensionWasSelectedEventHandler m_DimensionWasSelectedDelegate;
        
        /// <summary>
        /// Holds the target for SelectionChanged, with the same null rule as the field above.
        /// </summary>
        public _IHsvPOVSelectionEvents_SelectionChangedEventHandler m_SelectionChangedDelegate;
        
        /// <summary>
        /// Holds the target for CheckBoxChanged, with the same null rule.
        /// </summary>
        public _IHsvPOVSelectionEvents_CheckBoxChangedEventHandler m_CheckBoxChangedDelegate;
        
        /// <summary>
        /// Holds the target for MultiCheckBoxChanged, with the same null rule.
        /// </summary>
        public _IHsvPOVSelectionEvents_MultiCheckBoxChangedEventHandler m_MultiCheckBoxChangedDelegate;
        
        public int m_dwCookie;
        
        /// <summary>
        /// Forwards lDim to the stored delegate. A call that arrives while the field is null
        /// returns normally and has no effect, so the COM side gets no error.
        /// </summary>
        public void DimensionWasSelected(int lDim) {
            if ((this.m_DimensionWasSelectedDelegate != null)) {
                this.m_DimensionWasSelectedDelegate(lDim);
            }
        }
        
        /// <summary>
        /// Passes all five ints on in the same order: dimension, then the previous item and parent,
        /// then the new item and parent. For example, a call of (2, 10, 1, 11, 1) reaches the
        /// delegate as exactly (2, 10, 1, 11, 1).
        /// </summary>
        public void SelectionChanged(int lDim, int lPrevItemID, int lPrevParentID, int lNewItemID, int lNewParentID) {
            if ((this.m_SelectionChangedDelegate != null)) {
                this.m_SelectionChangedDelegate(lDim, lPrevItemID, lPrevParentID, lNewItemID, lNewParentID);
            }
        }
        
        /// <summary>
        /// Forwards one item's new check state. The item is given as an item and parent pair, the
        /// same shape that GetMember and SetMember use.
        /// </summary>
        public void CheckBoxChanged(int lDim, int lItemID, int lParentID, bool bNewCheckState) {
            if ((this.m_CheckBoxChangedDelegate != null)) {
                this.m_CheckBoxChangedDelegate(lDim, lItemID, lParentID, bNewCheckState);
            }
        }
        
        /// <summary>
        /// Carries only a dimension and one state, with no item or parent IDs, unlike
        /// CheckBoxChanged.
        /// </summary>
        public void MultiCheckBoxChanged(int lDim, bool bNewCheckState) {
            if ((this.m_MultiCheckBoxChangedDelegate != null)) {
                this.m_MultiCheckBoxChangedDelegate(lDim, bNewCheckState);
            }
        }
        
        /// <summary>
        /// Internal, so only code in this assembly can create a sink. A new sink starts with every
        /// delegate null, so events are ignored until a field is assigned.
        /// </summary>
        internal _IHsvPOVSelectionEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_DimensionWasSelectedDelegate = null;
            this.m_SelectionChangedDelegate = null;
            this.m_CheckBoxChangedDelegate = null;
            this.m_MultiCheckBoxChangedDelegate = null;
        }
    }
    
    /// <summary>
    /// ComImport with FDual and FDispatchable means callers reach these methods either through the
    /// vtable, in declaration order, or through IDispatch by DispId. Reordering members or changing
    /// a DispId therefore breaks calls.
    /// </summary>
    [ComImport()]
    [Guid("F7C2BBAE-7519-11D3-B537-006008B6FD2D")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IHsvPOVSelection {
        
        /// <summary>
        /// The argument crosses as an IUnknown pointer. The object parameter type decides only how
        /// it is marshaled, not which interfaces it must offer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        void Initialize([In()][MarshalAs(UnmanagedType.IUnknown)] object pIHsvSessionUnk);
        
        /// <summary>
        /// Each string is marshaled as a COM BSTR, and a null string goes across as a null BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        void InitializeHTTP([In()][MarshalAs(UnmanagedType.BStr)] string bstrWebSessionKey, [In()][MarshalAs(UnmanagedType.BStr)] string bstrURL, [In()][MarshalAs(UnmanagedType.BStr)] string bstrAppName, [In()][MarshalAs(UnmanagedType.BStr)] string bstrServerName);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        void EnableDimension([In()] int lDim, [In()] bool bEnable);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        void ShowCheckBoxes([In()] int lDim, [In()] bool bShow);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        void SelectDimension([In()] int lDim);
        
        /// <summary>
        /// Both out values are written by the COM side and reach the caller only after the call
        /// returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        void GetMember([In()] int lDim, out int plItemID, out int plParentID);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        void SetMember([In()] int lDim, [In()] int lItemID, [In()] int lParentID);
        
        /// <summary>
        /// Struct marshals each object as a VARIANT. Both results come back as whatever the VARIANT
        /// holds, and the caller must cast them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        void GetCheckedItems([In()] int lDim, [MarshalAs(UnmanagedType.Struct)] out object pvaralItemIDs, [MarshalAs(UnmanagedType.Struct)] out object pvaralParentIDs);
        
        /// <summary>
        /// Takes two VARIANTs, marshaled the same way GetCheckedItems returns them, plus bCheck for
        /// the new state and bClearAllExistingCheckedItems as a separate flag.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        void SetCheckedItems([In()] int lDim, [In()][MarshalAs(UnmanagedType.Struct)] object varalItemIDs, [In()][MarshalAs(UnmanagedType.Struct)] object varalParentIDs, [In()] bool bCheck, [In()] bool bClearAllExistingCheckedItems);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        void CheckAllItemsUsingSelectedList([In()] int lDim, [In()] bool bCheck);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        void CheckAllItems([In()] int lDim, [In()] bool bCheck);
        
        /// <summary>
        /// Returns the count through an out int instead of a return value, matching the other Get
        /// methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(12)]
        void GetNumCheckedItems([In()] int lDim, out int plNumCheckedItems);
        
        /// <summary>
        /// Returns two ints in the same order that SetListInfo takes them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        void GetListInfo([In()] int lDim, out int plListID, out int plListTopMemberID);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        void SetListInfo([In()] int lDim, [In()] int lListID, [In()] int lListTopMemberID);
        
        /// <summary>
        /// Returns four values at once, in the same order that SetOBPInfo takes them: the flag,
        /// then three ints.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(15)]
        void GetOBPInfo(out bool pvarbEnabled, out int plScenario, out int plYear, out int plPeriod);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(16)]
        void SetOBPInfo([In()] bool varbEnabled, [In()] int lScenario, [In()] int lYear, [In()] int lPeriod);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(17)]
        void SetDimUnk([In()] int lDim, [In()][MarshalAs(UnmanagedType.IUnknown)] object pIDimUnk);
        
        /// <summary>
        /// Its parameters join those of Initialize and InitializeHTTP, with vbUseHTTP added first
        /// and all of them passed in a single call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(18)]
        void InitializeEx([In()] bool vbUseHTTP, [In()][MarshalAs(UnmanagedType.IUnknown)] object pIUnkHsvSession, [In()][MarshalAs(UnmanagedType.BStr)] string bstrWebSessionKey, [In()][MarshalAs(UnmanagedType.BStr)] string bstrURL, [In()][MarshalAs(UnmanagedType.BStr)] string bstrApplicationName, [In()][MarshalAs(UnmanagedType.BStr)] string bstrServerName);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(19)]
        void InitializeWithConnection([In()][MarshalAs(UnmanagedType.IUnknown)] object pIUnkConnection);
        
        /// <summary>
        /// The resource manager crosses as an IUnknown pointer, and the language goes across as a
        /// plain int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(20)]
        void SetResourceAndLanguage([In()][MarshalAs(UnmanagedType.IUnknown)] object pIUnkHsvResourceManager, [In()] int lHFMLanguage);
    }
    
    /// <summary>
    /// The control's coclass interface: its methods and its events. It shares IHsvPOVSelection's
    /// Guid, and new on it creates an HsvPOVSelectionClass.
    /// </summary>
    [ComImport()]
    [Guid("F7C2BBAE-7519-11D3-B537-006008B6FD2D")]
    [CoClass(typeof(HsvPOVSelectionClass))]
    public interface HsvPOVSelection : IHsvPOVSelection, _IHsvPOVSelectionEvents_Event {
    }
    
    /// <summary>
    /// Creatable coclass: new HsvPOVSelectionClass() activates the COM object by this class Guid,
    /// which differs from the interface Guid. ComSourceInterfaces names the event interface in a
    /// string ended by two null characters, which the runtime reads to wire up the events below.
    /// </summary>
    [ComImport()]
    [ComSourceInterfacesAttribute("HSVPOVSELECTIONLib._IHsvPOVSelectionEvents\0\0")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    [Guid("F7C2BBAF-7519-11D3-B537-006008B6FD2D")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class HsvPOVSelectionClass : IHsvPOVSelection, HsvPOVSelection, _IHsvPOVSelectionEvents_Event {
        
        /// <summary>
        /// extern with InternalCall has no C# body, so the runtime forwards each call to the
        /// underlying COM object. Because the class lists both IHsvPOVSelection and
        /// HsvPOVSelection, one virtual method serves both interfaces.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern void Initialize([In()][MarshalAs(UnmanagedType.IUnknown)] object pIHsvSessionUnk);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern void InitializeHTTP([In()][MarshalAs(UnmanagedType.BStr)] string bstrWebSessionKey, [In()][MarshalAs(UnmanagedType.BStr)] string bstrURL, [In()][MarshalAs(UnmanagedType.BStr)] string bstrAppName, [In()][MarshalAs(UnmanagedType.BStr)] string bstrServerName);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void EnableDimension([In()] int lDim, [In()] bool bEnable);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern void ShowCheckBoxes([In()] int lDim, [In()] bool bShow);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void SelectDimension([In()] int lDim);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern void GetMember([In()] int lDim, out int plItemID, out int plParentID);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern void SetMember([In()] int lDim, [In()] int lItemID, [In()] int lParentID);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern void GetCheckedItems([In()] int lDim, [MarshalAs(UnmanagedType.Struct)] out object pvaralItemIDs, [MarshalAs(UnmanagedType.Struct)] out object pvaralParentIDs);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern void SetCheckedItems([In()] int lDim, [In()][MarshalAs(UnmanagedType.Struct)] object varalItemIDs, [In()][MarshalAs(UnmanagedType.Struct)] object varalParentIDs, [In()] bool bCheck, [In()] bool bClearAllExistingCheckedItems);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        public virtual extern void CheckAllItemsUsingSelectedList([In()] int lDim, [In()] bool bCheck);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        public virtual extern void CheckAllItems([In()] int lDim, [In()] bool bCheck);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(12)]
        public virtual extern void GetNumCheckedItems([In()] int lDim, out int plNumCheckedItems);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern void GetListInfo([In()] int lDim, out int plListID, out int plListTopMemberID);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        public virtual extern void SetListInfo([In()] int lDim, [In()] int lListID, [In()] int lListTopMemberID);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(15)]
        public virtual extern void GetOBPInfo(out bool pvarbEnabled, out int plScenario, out int plYear, out int plPeriod);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(16)]
        public virtual extern void SetOBPInfo([In()] bool varbEnabled, [In()] int lScenario, [In()] int lYear, [In()] int lPeriod);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(17)]
        public virtual extern void SetDimUnk([In()] int lDim, [In()][MarshalAs(UnmanagedType.IUnknown)] object pIDimUnk);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(18)]
        public virtual extern void InitializeEx([In()] bool vbUseHTTP, [In()][MarshalAs(UnmanagedType.IUnknown)] object pIUnkHsvSession, [In()][MarshalAs(UnmanagedType.BStr)] string bstrWebSessionKey, [In()][MarshalAs(UnmanagedType.BStr)] string bstrURL, [In()][MarshalAs(UnmanagedType.BStr)] string bstrApplicationName, [In()][MarshalAs(UnmanagedType.BStr)] string bstrServerName);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(19)]
        public virtual extern void InitializeWithConnection([In()][MarshalAs(UnmanagedType.IUnknown)] object pIUnkConnection);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(20)]
        public virtual extern void SetResourceAndLanguage([In()][MarshalAs(UnmanagedType.IUnknown)] object pIUnkHsvResourceManager, [In()] int lHFMLanguage);
        
        /// <summary>
        /// The events, which the runtime routes through the event provider that
        /// _IHsvPOVSelectionEvents_Event names.
        /// </summary>
        public virtual extern event _IHsvPOVSelectionEvents_DimensionWasSelectedEventHandler DimensionWasSelected;
        
        /// <summary>
        /// As with DimensionWasSelected, the runtime carries out adding and removing handlers here,
        /// not a C# body.
        /// </summary>
        public virtual extern event _IHsvPOVSelectionEvents_SelectionChangedEventHandler SelectionChanged;
        
        /// <summary>
        /// Handlers added here are called with the same four arguments the sink's CheckBoxChanged
        /// receives.
        /// </summary>
        public virtual extern event _IHsvPOVSelectionEvents_CheckBoxChangedEventHandler CheckBoxChanged;
        
        /// <summary>
        /// Handlers added here get only the dimension and the new state.
        /// </summary>
        public virtual extern event _IHsvPOVSelectionEvents_MultiCheckBoxChangedEventHandler MultiCheckBoxChanged;
    }
}
