/*
 * Checks, without a hosted COM control, that the event multicaster passes each call to the
 * handlers of the display it wraps, with the display as sender. It also checks that values the
 * handlers write into the event args come back through the ref parameters.
 */
using System.Collections.Generic;

using AxOposLineDisplay_1_11_Lib;
using Xunit;

public class EventMulticasterTests {

    /// <summary>
    /// xUnit builds a new instance of this class for each test, so handlers added in one test never
    /// reach another.
    /// </summary>
    AxOPOSLineDisplay display = new AxOPOSLineDisplay();

    [Fact]
    public void DirectIOEventReachesEveryHandlerAndCarriesBackWhatTheyWrite() {
        List<string> seen = new List<string>();
        display.DirectIOEvent += (sender, e) => {
            Assert.Same(display, sender);
            seen.Add(e.eventNumber + " " + e.pData + " " + e.pString);
            e.eventNumber = 0;
            e.pData = 8;
            e.pString = "first";
        };
        display.DirectIOEvent += (sender, e) => {
            seen.Add(e.eventNumber + " " + e.pData + " " + e.pString);
            e.pString += " second";
        };
        int eventNumber = 3, pData = 5;
        string pString = "in";

        new AxOPOSLineDisplayEventMulticaster(display).DirectIOEvent(eventNumber, ref pData, ref pString);

        // The second handler sees the first one's writes ("0 8 first") because both share one args
        // object. pString then ends as "first second", and pData stays 8.
        Assert.Equal(new[] { "3 5 in", "0 8 first" }, seen);
        Assert.Equal(8, pData);
        Assert.Equal("first second", pString);
    }

    [Fact]
    public void StatusUpdateEventReachesTheHandler() {
        object from = null;
        int data = 0;
        display.StatusUpdateEvent += (sender, e) => { from = sender; data = e.data; };

        new AxOPOSLineDisplayEventMulticaster(display).StatusUpdateEvent(2001);

        Assert.Same(display, from);
        Assert.Equal(2001, data);
    }

    [Fact]
    public void EventsWithNoHandlerLeaveTheValuesAsTheyWere() {
        AxOPOSLineDisplayEventMulticaster multicaster = new AxOPOSLineDisplayEventMulticaster(display);
        int pData = 5;
        string pString = "in";

        multicaster.DirectIOEvent(3, ref pData, ref pString);
        multicaster.StatusUpdateEvent(2001);

        Assert.Equal(5, pData);
        Assert.Equal("in", pString);
    }
}
