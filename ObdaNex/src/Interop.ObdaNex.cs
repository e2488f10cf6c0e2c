/*
 * Declares the ObdaNex control's COM contract for .NET: IObdaNex holds the methods and properties,
 * IObdaNexEvents is the dispatch interface the component calls back on, and ObdaNexClass is the
 * creatable class whose extern members the runtime forwards to the component. ObdaNex shares
 * IObdaNex's Guid and adds the events. A handler added to OnNotification is routed, through
 * ComEventInterface on IObdaNexEvents_Event, to IObdaNexEvents_EventProvider, which advises a new
 * IObdaNexEvents_SinkHelper on the component's connection point and keeps its cookie. The
 * component then calls the sink's OnNotification with a TxState and a message, and the sink
 * invokes that handler. Enum values cross as their integers.
 */
namespace ObdaNex
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Security;
    
    
    /// <summary>
    /// Receives the component's event calls and forwards them to .NET handlers; hidden so it does
    /// not show up as a type of the component itself.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class IObdaNexEvents_SinkHelper : IObdaNexEvents
    {
        /// <summary>
        /// Holds every handler combined into one delegate; it stays null until a handler is added,
        /// and removing the last one should leave it null again.
        /// </summary>
        public IObdaNexEvents_OnNotificationEventHandler m_OnNotificationDelegate;
        
        /// <summary>
        /// Cookie returned when this sink is connected to the component's connection point; zero
        /// means not connected, and the same value is needed to disconnect.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// The component calls this through IDispatch with dispid 1. add_OnNotification gives each
        /// sink exactly one handler, so two added handlers mean two advised sinks, each called once
        /// per notice.
        /// </summary>
        public void OnNotification(TxState TheState, string NotificationMessage)
        {
            // A component may raise notices before any handler is attached; with no delegate the
            // notice is dropped rather than throwing.
            if ((this.m_OnNotificationDelegate != null))
            {
                // State and text pass through unchanged: a call with sSent and "OK" reaches the
                // handler as (sSent, "OK"), as EventProviderTests checks.
                this.m_OnNotificationDelegate(TheState, NotificationMessage);
                return;
            }
        }
        
        /// <summary>
        /// Internal, so sinks are created by this assembly's code; add_OnNotification sets the
        /// cookie and the delegate only after Advise has returned.
        /// </summary>
        internal IObdaNexEvents_SinkHelper()
        {
            // Stays zero until Advise hands back a cookie, and remove_OnNotification later passes
            // this value to Unadvise.
            this.m_dwCookie = 0;
            // add_OnNotification sets the delegate after Advise, so a notice the component sends
            // during Advise finds it null and is dropped.
            this.m_OnNotificationDelegate = null;
        }
    }
    
    /// <summary>
    /// Dual interface: calls can bind by vtable or by dispatch id, so the method order and the
    /// DispId values must both match the component exactly.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [Guid("6323463F-A00D-4D0F-B048-9D0A710D6472")]
    [ComImport()]
    public interface IObdaNex
    {
        /// <summary>
        /// In ObdaNexControl, Send sets State to sSending and notifies it before returning, then
        /// reports sSent or sError later from the message loop, so State read right after Send is
        /// sSending.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        void Send();

        /// <summary>
        /// Strings cross as BSTRs: the setter's string is converted for the call, and the getter's
        /// BSTR comes back as a managed string.
        /// </summary>
        [DispId(2)]
        string About
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// Read-write like the other string properties; nothing on this side checks or formats the
        /// value.
        /// </summary>
        [DispId(3)]
        string ComLibVersion
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// Crosses as the enum's integer, so setting br19200 sends 10; see TxBaudRate.
        /// </summary>
        [DispId(4)]
        TxBaudRate Baud
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// Passed on unchanged. In ObdaNexControl it is the path opened for the modem and handed to
        /// stty, and AxObdaNexTests expects an sError notice whose text contains it when the path
        /// does not exist.
        /// </summary>
        [DispId(5)]
        string Port
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// In ObdaNexControl, PrefixString is placed directly before SendTo in the AT+CMGS command,
        /// with no separator: prefix "00" and SendTo "123" give AT+CMGS="00123".
        /// </summary>
        [DispId(6)]
        string PrefixString
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// In ObdaNexControl, InitString is written first, followed by a carriage return, and the
        /// modem must answer OK before the number is sent.
        /// </summary>
        [DispId(7)]
        string InitString
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// -517 is the standard dispid of the stock Text property. In ObdaNexControl, Text is the
        /// message body, written with a trailing Ctrl-Z (0x1A) that ends the message.
        /// </summary>
        [DispId(-517)]
        string Text
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// The recipient number; see PrefixString for how the two are joined.
        /// </summary>
        [DispId(8)]
        string SendTo
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// Read-only. In ObdaNexControl it is set just before each notice is raised, so a handler
        /// that reads State sees the state it was given.
        /// </summary>
        [DispId(9)]
        TxState State
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// In ObdaNexControl, StepIt adds Step to Position: Position 10 with Step 5 becomes 15.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        void StepIt();

        /// <summary>
        /// In ObdaNexControl, StepBy(-3) on Position 10 gives 7; no range is applied on this side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        void StepBy([In()] int Delta);

        /// <summary>
        /// DragCursor and Cursor are 16-bit values passed unchanged in both directions.
        /// </summary>
        [DispId(12)]
        short DragCursor
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(13)]
        TxDragMode DragMode
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// -514 is the standard dispid of the stock Enabled property.
        /// </summary>
        [DispId(-514)]
        bool Enabled
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// Min, Max and Position are passed unchanged; nothing here keeps Position between Min and
        /// Max.
        /// </summary>
        [DispId(14)]
        int Min
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(15)]
        int Max
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(16)]
        TxProgressBarOrientation Orientation
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(17)]
        int Position
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(18)]
        bool Smooth
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(19)]
        int Step
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// In ObdaNexControl, Enabled and Visible start true, while Smooth and DoubleBuffered start
        /// false.
        /// </summary>
        [DispId(20)]
        bool Visible
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// The dispids jump from 20 to 23, and other gaps follow. Dispatch matches ids by value, so
        /// the gaps do no harm as long as each id equals the component's.
        /// </summary>
        [DispId(23)]
        bool DoubleBuffered
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(24)]
        void FlipChildren([In()] bool AllLevels);

        /// <summary>
        /// In ObdaNexControl, when BiDiMode is bdRightToLeft and Flags lacks DT_CENTER (0x1), the
        /// DT_RIGHT bit (0x2) is toggled. DT_RTLREADING (0x20000) is then added for right-to-left
        /// reading, so Flags 0 gives 0x20002 and Flags 0x2 gives 0x20000.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(27)]
        int DrawTextBiDiModeFlags([In()] int Flags);

        /// <summary>
        /// Returns only the reading-order bit: DT_RTLREADING for any BiDiMode other than
        /// bdLeftToRight, else 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(28)]
        int DrawTextBiDiModeFlagsReadingOnly();

        /// <summary>
        /// ObdaNexControl returns taLeftJustify, since it has no child controls.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(29)]
        TxAlignment GetControlsAlignment();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(31)]
        void InitiateAction();

        /// <summary>
        /// In ObdaNexControl, IsRightToLeft and UseRightToLeftReading are true for every mode
        /// except bdLeftToRight. UseRightToLeftAlignment is true only for bdRightToLeft, and
        /// UseRightToLeftScrollBar for bdRightToLeft and bdRightToLeftNoAlign.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(32)]
        bool IsRightToLeft();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(37)]
        bool UseRightToLeftAlignment();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(38)]
        bool UseRightToLeftReading();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(39)]
        bool UseRightToLeftScrollBar();

        [DispId(40)]
        TxBiDiMode BiDiMode
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(41)]
        short Cursor
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// ObdaNexControl compares Name with its own type name, ignoring case, so "obdanexcontrol"
        /// matches.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(45)]
        bool ClassNameIs([In()] [MarshalAs(UnmanagedType.BStr)] string Name);
    }
    
    /// <summary>
    /// Pure dispatch interface: the component calls OnNotification by dispid 1 alone, so the id
    /// must match, not the slot. Its Guid is what Init passes to FindConnectionPoint.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("6DE5C6FE-B28A-48E9-AAB6-FF03EB28D246")]
    [ComImport()]
    public interface IObdaNexEvents
    {
        /// <summary>
        /// PreserveSig keeps the raw COM signature, so a failure here is not turned into a .NET
        /// exception on the component's side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        [DispId(1)]
        void OnNotification([In()] TxState TheState, [In()] [MarshalAs(UnmanagedType.BStr)] string NotificationMessage);
    }

    /// <summary>
    /// Handler signature for status notices; the state and text match the event interface argument
    /// for argument.
    /// </summary>
    [ComVisible(false)]
    public delegate void IObdaNexEvents_OnNotificationEventHandler([In()] TxState TheState, [In()] [MarshalAs(UnmanagedType.BStr)] string NotificationMessage);

    /// <summary>
    /// The component's events as .NET events; handlers added here are advised on the component's
    /// connection point by IObdaNexEvents_EventProvider.
    /// </summary>
    [ComEventInterface(typeof(IObdaNexEvents), typeof(IObdaNexEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface IObdaNexEvents_Event
    {
        /// <summary>
        /// Handlers added here are not kept by the interface's implementer as plain delegates; the
        /// provider named in ComEventInterface advises a sink for each on the component.
        /// </summary>
        event IObdaNexEvents_OnNotificationEventHandler OnNotification;
    }

    sealed partial class IObdaNexEvents_EventProvider
    {
        /// <summary>
        /// Explicit, so the event is reached only through IObdaNexEvents_Event. The += and -=
        /// operators run add_OnNotification and remove_OnNotification in the other part of this
        /// class, under its lock.
        /// </summary>
        event IObdaNexEvents_OnNotificationEventHandler IObdaNexEvents_Event.OnNotification
        {
            add
            {
                this.add_OnNotification(value);
            }
            remove
            {
                // Removing a handler that was never added finds no matching sink and changes
                // nothing.
                this.remove_OnNotification(value);
            }
        }
    }

    /// <summary>
    /// The coclass interface: the component's methods and properties with its events.
    /// </summary>
    [CoClass(typeof(ObdaNexClass))]
    [Guid("6323463F-A00D-4D0F-B048-9D0A710D6472")]
    [ComImport()]
    public interface ObdaNex : IObdaNex, IObdaNexEvents_Event
    {
    }

    /// <summary>
    /// The component class; its events come from the event interface named in ComSourceInterfaces,
    /// and the string must name that interface with its namespace.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    [ComSourceInterfaces("ObdaNex.IObdaNexEvents\0\0")]
    [Guid("ACBF5346-FD5B-4DC4-B081-ABE0783AF663")]
    [ComImport()]
    public class ObdaNexClass : IObdaNex, ObdaNex, IObdaNexEvents_Event
    {
        /// <summary>
        /// Every member here forwards to the component; DispIds must stay equal to those on the
        /// interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern void Send();

        [DispId(2)]
        public virtual extern string About
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(3)]
        public virtual extern string ComLibVersion
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(4)]
        public virtual extern TxBaudRate Baud
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(5)]
        public virtual extern string Port
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(6)]
        public virtual extern string PrefixString
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(7)]
        public virtual extern string InitString
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(-517)]
        public virtual extern string Text
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(8)]
        public virtual extern string SendTo
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// Declared with a getter only, matching IObdaNex.State.
        /// </summary>
        [DispId(9)]
        public virtual extern TxState State
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// Each extern member here is supplied by the runtime, which forwards the call to the
        /// component object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        public virtual extern void StepIt();

        /// <summary>
        /// Delta is passed through unchanged; its sign and range are checked, if at all, by the
        /// component.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        public virtual extern void StepBy([In()] int Delta);

        [DispId(12)]
        public virtual extern short DragCursor
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(13)]
        public virtual extern TxDragMode DragMode
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(-514)]
        public virtual extern bool Enabled
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(14)]
        public virtual extern int Min
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(15)]
        public virtual extern int Max
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(16)]
        public virtual extern TxProgressBarOrientation Orientation
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(17)]
        public virtual extern int Position
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(18)]
        public virtual extern bool Smooth
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(19)]
        public virtual extern int Step
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(20)]
        public virtual extern bool Visible
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(23)]
        public virtual extern bool DoubleBuffered
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(24)]
        public virtual extern void FlipChildren([In()] bool AllLevels);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(27)]
        public virtual extern int DrawTextBiDiModeFlags([In()] int Flags);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(28)]
        public virtual extern int DrawTextBiDiModeFlagsReadingOnly();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(29)]
        public virtual extern TxAlignment GetControlsAlignment();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(31)]
        public virtual extern void InitiateAction();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(32)]
        public virtual extern bool IsRightToLeft();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(37)]
        public virtual extern bool UseRightToLeftAlignment();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(38)]
        public virtual extern bool UseRightToLeftReading();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(39)]
        public virtual extern bool UseRightToLeftScrollBar();

        [DispId(40)]
        public virtual extern TxBiDiMode BiDiMode
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        [DispId(41)]
        public virtual extern short Cursor
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// The name crosses as a BSTR string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(45)]
        public virtual extern bool ClassNameIs([In()] [MarshalAs(UnmanagedType.BStr)] string Name);

        /// <summary>
        /// Adding a handler here goes through IObdaNexEvents_Event's provider, which advises a sink
        /// on the component's connection point for IObdaNexEvents.
        /// </summary>
        public virtual extern event IObdaNexEvents_OnNotificationEventHandler OnNotification;
    }
    
    /// <summary>
    /// The values are fixed by the type library; GetControlsAlignment returns one of them.
    /// </summary>
    [Guid("139FDD25-89D7-4677-9B7F-D439AB12CE15")]
    public enum TxAlignment
    {
        
        taLeftJustify = 0,
        
        taRightJustify = 1,
        
        taCenter = 2,
    }
    
    /// <summary>
    /// Ordinal values, not speeds: br9600 is 7, so a rate must be sent as the member, never as the
    /// number 9600.
    /// </summary>
    [Guid("97A85062-6562-473A-BBB7-9A9BAC264DED")]
    public enum TxBaudRate
    {
        
        /// <summary>
        /// In ObdaNexControl, brDefault leaves the line speed as it is; every other member gives
        /// its speed in the part of its name after "br".
        /// </summary>
        brDefault = 0,
        
        br110 = 1,
        
        br300 = 2,
        
        br600 = 3,
        
        br1200 = 4,
        
        br2400 = 5,
        
        br4800 = 6,
        
        br9600 = 7,
        
        br10400 = 8,
        
        br14400 = 9,
        
        /// <summary>
        /// Value 10, read as speed 19200 from its name; this is the rate AxObdaNexTests sets.
        /// </summary>
        br19200 = 10,
        
        br28800 = 11,
        
        br38400 = 12,
        
        br56000 = 13,
        
        br57600 = 14,
        
        br115200 = 15,
        
        br128000 = 16,
        
        br256000 = 17,
    }
    
    [Guid("AF1EA75A-E03D-4BDD-8421-2FC423E4C3A3")]
    public enum TxBiDiMode
    {
        
        /// <summary>
        /// Zero, so a BiDiMode that is never set reads as bdLeftToRight in ObdaNexControl.
        /// </summary>
        bdLeftToRight = 0,
        
        bdRightToLeft = 1,
        
        bdRightToLeftNoAlign = 2,
        
        bdRightToLeftReadingOnly = 3,
    }
    
    [Guid("1B25E599-752D-468D-AFC6-A5326112BE92")]
    public enum TxDragMode
    {
        
        /// <summary>
        /// Zero, the value a fresh ObdaNexControl reports, since its DragMode is never set.
        /// </summary>
        dmManual = 0,
        
        dmAutomatic = 1,
    }
    
    [Guid("7E2E18CB-1A79-4BC5-BCA0-D5EDB48A57C8")]
    public enum TxMouseButton
    {
        
        mbLeft = 0,
        
        mbRight = 1,
        
        mbMiddle = 2,
    }
    
    [Guid("C65A67FB-AA5D-4881-8B8E-931D469B0E54")]
    public enum TxProgressBarOrientation
    {
        
        /// <summary>
        /// Zero, the value an Orientation that is never set reads as in ObdaNexControl.
        /// </summary>
        pbHorizontal = 0,
        
        pbVertical = 1,
    }
    
    /// <summary>
    /// Values received in notices; a sequence may go from sSending to either sSent or sError.
    /// </summary>
    [Guid("930DDD4A-1227-4E6A-85F9-322E572A5812")]
    public enum TxState
    {
        
        /// <summary>
        /// Zero, so a component that has not notified yet reports sNotSent; ObdaNexControl starts
        /// there.
        /// </summary>
        sNotSent = 0,
        
        sSending = 1,
        
        sSent = 2,
        
        /// <summary>
        /// A failure notice carries the error text as its message, for example text naming a
        /// missing port path.
        /// </summary>
        sError = 3,
    }
}
