/*
 * Relays callbacks from the control's COM event interface into .NET events on its wrapper. Each
 * callback packs its arguments into a matching event object and hands it to the parent's Raise
 * method, with the parent as sender.
 */
namespace AxHSVPOVSELECTIONLib {
    using System.Windows.Forms;
    using System.Runtime.InteropServices;
    
    
    
    [ClassInterface(ClassInterfaceType.None)]
    public class AxHsvPOVSelectionEventMulticaster : HSVPOVSELECTIONLib._IHsvPOVSelectionEvents {
        /// <summary>
        /// Set once by the constructor, and every callback forwards through it.
        /// </summary>
        private AxHsvPOVSelection parent;
        
        public AxHsvPOVSelectionEventMulticaster(AxHsvPOVSelection parent) {
            this.parent = parent;
        }
        
        public virtual void DimensionWasSelected(int lDim) {
            _IHsvPOVSelectionEvents_DimensionWasSelectedEvent e = new _IHsvPOVSelectionEvents_DimensionWasSelectedEvent(lDim);
            // The parent is passed as both target and sender, so handlers see the wrapper control
            // rather than this relay.
            parent.RaiseOnDimensionWasSelected(parent, e);
        }
        
        public virtual void SelectionChanged(int lDim, int lPrevItemID, int lPrevParentID, int lNewItemID, int lNewParentID) {
            // Previous and new item and parent IDs travel together in one event object.
            _IHsvPOVSelectionEvents_SelectionChangedEvent e = new _IHsvPOVSelectionEvents_SelectionChangedEvent(lDim, lPrevItemID, lPrevParentID, lNewItemID, lNewParentID);
            parent.RaiseOnSelectionChanged(parent, e);
        }
        
        public virtual void CheckBoxChanged(int lDim, int lItemID, int lParentID, bool bNewCheckState) {
            _IHsvPOVSelectionEvents_CheckBoxChangedEvent e = new _IHsvPOVSelectionEvents_CheckBoxChangedEvent(lDim, lItemID, lParentID, bNewCheckState);
            parent.RaiseOnCheckBoxChanged(parent, e);
        }
        
        /// <summary>
        /// Unlike CheckBoxChanged, this carries only the dimension and new state, with no item or
        /// parent ID.
        /// </summary>
        public virtual void MultiCheckBoxChanged(int lDim, bool bNewCheckState) {
            _IHsvPOVSelectionEvents_MultiCheckBoxChangedEvent e = new _IHsvPOVSelectionEvents_MultiCheckBoxChangedEvent(lDim, bNewCheckState);
            parent.RaiseOnMultiCheckBoxChanged(parent, e);
        }
    }
}
