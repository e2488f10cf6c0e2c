// Stand-in for the ObdaNex SMS ActiveX control, which is outside code that can't be had here (no
// COM either): CreateObject finds this class by its ProgId. Send talks to a GSM modem on Port with
// AT commands, through a FileStream on the port's path (Mono's SerialPort cannot open a
// pseudo-terminal) and stty for the line speed; the other members keep what they are given.
namespace ObdaNexStub
{
    using System;
    using System.Diagnostics;
    using System.IO;
    using System.Runtime.InteropServices;
    using System.Text;
    using System.Threading;
    using ObdaNex;

    [ProgId("ObdaNex.ObdaNex")]
    public class ObdaNexControl : global::ObdaNex.ObdaNex
    {
        const int DT_CENTER = 0x1;
        const int DT_RIGHT = 0x2;
        const int DT_RTLREADING = 0x20000;
        const int AnswerMilliseconds = 5000;

        public event IObdaNexEvents_OnNotificationEventHandler OnNotification;

        public string About { get; set; }
        public string ComLibVersion { get; set; }
        public TxBaudRate Baud { get; set; }
        public string Port { get; set; }
        public string PrefixString { get; set; }
        public string InitString { get; set; }
        public string Text { get; set; }
        public string SendTo { get; set; }
        public TxState State { get; private set; }
        public short DragCursor { get; set; }
        public TxDragMode DragMode { get; set; }
        public bool Enabled { get; set; } = true;
        public int Min { get; set; }
        public int Max { get; set; }
        public TxProgressBarOrientation Orientation { get; set; }
        public int Position { get; set; }
        public bool Smooth { get; set; }
        public int Step { get; set; }
        public bool Visible { get; set; } = true;
        public bool DoubleBuffered { get; set; }
        public TxBiDiMode BiDiMode { get; set; }
        public short Cursor { get; set; }

        /// <summary>Notifies sSending, and reports sSent or sError later, from the form's message
        /// loop, after Send has returned, as the device does.</summary>
        public void Send()
        {
            Notify(TxState.sSending, "");
            SynchronizationContext.Current.Post(_ => Transmit(), null);
        }

        void Transmit()
        {
            try
            {
                using (var modem = new FileStream(Port, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1))
                {
                    SetLine();
                    Command(modem, InitString + "\r", "OK");
                    Command(modem, "AT+CMGS=\"" + PrefixString + SendTo + "\"\r", "> ");
                    Notify(TxState.sSent, Command(modem, Text + "\x1A", "OK"));
                }
            }
            catch (Exception error)
            {
                Notify(TxState.sError, error.Message);
            }
        }

        /// <summary>The speed that Baud names (brDefault leaves it), raw mode, and reads that give
        /// up after half a second of silence.</summary>
        void SetLine()
        {
            string speed = Baud == TxBaudRate.brDefault ? "" : Baud.ToString().Substring(2) + " ";
            using (Process stty = Process.Start(new ProcessStartInfo("stty", "-F \"" + Port + "\" " + speed + "raw -echo min 0 time 5") { UseShellExecute = false }))
            {
                stty.WaitForExit();
            }
        }

        /// <summary>Writes the command and returns the modem's reply once it ends with the expected
        /// answer; an ERROR reply, or none within a few seconds, throws.</summary>
        string Command(Stream modem, string command, string expected)
        {
            byte[] bytes = Encoding.UTF8.GetBytes(command);
            modem.Write(bytes, 0, bytes.Length);
            modem.Flush();
            var reply = new StringBuilder();
            var buffer = new byte[256];
            for (var waited = Stopwatch.StartNew(); waited.ElapsedMilliseconds < AnswerMilliseconds;)
            {
                reply.Append(Encoding.UTF8.GetString(buffer, 0, modem.Read(buffer, 0, buffer.Length)));
                string text = reply.ToString();
                if (text.Contains("ERROR"))
                {
                    throw new IOException(text.Trim());
                }
                if (text.TrimEnd('\r', '\n').EndsWith(expected))
                {
                    return text.Trim();
                }
            }
            throw new TimeoutException("No answer from a modem on " + Port);
        }

        void Notify(TxState state, string message)
        {
            State = state;
            OnNotification?.Invoke(state, message);
        }

        public void StepIt()
        {
            Position += Step;
        }

        public void StepBy(int Delta)
        {
            Position += Delta;
        }

        /// <summary>No children to flip.</summary>
        public void FlipChildren(bool AllLevels)
        {
        }

        public int DrawTextBiDiModeFlags(int Flags)
        {
            if (UseRightToLeftAlignment() && (Flags & DT_CENTER) == 0)
            {
                Flags ^= DT_RIGHT;
            }
            return Flags | DrawTextBiDiModeFlagsReadingOnly();
        }

        public int DrawTextBiDiModeFlagsReadingOnly()
        {
            return UseRightToLeftReading() ? DT_RTLREADING : 0;
        }

        /// <summary>No children, so nothing is aligned otherwise than left.</summary>
        public TxAlignment GetControlsAlignment()
        {
            return TxAlignment.taLeftJustify;
        }

        /// <summary>No action is linked.</summary>
        public void InitiateAction()
        {
        }

        public bool IsRightToLeft()
        {
            return BiDiMode != TxBiDiMode.bdLeftToRight;
        }

        public bool UseRightToLeftAlignment()
        {
            return BiDiMode == TxBiDiMode.bdRightToLeft;
        }

        public bool UseRightToLeftReading()
        {
            return BiDiMode != TxBiDiMode.bdLeftToRight;
        }

        public bool UseRightToLeftScrollBar()
        {
            return BiDiMode == TxBiDiMode.bdRightToLeft || BiDiMode == TxBiDiMode.bdRightToLeftNoAlign;
        }

        public bool ClassNameIs(string Name)
        {
            return string.Equals(Name, GetType().Name, StringComparison.OrdinalIgnoreCase);
        }
    }
}
