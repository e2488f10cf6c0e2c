/*
 * Checks the ActiveX wrapper from outside. Before it sits on a shown form, calls that need the
 * control throw while Text still round-trips. Once it is shown, Send raises an sSending notice at
 * once and an sError notice later, each with the wrapper as sender.
 */
using System.Collections.Generic;
using System.Diagnostics;
using System.Windows.Forms;
using ObdaNex;
using Xunit;

public class AxObdaNexTests
{
    [Fact]
    public void BeforeTheControlExistsMembersThrowWhileTextKeepsItsBaseCopy()
    {
        var sms = new AxObdaNex.AxObdaNex();

        Assert.Throws<AxHost.InvalidActiveXStateException>(() => sms.Port = "COM1");
        Assert.Throws<AxHost.InvalidActiveXStateException>(() => sms.Send());
        sms.Text = "Bonjour";
        Assert.Equal("Bonjour", sms.Text);
    }

    [Fact]
    public void OnNotificationReachesHandlersWithTheWrapperAsSender()
    {
        using (var form = new Form())
        {
            var sms = new AxObdaNex.AxObdaNex();
            form.Controls.Add(sms);
            form.Show();
            var received = new List<string>();
            sms.OnNotification += (sender, e) =>
            {
                Assert.Same(sms, sender);
                received.Add(e.theState + " " + e.notificationMessage);
            };
            // The path names no device, so the later notice is expected to be sError and to
            // contain that path.
            sms.Port = "/nonexistent/modem";
            sms.Baud = TxBaudRate.br19200;

            sms.Send();
            Assert.Equal(new[] { "sSending " }, received);
            // The outcome arrives through the form's message loop, so DoEvents is pumped until a
            // second notice arrives or ten seconds pass.
            for (var waited = Stopwatch.StartNew(); received.Count < 2 && waited.ElapsedMilliseconds < 10000;)
            {
                Application.DoEvents();
            }

            Assert.Equal(2, received.Count);
            Assert.Equal("sSending ", received[0]);
            Assert.StartsWith("sError ", received[1]);
            Assert.Contains("/nonexistent/modem", received[1]);
            Assert.Equal(TxState.sError, sms.CtlState);
        }
    }
}
