// The program's wrapper of the barcode ActiveX (AxDbcocxLib.AxDbcocx, in the form aximp gives it), with the
// ClickIn event's arguments. There is no COM on this machine, so instead of an AxHost that creates the ActiveX
// through COM it is a Control that creates the ActiveX's stand-in (stubs/Dbcocx, Dbcocx.DbcocxObject) directly,
// keeping the wrapper's public surface: Caption, picture, OcxState, ISupportInitialize, ClickIn/ClickOut.
namespace AxDbcocxLib {
    
    
    [System.ComponentModel.DesignTimeVisibleAttribute(true)]
    [System.ComponentModel.DefaultEvent("ClickIn")]
    public class AxDbcocx : System.Windows.Forms.Control, System.ComponentModel.ISupportInitialize {
        
        private Dbcocx.DbcocxObject ocx;
        
        private AxDbcocxEventMulticaster eventMulticaster;
        
        private System.Windows.Forms.AxHost.State ocxState;
        
        public AxDbcocx() {
        }
        
        // The control's saved state from the form's resources; kept as given (Nothing is allowed).
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public System.Windows.Forms.AxHost.State OcxState {
            get {
                return this.ocxState;
            }
            set {
                this.ocxState = value;
            }
        }
        
        [System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string Caption {
            get {
                return this.GetOcx().Caption;
            }
            set {
                this.GetOcx().Caption = value;
                this.Invalidate();
            }
        }
        
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.Drawing.Image picture {
            get {
                return this.GetOcx().picture;
            }
        }
        
        public event _DDbcocxEvents_ClickInEventHandler ClickIn;
        
        public event System.EventHandler ClickOut;
        
        internal void RaiseOnClickIn(object sender, _DDbcocxEvents_ClickInEvent e) {
            if ((this.ClickIn != null)) {
                this.ClickIn(sender, e);
            }
        }
        
        internal void RaiseOnClickOut(object sender, System.EventArgs e) {
            if ((this.ClickOut != null)) {
                this.ClickOut(sender, e);
            }
        }
        
        void System.ComponentModel.ISupportInitialize.BeginInit() {
        }
        
        void System.ComponentModel.ISupportInitialize.EndInit() {
            this.GetOcx();
        }
        
        // Creates the control's object the first time it is needed, sized to this window, with its events joined.
        private Dbcocx.DbcocxObject GetOcx() {
            if ((this.ocx == null)) {
                this.AttachInterfaces();
                this.ocx.SetExtent(this.Width, this.Height);
                this.CreateSink();
            }
            return this.ocx;
        }
        
        protected virtual void AttachInterfaces() {
            this.ocx = new Dbcocx.DbcocxObject();
        }
        
        protected virtual void CreateSink() {
            this.eventMulticaster = new AxDbcocxEventMulticaster(this);
            this.ocx.ClickIn += this.eventMulticaster.ClickIn;
            this.ocx.ClickOut += this.eventMulticaster.ClickOut;
        }
        
        protected virtual void DetachSink() {
            if ((this.ocx != null) && (this.eventMulticaster != null)) {
                this.ocx.ClickIn -= this.eventMulticaster.ClickIn;
                this.ocx.ClickOut -= this.eventMulticaster.ClickOut;
            }
            this.eventMulticaster = null;
        }
        
        protected override void OnSizeChanged(System.EventArgs e) {
            base.OnSizeChanged(e);
            if ((this.ocx != null)) {
                this.ocx.SetExtent(this.Width, this.Height);
            }
        }
        
        protected override void OnMouseClick(System.Windows.Forms.MouseEventArgs e) {
            base.OnMouseClick(e);
            this.GetOcx().Click(e.X, e.Y);
        }
        
        protected override void OnPaint(System.Windows.Forms.PaintEventArgs e) {
            base.OnPaint(e);
            if ((this.ocx != null)) {
                e.Graphics.DrawImage(this.ocx.picture, 0, 0);
            }
        }
        
        protected override void Dispose(bool disposing) {
            if (disposing) {
                this.DetachSink();
                if ((this.ocx != null)) {
                    this.ocx.Dispose();
                    this.ocx = null;
                }
            }
            base.Dispose(disposing);
        }
    }
    
    public delegate void _DDbcocxEvents_ClickInEventHandler(object sender, _DDbcocxEvents_ClickInEvent e);
    
    public class _DDbcocxEvents_ClickInEvent {
        
        public float x;
        
        public float y;
        
        public string caption;
        
        public _DDbcocxEvents_ClickInEvent(float x, float y, string caption) {
            this.x = x;
            this.y = y;
            this.caption = caption;
        }
    }
}
