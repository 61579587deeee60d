// Example of the POV selection control library. It does the host's part as far as Mono allows:
// the ActiveX control itself can't be created here, so the example passes one control event
// through the wrapper's event multicaster, as the control's connection point would.
using System;
using AxHSVPOVSELECTIONLib;

static class Program
{
    [STAThread]
    static void Main()
    {
        AxHsvPOVSelection pov = new AxHsvPOVSelection();
        pov.SelectionChanged += (sender, e) => Console.WriteLine(
            "SelectionChanged from {0}: dimension {1}, item {2} (parent {3}) -> item {4} (parent {5})",
            sender.GetType().Name, e.lDim, e.lPrevItemID, e.lPrevParentID, e.lNewItemID, e.lNewParentID);

        // The user picks another entity: dimension 4, from item 2 to item 3, both under parent 1.
        new AxHsvPOVSelectionEventMulticaster(pov).SelectionChanged(4, 2, 1, 3, 1);
    }
}
