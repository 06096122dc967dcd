/*
 * Draws a Windows Forms button itself from a four-colour palette row looked up by
 * PaletteStyle.SelectPaletteMode: a vertical gradient, a translucent white highlight, a one-pixel
 * border and centred text. The mouse, keyboard and focus overrides only update three state fields
 * (pressed, hovered, focused). OnPaint reads those fields to pick the gradient colours and the
 * one-pixel pressed offset in FillGradientRectangle. The PaletteMode choice also sets the
 * control's Region to a rectangle or ellipse, and OnPaint reapplies it on each paint so the clip
 * follows the current size.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace ZalleNix.Utility.Controls
{
    [System.ComponentModel.ToolboxItem(true)]
    [System.Drawing.ToolboxBitmap(typeof(System.Windows.Forms.Button))]
    public class Button : System.Windows.Forms.Button
    {
        /// <summary>
        /// Shape choice: Rectangle keeps the full box, and Ellipse clips the control to the
        /// inscribed ellipse through SetPalette.
        /// </summary>
        public enum Palette { Rectangle, Ellipse };
        private enum _state { Up, Down };
        /// <summary>
        /// Down while the left mouse button or Space is held; any mouse-up or key-up resets it to
        /// Up, whichever button or key was released.
        /// </summary>
        private _state _currentState = _state.Up;
        private bool _focused = false;
        private bool _isOver = false;
        private Palette _paletteMode = Palette.Rectangle;

        /// <summary>
        /// Palette row entries 0, 1 and 2, cached by the PaletteColor setter; entry 3 goes straight
        /// into ForeColor.
        /// </summary>
        private Color _darkColor;
        private Color _lightColor;
        private Color _borderColor;
        private PaletteStyle.PaletteColor _paletteColor;

        [System.ComponentModel.Category("Appearance")]
        [System.ComponentModel.Browsable(true)]
        [System.ComponentModel.Description("The Color of Button Component.")]
        [System.ComponentModel.DefaultValue(typeof(PaletteStyle.PaletteColor), "Teal")]
        public PaletteStyle.PaletteColor PaletteColor
        {
            get
            {
                return this._paletteColor;
            }
            set
            {
                // Each of these lines calls SelectPaletteMode again, which rebuilds the whole
                // table, but all four calls return the same colours for the same value. Entry 3
                // overwrites ForeColor, so setting PaletteColor after TextColor replaces the
                // custom text colour.
                this._darkColor = PaletteStyle.SelectPaletteMode(value)[0];
                this._lightColor = PaletteStyle.SelectPaletteMode(value)[1];
                this._borderColor = PaletteStyle.SelectPaletteMode(value)[2];
                this.ForeColor = PaletteStyle.SelectPaletteMode(value)[3];
                this._paletteColor = value;
                this.Refresh();
            }
        }

        /// <summary>
        /// Alias for ForeColor that also repaints the control.
        /// </summary>
        [System.ComponentModel.Category("Appearance")]
        [System.ComponentModel.Browsable(true)]
        [System.ComponentModel.Description("The Text Color of Button Component.")]
        public Color TextColor
        {
            get
            {
                return this.ForeColor;
            }
            set
            {
                this.ForeColor = value;
                this.Refresh();
            }
        }

        [System.ComponentModel.Category("Appearance")]
        [System.ComponentModel.Browsable(true)]
        [System.ComponentModel.Description("The Palette of Button Component.")]
        [System.ComponentModel.DefaultValue(typeof(Palette), "Rectangle")]
        public Palette PaletteMode
        {
            get
            {
                return this._paletteMode;
            }
            set
            {
                this._paletteMode = value;
                SetPalette(value);
                this.Refresh();
            }
        }

        /// <summary>
        /// Builds a path for the control's current Width and Height and assigns it to Region, which
        /// clips both painting and mouse hit-testing to that shape. The loop body returns on its
        /// first pass in either branch, so only one shape is added, and any value other than
        /// Ellipse gives the rectangle.
        /// </summary>
        private void SetPalette(Palette PaletteMode)
        {
            System.Drawing.Drawing2D.GraphicsPath g = new System.Drawing.Drawing2D.GraphicsPath(System.Drawing.Drawing2D.FillMode.Alternate);
            Palette loopVar;
            Palette switchVar = PaletteMode;
            for (loopVar = Palette.Rectangle; loopVar <= Palette.Ellipse; loopVar++)
            {
                if ((switchVar == Palette.Ellipse))
                {
                    g.AddEllipse(new Rectangle(0, 0, this.Width, this.Height));
                    this.Region = new Region(g);
                    return;
                }
                {
                    g.AddRectangle(new Rectangle(0, 0, this.Width, this.Height));
                    this.Region = new Region(g);
                    return;
                }
            }
        }

        public Button()
        {
            this.InitializeComponent();
            // UserPaint hands all drawing to OnPaint. ResizeRedraw repaints on resize, which also
            // refreshes the Region through OnPaint. Double buffering keeps the layered fills from
            // flickering.
            this.SetStyle(ControlStyles.UserPaint | ControlStyles.ResizeRedraw | ControlStyles.Selectable | ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer, true);
            // Assigned through the property rather than the field, so the three cached colours and
            // ForeColor are filled in; Teal matches the DefaultValue attribute.
            PaletteColor = PaletteStyle.PaletteColor.Teal;
            this.Height = 24;
            this.RightToLeft = RightToLeft.Yes;
            this.FlatStyle = FlatStyle.Standard;
            this.Cursor = Cursors.Hand;
            this.Font = new Font("Tahoma", 8);
        }

        public Button(PaletteStyle.PaletteColor paletteColor)
        {
            this.InitializeComponent();
            this.SetStyle(ControlStyles.UserPaint | ControlStyles.ResizeRedraw | ControlStyles.Selectable | ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer, true);
            // Same setup as the parameterless constructor, but the palette row comes from the
            // argument; a value outside PaletteColor throws from the table lookup.
            PaletteColor = paletteColor;
            this.Height = 24;
            this.RightToLeft = RightToLeft.Yes;
            this.FlatStyle = FlatStyle.Standard;
            this.Cursor = Cursors.Hand;
            this.Font = new Font("Tahoma", 8);
        }

        protected override void OnPaint(PaintEventArgs pevent)
        {
            Graphics g = pevent.Graphics;

            // An idle, unfocused button shows dark-to-light; a hovered or focused one shows the
            // flat light colour. A pressed button goes back to dark-to-light and relies on the
            // one-pixel shift in FillGradientRectangle. A disabled button ignores the palette and
            // uses fixed grey colours.
            if (this.Enabled)
                switch (_currentState)
                {
                    case _state.Up:
                        if (!_focused && !_isOver)
                            FillGradientRectangle(g, _darkColor, _lightColor, _borderColor);
                        else
                             FillGradientRectangle(g, _lightColor, _lightColor, _borderColor);
                        break;

                    case _state.Down:
                        FillGradientRectangle(g, _darkColor, _lightColor, _borderColor);
                        break;
                }
            else
                FillGradientRectangle(g, Color.FromArgb(236, 233, 216), Color.FromArgb(255, 255, 254), Color.FromArgb(140, 140, 140));

            // Reapplied after drawing so the Region matches the size at this paint, including any
            // resize after PaletteMode was set.
            SetPalette(PaletteMode);
        }

        private void FillGradientRectangle(Graphics g, Color darkColor, Color lightColor, Color borderColor)
        {
            // Centres the text. With Width 75 and a measured text width of 40, x = (75 - 40) / 2 =
            // 17. With Height 24 and a text height of 13, y = 5, then it is lifted to 4. The
            // highlight covers the top third, 24 / 3 = 8 pixels.
            int x = (this.Width - (int)g.MeasureString(this.Text, this.Font).Width) / 2;
            int y = (this.Height - (int)g.MeasureString(this.Text, this.Font).Height) / 2;
            y--;
            int height = this.ClientRectangle.Height / 3;

            // Pressed look: the text moves one pixel right and down, and the highlight grows by
            // one pixel.
            if (_currentState == _state.Down)
            {
                y++;
                x++;
                height++;
            }

            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality;
            // Angle 270 points the gradient upward, so darkColor sits at the bottom edge and
            // lightColor at the top.
            g.FillRectangle(new System.Drawing.Drawing2D.LinearGradientBrush(this.ClientRectangle, darkColor, lightColor, 270), this.ClientRectangle);

            if (this.PaletteMode == Palette.Rectangle)
            {
                g.FillRectangle(new SolidBrush(Color.FromArgb(80, Color.White)), 0, 0, this.ClientRectangle.Width, height);
                // Width - 1 and Height - 1 keep the one-pixel outline inside the client area.
                g.DrawRectangle(new Pen(borderColor), 0, 0, this.ClientRectangle.Width - 1, this.ClientRectangle.Height - 1);
            }
            else
            {
                // In ellipse mode the highlight is a flattened ellipse 15 pixels narrower than the
                // control and a third of its height; its outline is drawn two pixels higher than
                // the fill.
                g.FillEllipse(new SolidBrush(Color.FromArgb(60, Color.White)), 1, 1, this.Width - 15, this.Height / 3);
                g.DrawEllipse(new Pen(borderColor), 1, -1, this.Width - 15, this.Height / 3);
            }

            Color color = this.Enabled ? this.ForeColor : Color.FromArgb(200, 200, 200);
            g.DrawString(this.Text, this.Font, new SolidBrush(color), x, y);
        }

        protected override void OnMouseDown(MouseEventArgs mevent)
        {
            // Only the left button shows the pressed state; other buttons still reach the base
            // handler.
            if (mevent.Button == MouseButtons.Left)
                _currentState = _state.Down;

            base.OnMouseDown(mevent);
        }

        protected override void OnMouseUp(MouseEventArgs mevent)
        {
            _currentState = _state.Up;
            base.OnMouseUp(mevent);
        }

        protected override void OnMouseEnter(EventArgs e)
        {
            this._isOver = true;
            base.OnMouseEnter(e);
        }

        protected override void OnMouseLeave(EventArgs e)
        {
            this._isOver = false;
            base.OnMouseLeave(e);
        }

        protected override void OnGotFocus(EventArgs e)
        {
            this._focused = true;
            base.OnGotFocus(e);
        }

        protected override void OnLostFocus(EventArgs e)
        {
            this._focused = false;
            base.OnLostFocus(e);
        }

        protected override void OnKeyDown(KeyEventArgs kevent)
        {
            // Only Space shows the pressed state, but any key release clears it in OnKeyUp.
            if (kevent.KeyCode == Keys.Space)
                _currentState = _state.Down;

            base.OnKeyDown(kevent);
        }

        protected override void OnKeyUp(KeyEventArgs kevent)
        {
            _currentState = _state.Up;
            base.OnKeyUp(kevent);
        }

        /// <summary>
        /// Releases the container created by InitializeComponent before the base control is
        /// disposed.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
        }

        private System.ComponentModel.IContainer components = null;
    }
}
