/*
 * Implements the control's _DDbcocxEvents interface and passes each incoming event to the owning
 * AxDbcocx, which raises it as a .NET event.
 */
namespace AxDbcocxLib {
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxDbcocxEventMulticaster : DbcocxLib._DDbcocxEvents {
        
        private AxDbcocx parent;

        public AxDbcocxEventMulticaster(AxDbcocx parent) {
            this.parent = parent;
        }
        
        public virtual void ClickIn(ref float x, ref float y, ref string caption)
        {
            _DDbcocxEvents_ClickInEvent e = new _DDbcocxEvents_ClickInEvent(x, y, caption);
            parent.RaiseOnClickIn(parent, e);
            // Copy the event object's fields back into the ref parameters, so changes made by
            // handlers reach the caller.
            x = e.x;
            y = e.y;
            caption = e.caption;
        }
        
        public virtual void ClickOut()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnClickOut(parent, e);
        }
    }
}
