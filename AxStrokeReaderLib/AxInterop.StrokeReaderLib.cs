/*
 * Receives CommEvent callbacks through the StrokeReaderLib event interface and forwards each one,
 * packed into an event-args object, to the owning AxStrokeReader.
 */
namespace AxStrokeReaderLib
{

    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxStrokeReaderEventMulticaster : StrokeReaderLib._DStrokeReaderEvents
    {
        private AxStrokeReader parent;

        public AxStrokeReaderEventMulticaster(AxStrokeReader parent)
        {
            this.parent = parent;
        }

        public virtual void CommEvent(StrokeReaderLib.Event evt, object data)
        {
            _DStrokeReaderEvents_CommEventEvent e = new _DStrokeReaderEvents_CommEventEvent(evt, data);
            // The parent is passed as sender, so handlers see the AxStrokeReader control rather
            // than this multicaster.
            parent.RaiseOnCommEvent(this.parent, e);
        }
    }
}
