/*
 * Checks the wrapper control without a live ActiveX control, which is never created here since the
 * wrapper is built with new and never shown or sited. One test calls each public method the
 * wrapper declares and expects the AxHost state exception. The other feeds control events into the
 * event multicaster and checks that each reaches the matching wrapper event, with the wrapper as
 * sender and the arguments copied into the event-args fields.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace AxHSVPOVSELECTIONLib.Tests
{
    public class AxHsvPOVSelectionTests
    {
        [Fact]
        public void EveryMethodThrowsWhileTheControlDoesNotExist()
        {
            AxHsvPOVSelection pov = new AxHsvPOVSelection();
            // DeclaredOnly plus the IsSpecialName filter keep only ordinary methods the wrapper
            // declares itself, dropping property and event accessors and everything inherited from
            // AxHost.
            MethodInfo[] methods = typeof(AxHsvPOVSelection)
                .GetMethods(BindingFlags.Public | BindingFlags.Instance | BindingFlags.DeclaredOnly)
                .Where(m => !m.IsSpecialName).ToArray();

            // The count pins the set, so adding or removing a wrapper method fails here until the
            // expected number changes.
            Assert.Equal(20, methods.Length);
            foreach (MethodInfo method in methods)
            {
                // Each parameter gets a default, zero or false for value types and null otherwise,
                // since the call only has to reach the state check.
                object[] args = method.GetParameters()
                    .Select(p => p.ParameterType.IsValueType ? Activator.CreateInstance(p.ParameterType) : null).ToArray();
                // Reflection wraps whatever the method throws, so the real exception is on
                // InnerException.
                TargetInvocationException ex = Assert.Throws<TargetInvocationException>(() => method.Invoke(pov, args));
                Assert.IsType<AxHost.InvalidActiveXStateException>(ex.InnerException);
            }
        }

        [Fact]
        public void ControlEventsReachTheMatchingWrapperEventWithTheWrapperAsSender()
        {
            AxHsvPOVSelection pov = new AxHsvPOVSelection();
            AxHsvPOVSelectionEventMulticaster multicaster = new AxHsvPOVSelectionEventMulticaster(pov);
            List<string> seen = new List<string>();
            // s == pov shows the sender is the wrapper, not the multicaster that raised the call.
            _IHsvPOVSelectionEvents_SelectionChangedEventHandler changed = (s, e) =>
                seen.Add(string.Join(" ", s == pov, e.lDim, e.lPrevItemID, e.lPrevParentID, e.lNewItemID, e.lNewParentID));
            pov.SelectionChanged += changed;
            pov.DimensionWasSelected += (s, e) => seen.Add(string.Join(" ", "selected", s == pov, e.lDim));
            pov.CheckBoxChanged += (s, e) => seen.Add(string.Join(" ", "check", s == pov, e.lDim, e.lItemID, e.lParentID, e.bNewCheckState));
            pov.MultiCheckBoxChanged += (s, e) => seen.Add(string.Join(" ", "multi", s == pov, e.lDim, e.bNewCheckState));

            multicaster.SelectionChanged(4, 2, 1, 3, 1);
            multicaster.DimensionWasSelected(6);
            multicaster.CheckBoxChanged(8, 5, 0, true);
            multicaster.MultiCheckBoxChanged(9, false);
            // After removal the SelectionChanged call that follows must add nothing, which the
            // four-entry expected list checks.
            pov.SelectionChanged -= changed;
            multicaster.SelectionChanged(4, 3, 1, 2, 1);

            Assert.Equal(new[] { "True 4 2 1 3 1", "selected True 6", "check True 8 5 0 True", "multi True 9 False" }, seen);
        }
    }
}
