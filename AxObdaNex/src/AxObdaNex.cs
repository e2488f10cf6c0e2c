/*
 * Hosts a COM ActiveX control inside Windows Forms through AxHost, creating it from the CLSID
 * given to the base constructor. Every method and property forwards to the ocx interface, which
 * AttachInterfaces sets. If ocx is still null, the member throws InvalidActiveXStateException.
 * Text and Enabled instead fall back to the base Control values. Events travel from the COM object
 * to AxObdaNexEventMulticaster, either through a connection point cookie made in CreateSink or,
 * when CreateHandle hits NotSupportedException, through a direct subscription on an object built
 * from its ProgId. The multicaster wraps the arguments and calls RaiseOnOnNotification, which
 * invokes the handlers collected by the synchronized OnNotification accessors.
 */
namespace AxObdaNex
{
    using System;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using System.ComponentModel;

    /// <summary>
    /// DefaultEvent makes OnNotification the event the forms designer offers first. The CLSID
    /// attribute carries the same GUID that the constructor passes to AxHost, in braces.
    /// </summary>
    [DefaultEvent("OnNotification")]
    [ClsidAttribute("{acbf5346-fd5b-4dc4-b081-abe0783af663}")]
    [DesignTimeVisible(true)]
    public class AxObdaNex : System.Windows.Forms.AxHost
    {
        /// <summary>
        /// The COM interface that every member forwards to. It stays null until AttachInterfaces or
        /// the CreateHandle fallback assigns it, and the null checks below key off it.
        /// </summary>
        private ObdaNex.IObdaNex ocx;
        /// <summary>
        /// Receives the COM callbacks and relays them to this control. It is created either in
        /// CreateSink or in the CreateHandle fallback, but not in both.
        /// </summary>
        private AxObdaNexEventMulticaster eventMulticaster;
        /// <summary>
        /// Set only in CreateSink and used only in DetachSink. On the CreateHandle fallback path it
        /// stays null, and DetachSink's catch then absorbs the failed Disconnect.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
        /// <summary>
        /// AxHost uses this CLSID string, without braces, to create the COM control when the handle
        /// is created.
        /// </summary>
        public AxObdaNex()
            : base("acbf5346-fd5b-4dc4-b081-abe0783af663")
        {
        }
        
    #region Methods
        /// <summary>
        /// Every forwarding member follows the same pattern. When ocx is null it throws
        /// InvalidActiveXStateException naming the member and the kind of access, so the caller
        /// sees which call came too early. Otherwise it calls the COM method directly.
        /// </summary>
        public virtual void Send()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Send", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Send();
        }
        
        public virtual void StepIt()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("StepIt", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.StepIt();
        }
        
        /// <summary>
        /// The delta goes to the control unchanged. Any clamping against Min or Max is left to the
        /// control.
        /// </summary>
        public virtual void StepBy(int delta)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("StepBy", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.StepBy(delta);
        }
        
        public virtual void FlipChildren(bool allLevels)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("FlipChildren", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.FlipChildren(allLevels);
        }
        
        /// <summary>
        /// The flags go in and the resulting integer comes back untouched from the COM control.
        /// Nothing here interprets them.
        /// </summary>
        public virtual int DrawTextBiDiModeFlags(int flags)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("DrawTextBiDiModeFlags", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.DrawTextBiDiModeFlags(flags);
        }
        
        public virtual int DrawTextBiDiModeFlagsReadingOnly()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("DrawTextBiDiModeFlagsReadingOnly", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.DrawTextBiDiModeFlagsReadingOnly();
        }
        
        /// <summary>
        /// The result is the TxAlignment enum from the control's type library, returned as is.
        /// </summary>
        public virtual ObdaNex.TxAlignment GetControlsAlignment()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetControlsAlignment", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetControlsAlignment();
        }
        
        public virtual void InitiateAction()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("InitiateAction", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.InitiateAction();
        }
        
        public virtual bool IsRightToLeft()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("IsRightToLeft", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.IsRightToLeft();
        }
        
        public virtual bool UseRightToLeftAlignment()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("UseRightToLeftAlignment", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.UseRightToLeftAlignment();
        }
        
        public virtual bool UseRightToLeftReading()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("UseRightToLeftReading", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.UseRightToLeftReading();
        }
        
        public virtual bool UseRightToLeftScrollBar()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("UseRightToLeftScrollBar", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.UseRightToLeftScrollBar();
        }
        
        /// <summary>
        /// The name passes straight to COM, and the comparison happens in the control. A null
        /// string is not checked here.
        /// </summary>
        public virtual bool ClassNameIs(string name)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ClassNameIs", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ClassNameIs(name);
        }
        #endregion
        #region Properties
        /// <summary>
        /// Hidden serialization keeps the designer from generating assignments for these
        /// properties. DispId gives the dispatch id of the matching COM property.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(2)]
        public virtual string About
        {
            // The getter reports PropertyGet and the setter reports PropertySet in the exception,
            // which tells a read before attachment apart from a write.
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("About", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.About;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("About", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.About = value;
            }
        }
        
        [DispId(3)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string ComLibVersion
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ComLibVersion", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ComLibVersion;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ComLibVersion", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ComLibVersion = value;
            }
        }
        
        /// <summary>
        /// The baud rate uses the control's TxBaudRate enum, so only values defined there can be
        /// assigned from C#.
        /// </summary>
        [DispId(4)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ObdaNex.TxBaudRate Baud
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Baud", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Baud;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Baud", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Baud = value;
            }
        }
        
        [DispId(5)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string Port
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Port", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Port;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Port", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Port = value;
            }
        }
        
        [DispId(6)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string PrefixString
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PrefixString", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PrefixString;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PrefixString", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PrefixString = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(7)]
        public virtual string InitString
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("InitString", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.InitString;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("InitString", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.InitString = value;
            }
        }
        
        /// <summary>
        /// This overrides Control.Text. DispId -517 is the standard stock Text dispatch id, so the
        /// designer and COM treat it as the stock property.
        /// </summary>
        [Browsable(true)]
        [DispId(-517)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override string Text
        {
            get
            {
                // The value is read from the control only once ocx exists and AxHost's PropsValid
                // allows property access. Before that it returns the base value instead of
                // throwing, unlike the other properties.
                if (((this.ocx != null) 
                            && this.PropsValid()))
                {
                    return this.ocx.Text;
                }
                else
                {
                    return base.Text;
                }
            }
            set
            {
                // The base value is stored first so a Text set before the control exists is kept.
                // It is pushed to the COM control only when ocx is already attached.
                base.Text = value;
                if ((this.ocx != null))
                {
                    this.ocx.Text = value;
                }
            }
        }
        
        [DispId(8)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string SendTo
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SendTo", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SendTo;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SendTo", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SendTo = value;
            }
        }
        
        /// <summary>
        /// This read-only property exposes the control's State under the name CtlState. There is no
        /// setter.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(9)]
        public virtual ObdaNex.TxState CtlState
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CtlState", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.State;
            }
        }
        
        /// <summary>
        /// The cursor is a short value passed to and from the control as is.
        /// </summary>
        [DispId(12)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short DragCursor
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DragCursor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DragCursor;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DragCursor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DragCursor = value;
            }
        }
        
        [DispId(13)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ObdaNex.TxDragMode DragMode
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DragMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DragMode;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DragMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DragMode = value;
            }
        }
        
        /// <summary>
        /// Stock Enabled, dispatch id -514, uses the same pattern as Text. It reads from ocx only
        /// when attached and PropsValid is true, and it always updates base.Enabled before
        /// forwarding.
        /// </summary>
        [Browsable(true)]
        [DispId(-514)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override bool Enabled
        {
            get
            {
                if (((this.ocx != null) 
                            && this.PropsValid()))
                {
                    return this.ocx.Enabled;
                }
                else
                {
                    return base.Enabled;
                }
            }
            set
            {
                base.Enabled = value;
                if ((this.ocx != null))
                {
                    this.ocx.Enabled = value;
                }
            }
        }
        
        /// <summary>
        /// Min, Max, Position and Step are forwarded unchanged. Nothing here keeps Min at or below
        /// Position at or below Max, and any such rule lives in the COM control.
        /// </summary>
        [DispId(14)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int Min
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Min", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Min;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Min", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Min = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(15)]
        public virtual int Max
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Max", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Max;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Max", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Max = value;
            }
        }
        
        /// <summary>
        /// The orientation uses the control's TxProgressBarOrientation enum.
        /// </summary>
        [DispId(16)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ObdaNex.TxProgressBarOrientation Orientation
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Orientation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Orientation;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Orientation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Orientation = value;
            }
        }
        
        [DispId(17)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int Position
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Position", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Position;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Position", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Position = value;
            }
        }
        
        [DispId(18)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool Smooth
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Smooth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Smooth;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Smooth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Smooth = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(19)]
        public virtual int Step
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Step", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Step;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Step", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Step = value;
            }
        }
        
        /// <summary>
        /// This maps to the COM control's own Visible, which is separate from the Visible of the
        /// hosting Control window.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(20)]
        public virtual bool CtlVisible
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CtlVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Visible;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CtlVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Visible = value;
            }
        }
        
        /// <summary>
        /// Browsable(false) keeps this property out of the property grid as well as out of
        /// generated code.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        [DispId(23)]
        public virtual bool DoubleBuffered
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DoubleBuffered", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DoubleBuffered;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DoubleBuffered", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DoubleBuffered = value;
            }
        }
        
        /// <summary>
        /// The BiDi mode enum is forwarded as is and hidden from the property grid.
        /// </summary>
        [DispId(40)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ObdaNex.TxBiDiMode BiDiMode
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BiDiMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.BiDiMode;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BiDiMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.BiDiMode = value;
            }
        }
        
        /// <summary>
        /// This maps to the COM control's Cursor as a short. It is unrelated to the Control.Cursor
        /// of the host window.
        /// </summary>
        [DispId(41)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short CtlCursor
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CtlCursor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Cursor;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CtlCursor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Cursor = value;
            }
        }
        #endregion
        #region Events

        /// <summary>
        /// The backing delegate for OnNotification. It is null while no handlers are attached.
        /// </summary>
        private IObdaNexEvents_OnNotificationEventHandler  onNotification;
        public   event IObdaNexEvents_OnNotificationEventHandler OnNotification {
         // Synchronized locks on this instance. Two threads adding handlers at once therefore
         // cannot both read the old delegate and lose one Combine result.
         [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
         add {
                                // Combine builds a new delegate list. When onNotification is null
                                // it returns the added handler itself.
                                onNotification = (IObdaNexEvents_OnNotificationEventHandler)System.Delegate.Combine(onNotification, value);
                    }
         [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
         remove {
                                // Remove drops the last matching handler. It returns null once the
                                // list is empty, which RaiseOnOnNotification relies on.
                                onNotification = (IObdaNexEvents_OnNotificationEventHandler)System.Delegate.Remove(onNotification, value);
                    }
      }

        #endregion
        /// <summary>
        /// The multicaster must exist before the cookie, because the cookie connects that object to
        /// the control's IObdaNexEvents connection point. Any failure is swallowed. In that case
        /// the form still works, but OnNotification never fires.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxObdaNexEventMulticaster(this);
                // The typeof argument selects the IObdaNexEvents connection point, and the
                // multicaster implements that interface, so it qualifies as the sink.
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(ObdaNex.IObdaNexEvents));
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// This breaks the connection that CreateSink made. Any exception, including one from a
        /// null cookie after a failed CreateSink or the fallback path, is swallowed.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// Where AxHost cannot create the ActiveX control (no COM, as under Mono, where its
        /// CreateHandle throws NotSupportedException), the control is the one CreateObject makes
        /// for the ProgId, and its events reach the multicaster directly, since no connection
        /// point cookie can be made there.
        /// </summary>
        protected override void CreateHandle()
        {
            try
            {
                // Normal path: AxHost creates the COM control from the CLSID and then attaches
                // interfaces and the event sink itself.
                base.CreateHandle();
            }
            catch (System.NotSupportedException)
            {
                // This skips creation when ocx already exists, for example when the handle is
                // created again. The object is not replaced, and its handler is not subscribed a
                // second time, which would deliver each notification twice.
                if ((this.ocx == null))
                {
                    // The cast to IObdaNex succeeds only if the created object implements it.
                    // Otherwise the exception leaves this method, and ocx stays null.
                    this.ocx = ((ObdaNex.IObdaNex)(Microsoft.VisualBasic.Interaction.CreateObject("ObdaNex.ObdaNex")));
                    // CreateSink is not used on this path, so the multicaster is made here and
                    // subscribed through the IObdaNexEvents_Event interface instead of a cookie.
                    this.eventMulticaster = new AxObdaNexEventMulticaster(this);
                    ((ObdaNex.IObdaNexEvents_Event)(this.ocx)).OnNotification += this.eventMulticaster.OnNotification;
                }
            }
        }
        
        /// <summary>
        /// GetOcx returns the underlying COM object, which is cast to IObdaNex. On failure ocx
        /// stays null, so later members throw InvalidActiveXStateException, except Text and
        /// Enabled, which fall back to base.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                this.ocx = ((ObdaNex.IObdaNex)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }
        
         /// <summary>
         /// The multicaster calls this with the wrapper as sender. When no handler is attached the
         /// null check makes the notification a no-op.
         /// </summary>
         internal void RaiseOnOnNotification(object sender, IObdaNexEvents_OnNotificationEvent e) {
            if ((this.onNotification != null)) {
                this.onNotification(sender, e);
            }
        }
    }
    
    /// <summary>
    /// Carries one notification's data as public fields. It does not derive from EventArgs, and
    /// both values are set once in the constructor.
    /// </summary>
    public class IObdaNexEvents_OnNotificationEvent
    {
        
        public ObdaNex.TxState theState;
        
        public string notificationMessage;
        
        public IObdaNexEvents_OnNotificationEvent(ObdaNex.TxState theState, string notificationMessage)
        {
            this.theState = theState;
            this.notificationMessage = notificationMessage;
        }
    }
    /// <summary>
    /// ClassInterface None means COM sees only the implemented IObdaNexEvents interface, which is
    /// what the connection point expects from a sink.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxObdaNexEventMulticaster : ObdaNex.IObdaNexEvents
    {
        
        /// <summary>
        /// The wrapper whose handlers receive each event. It is fixed at construction and also
        /// passed as the sender.
        /// </summary>
        private AxObdaNex parent;
        
        public AxObdaNexEventMulticaster(AxObdaNex parent)
        {
            this.parent = parent;
        }
        /// <summary>
        /// Repackages the COM callback arguments and raises the event with the wrapper as sender.
        /// Handlers therefore see the AxObdaNex control rather than this sink.
        /// </summary>
        public virtual void OnNotification(ObdaNex.TxState theState, string notificationMessage)
        {
            // A new argument object is made for every callback, with the state and message exactly
            // as COM delivered them, including a null message.
            IObdaNexEvents_OnNotificationEvent e = new IObdaNexEvents_OnNotificationEvent(theState, notificationMessage);
            this.parent.RaiseOnOnNotification(this.parent, e);
        }
    }
}
