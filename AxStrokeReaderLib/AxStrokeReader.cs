/*
 * Creates the StrokeReader COM object from its ProgId when EndInit runs and joins a multicaster to
 * that object's CommEvent. Each property then forwards its get or set to the object. Until EndInit
 * has run, every access goes through the Ocx guard and throws. RaiseOnCommEvent is the internal
 * hook that raises CommEvent to this control's subscribers.
 */
namespace AxStrokeReaderLib
{
    /// <summary>
    /// Hosts the StrokeReader control on a form. It is a plain Control, not an AxHost: the control
    /// is made by its ProgId with CreateObject at EndInit, and each property is forwarded to it.
    /// </summary>
    public class AxStrokeReader : System.Windows.Forms.Control, System.ComponentModel.ISupportInitialize
    {
        public const string ProgId = "StrokeReader.StrokeReaderCtrl.1";

        private StrokeReaderLib._DStrokeReader ocx;
        private AxStrokeReaderEventMulticaster eventMulticaster;

        public event _DStrokeReaderEvents_CommEventEventHandler CommEvent;

        /// <summary>
        /// The designer's saved control state, kept as given.
        /// </summary>
        public System.Windows.Forms.AxHost.State OcxState { get; set; }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
            // If creation or the cast throws, ocx stays null, so later property access keeps
            // failing in the Ocx guard.
            ocx = (StrokeReaderLib._DStrokeReader)Microsoft.VisualBasic.Interaction.CreateObject(ProgId, "");
            // The multicaster is built before the subscription on the next line, so its CommEvent
            // handler exists when it is joined to the object.
            eventMulticaster = new AxStrokeReaderEventMulticaster(this);
            ((StrokeReaderLib._DStrokeReaderEvents_Event)ocx).CommEvent += eventMulticaster.CommEvent;
        }

        private StrokeReaderLib._DStrokeReader Ocx
        {
            get
            {
                // Null means EndInit has not run or did not finish. The exception names this
                // control and reports a property get even when a setter led here.
                if (ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException(Name, System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx;
            }
        }

        public virtual string PortsAvailable
        {
            get { return Ocx.PortsAvailable; }
        }

        public virtual int Port
        {
            get { return Ocx.Port; }
            set { Ocx.Port = value; }
        }

        public virtual int BaudRate
        {
            get { return Ocx.BaudRate; }
            set { Ocx.BaudRate = value; }
        }

        public virtual StrokeReaderLib.DataMode DataMode
        {
            get { return Ocx.DataMode; }
            set { Ocx.DataMode = value; }
        }

        public virtual bool Connected
        {
            get { return Ocx.Connected; }
            set { Ocx.Connected = value; }
        }

        internal void RaiseOnCommEvent(object sender, _DStrokeReaderEvents_CommEventEvent e)
        {
            // With no subscribers, the event from the object is dropped without error.
            if (CommEvent != null)
            {
                CommEvent(sender, e);
            }
        }
    }

    public delegate void _DStrokeReaderEvents_CommEventEventHandler(object sender, _DStrokeReaderEvents_CommEventEvent e);

    public class _DStrokeReaderEvents_CommEventEvent
    {
        public StrokeReaderLib.Event evt;
        public object data;

        /// <summary>
        /// The values are stored as given, with no checks.
        /// </summary>
        public _DStrokeReaderEvents_CommEventEvent(StrokeReaderLib.Event evt, object data)
        {
            this.evt = evt;
            this.data = data;
        }
    }
}
