/*
 * Runs the event provider for the POV selection events against a managed fake that is both the
 * connection point container and its single connection point. The provider type is read from the
 * ComEventInterface attribute and created on the fake; one handler per event is added, and every
 * advised sink is then called directly as the control would. The test checks the interface ID
 * asked for, that each handler gets its own sink and cookie, that each sink forwards only its own
 * event, and that removing a handler or disposing the provider unadvises.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using Xunit;

namespace HSVPOVSELECTIONLib.Tests
{
    public class EventProviderTests
    {
        /// <summary>
        /// The control's side: one connection point, keeping the sinks advised on it by cookie.
        /// </summary>
        class Control : IConnectionPointContainer, IConnectionPoint
        {
            /// <summary>
            /// Keyed by cookie so Unadvise can drop exactly the sink the provider names.
            /// </summary>
            public readonly Dictionary<int, _IHsvPOVSelectionEvents> Sinks = new Dictionary<int, _IHsvPOVSelectionEvents>();
            public Guid Asked;
            /// <summary>
            /// Cookies start at 100, so the four adds get 100 to 103 in the order the handlers are
            /// added.
            /// </summary>
            int nextCookie = 100;

            /// <summary>
            /// Records the requested interface ID and hands back itself, so the test can check the
            /// provider asks for the source interface's Guid.
            /// </summary>
            public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
            {
                Asked = riid;
                ppCP = this;
            }

            public void Advise(object pUnkSink, out int pdwCookie)
            {
                pdwCookie = nextCookie++;
                // The cast fails if the provider advises anything that is not an
                // _IHsvPOVSelectionEvents sink.
                Sinks.Add(pdwCookie, (_IHsvPOVSelectionEvents)pUnkSink);
            }

            public void Unadvise(int dwCookie)
            {
                Sinks.Remove(dwCookie);
            }

            /// <summary>
            /// Members the test does not expect to be called throw, so a call to any of them fails
            /// the test.
            /// </summary>
            public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { throw new NotSupportedException(); }
            public void GetConnectionInterface(out Guid pIID) { throw new NotSupportedException(); }
            public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { throw new NotSupportedException(); }
            public void EnumConnections(out IEnumConnections ppEnum) { throw new NotSupportedException(); }
        }

        [Fact]
        public void ProviderAdvisesASinkPerHandlerCallsItAndUnadvisesOnRemove()
        {
            Control control = new Control();
            // The provider that the runtime creates for the event interface, on the control.
            ComEventInterfaceAttribute tie = (ComEventInterfaceAttribute)typeof(_IHsvPOVSelectionEvents_Event)
                .GetCustomAttributes(typeof(ComEventInterfaceAttribute), false)[0];
            Assert.Equal(typeof(_IHsvPOVSelectionEvents), tie.SourceInterface);
            // Activator passes the fake as the provider's single constructor argument, in the
            // place of the control's COM object.
            _IHsvPOVSelectionEvents_Event events = (_IHsvPOVSelectionEvents_Event)Activator.CreateInstance(tie.EventProvider, control);
            List<string> seen = new List<string>();
            _IHsvPOVSelectionEvents_SelectionChangedEventHandler changed = (dim, prevItem, prevParent, newItem, newParent) =>
                seen.Add(string.Join(" ", "changed", dim, prevItem, prevParent, newItem, newParent));

            events.SelectionChanged += changed;
            events.DimensionWasSelected += dim => seen.Add("selected " + dim);
            events.CheckBoxChanged += (dim, item, parent, check) => seen.Add(string.Join(" ", "check", dim, item, parent, check));
            events.MultiCheckBoxChanged += (dim, check) => seen.Add(string.Join(" ", "multi", dim, check));
            Assert.Equal(typeof(_IHsvPOVSelectionEvents).GUID, control.Asked);
            // One Advise per added handler: SelectionChanged 100, DimensionWasSelected 101,
            // CheckBoxChanged 102, MultiCheckBoxChanged 103.
            Assert.Equal(new[] { 100, 101, 102, 103 }, control.Sinks.Keys);
            // Every sink receives all four calls, yet seen holds each event once, which shows each
            // sink forwards only the event its handler was added for.
            foreach (_IHsvPOVSelectionEvents sink in control.Sinks.Values)
            {
                sink.SelectionChanged(4, 2, 1, 3, 1);
                sink.DimensionWasSelected(6);
                sink.CheckBoxChanged(8, 5, 0, true);
                sink.MultiCheckBoxChanged(9, false);
            }
            Assert.Equal(new[] { "changed 4 2 1 3 1", "selected 6", "check 8 5 0 True", "multi 9 False" }, seen);

            events.SelectionChanged -= changed;
            // Removing the SelectionChanged handler unadvises cookie 100 only.
            Assert.Equal(new[] { 101, 102, 103 }, control.Sinks.Keys);
            ((IDisposable)events).Dispose();
            // Dispose runs Finalize, which unadvises every remaining sink, so the fake is left
            // with none.
            Assert.Empty(control.Sinks);
        }
    }
}
