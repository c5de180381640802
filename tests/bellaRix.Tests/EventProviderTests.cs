using bellaRix;
using PosLink;
using Xunit;

// The event provider of the interop adds, raises and removes handlers through the connection point
// of the point-of-sale stand-in, reached as 002 reaches it: New clsConnect, then its ACatLink.
public class EventProviderTests
{
    private static clsAcatLink NewLink() => new clsConnectClass().ACatLink;

    [Fact]
    public void AddedHandlerGetsTheEventAndItsAnswerGoesBack()
    {
        var link = NewLink();
        string seen = null;
        __clsAcatLink_B101PasswordEventHandler handler = (ref string code, ref int rc) => { seen = code; rc = 7; };
        link.B101Password += handler;
        try
        {
            string code = "1023";
            int rc = -1;
            link.APPassword(ref code, ref rc);

            Assert.Equal("1023", seen);
            Assert.Equal(7, rc);
        }
        finally { link.B101Password -= handler; }
    }

    [Fact]
    public void EventRaisedByTheTillReachesOnlyItsHandlers()
    {
        var link = NewLink();
        string b222 = null, b214 = null;
        __clsAcatLink_ShowB222EventHandler onB222 = (ref string part) => b222 = part;
        __clsAcatLink_ShowB214EventHandler onB214 = (ref string part) => b214 = part;
        link.ShowB222 += onB222;
        link.ShowB214 += onB214;
        try
        {
            TillLink.Current.Raise("ShowB222", "P24061");

            Assert.Equal("P24061", b222);
            Assert.Null(b214);
        }
        finally { link.ShowB222 -= onB222; link.ShowB214 -= onB214; }
    }

    [Fact]
    public void RemoveDetachesOneHandlerAndTheLastRemoveLetsANewAddStartAgain()
    {
        var link = NewLink();
        int first = 0, second = 0;
        __clsAcatLink_PassPartToPOSEventHandler one = (ref string part) => first++;
        __clsAcatLink_PassPartToPOSEventHandler two = (ref string part) => second++;
        string sale = "P24061~1~FORD FOCUS";
        link.PassPartToPOS += one;
        link.PassPartToPOS += two;

        link.PassPartToPOS -= one;
        link.APPassPart(ref sale);
        Assert.Equal((0, 1), (first, second));

        link.PassPartToPOS -= two;
        link.APPassPart(ref sale);
        Assert.Equal((0, 1), (first, second));

        link.PassPartToPOS += one;
        link.APPassPart(ref sale);
        link.PassPartToPOS -= one;
        Assert.Equal((1, 1), (first, second));
    }
}
