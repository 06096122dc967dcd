/*
 * Windows Forms label with a transparent background that can optionally paint a palette gradient
 * behind centred text. When UsePaletteStyle is off, painting is left entirely to the base label.
 * When it is on, OnPaint lets the base draw first, then covers the whole client area with
 * PaletteStyle.FillGradientRectangle for the chosen PaletteMode and redraws the text on top.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace ZalleNix.Utility.Controls
{
    [System.ComponentModel.ToolboxItem(true)]
    [System.Drawing.ToolboxBitmap(typeof(System.Windows.Forms.Label))]
    public class Label : System.Windows.Forms.Label {
        private PaletteStyle.PaletteColor _backStyle;
        private System.Boolean _UsePaletteStyle = false;

        public Label() {
            this.InitializeComponent();

            this._backStyle = PaletteStyle.PaletteColor.PowderBlue;
            this.BackColor = Color.Transparent;
            this.Font = new Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.RightToLeft = RightToLeft.Yes;
        }

        [System.ComponentModel.Bindable(true)]
        [System.ComponentModel.Category("Appearance")]
        public System.Boolean UsePaletteStyle {
            get {
                return _UsePaletteStyle;
            }
            // This setter does not repaint, so a change shows at the next paint; the PaletteMode
            // setter does refresh.
            set {
                _UsePaletteStyle = value;
            }
        }

        [System.ComponentModel.Bindable(true)]
        [System.ComponentModel.Category("Appearance")]
        public PaletteStyle.PaletteColor PaletteMode {
            get {
                return this._backStyle;
            }
            set {
                this._backStyle = value;
                this.Refresh();
            }
        }

        protected override void OnPaint(System.Windows.Forms.PaintEventArgs e) {
            base.OnPaint(e);

            // The gradient covers whatever the base drew, so TextAlign has no effect in this mode
            // and the text is always centred. For example, a width of 100 and a text width of 60
            // give x = 20.
            if (UsePaletteStyle) {
                System.Drawing.Graphics g = e.Graphics;
                int x = (this.Width - (int)g.MeasureString(this.Text, this.Font).Width) / 2;
                int y = (this.Height - (int)g.MeasureString(this.Text, this.Font).Height) / 2;

                // Angle 270 puts palette entry 0 at the bottom and entry 1 at the top; no border
                // is drawn.
                PaletteStyle.FillGradientRectangle(g, this.ClientRectangle, this._backStyle, 270, false);
                g.DrawString(this.Text, this.Font, new System.Drawing.SolidBrush(this.ForeColor), x, y);
            }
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
