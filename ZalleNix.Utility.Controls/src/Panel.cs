using System;
using System.Windows.Forms;
using System.Drawing;

namespace ZalleNix.Utility.Controls
{
    /// <summary>
    /// Panel that can paint a palette gradient as its background instead of BackColor. Child
    /// controls with a transparent BackColor show the gradient through.
    /// </summary>
    [System.ComponentModel.ToolboxItem(true)]
    [System.Drawing.ToolboxBitmap(typeof(System.Windows.Forms.Panel))]
    public class Panel : System.Windows.Forms.Panel {
        private PaletteStyle.PaletteColor _backStyle;
        private System.Boolean _UsePaletteStyle = false;

        public Panel() {
            this.InitializeComponent();
            // The gradient is stretched over the whole client area, so it is redrawn on resize.
            this.SetStyle(ControlStyles.ResizeRedraw, true);

            this._backStyle = PaletteStyle.PaletteColor.PowderBlue;
        }

        [System.ComponentModel.Bindable(true)]
        [System.ComponentModel.Category("Appearance")]
        [System.ComponentModel.DefaultValue(false)]
        public System.Boolean UsePaletteStyle {
            get {
                return _UsePaletteStyle;
            }
            set {
                _UsePaletteStyle = value;
                this.Invalidate(true);
            }
        }

        /// <summary>
        /// ForeColor is left as it is; the callers set it to suit the palette they pick.
        /// </summary>
        [System.ComponentModel.Bindable(true)]
        [System.ComponentModel.Category("Appearance")]
        public PaletteStyle.PaletteColor PaletteMode {
            get {
                return this._backStyle;
            }
            set {
                this._backStyle = value;
                // Invalidates the children too, so transparent ones pick up the new gradient.
                this.Invalidate(true);
            }
        }

        protected override void OnPaintBackground(PaintEventArgs e) {
            if (UsePaletteStyle && this.ClientRectangle.Width > 0 && this.ClientRectangle.Height > 0)
                // Angle 270 runs the gradient vertically, as on the Label.
                PaletteStyle.FillGradientRectangle(e.Graphics, this.ClientRectangle, this._backStyle, 270, false);
            else
                base.OnPaintBackground(e);
        }

        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }

            base.Dispose(disposing);
        }

        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
        }

        private System.ComponentModel.IContainer components = null;
    }
}
