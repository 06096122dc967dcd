/*
 * Draws an analog clock inside an elliptical control region. The face (a palette gradient, a
 * translucent highlight, 60 tick dots and the hour numbers) is rendered once into the cached
 * bitmap by Draw_bmp, which runs from Refresh; OnResize reshapes the region and calls Refresh. The
 * one-second timer only invalidates, so OnPaint copies the cached face and draws the three hands
 * from DateTime.Now. Draw_bmp also sets the center and radius fields that OnPaint reads, so the
 * hands have zero length until the face has been built once at a positive size.
 */
#region

using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

#endregion

namespace ZalleNix.Utility.Controls
{
    public class Clock : UserControl
    {
        private Color hourColor = Color.Black;
        private Color minuteColor = Color.Black;
        private Color secondColor = Color.Red;
        /// <summary>
        /// Cached clock face, owned by this control; each rebuild disposes the previous bitmap
        /// before replacing it.
        /// </summary>
        private Bitmap _bmp;
        /// <summary>
        /// The hand radii are set by Draw_bmp as 6/9, 7/9 and 8/9 of the tick-ring radius.
        /// </summary>
        private float hourRadius;
        private float minuteRadius;
        private float secondRadius;
        private PointF center;
        private System.Windows.Forms.Timer timer;
        /// <summary>
        /// Passed to PaletteStyle.SelectPaletteMode, whose first two colors become the background
        /// gradient endpoints.
        /// </summary>
        private PaletteStyle.PaletteColor _paletteColor;

        #region Component Designer generated code

        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        #endregion

        #region constructor

        /// <summary>
        /// init
        /// </summary>
        public Clock()
        {
            SetStyle(ControlStyles.OptimizedDoubleBuffer, true);
            InitializeComponent();

            // A 1000 ms tick repaints the hands, so the second hand advances one step per tick.
            timer = new Timer();
            timer.Enabled = true;
            timer.Interval = 1000;
            timer.Tick += new EventHandler(timer_Tick);
            SetRegion();
            this.Font = new Font("Tahoma", 8F, FontStyle.Italic);
        }

        #endregion

        #region property

        /// <summary>
        /// The Color of Hour handle.
        /// </summary>
        [Category("Appearance")]
        [Browsable(true)]
        [Description("The Color of Hour handle.")]
        public Color HourColor
        {
            get { return hourColor; }
            set
            {
                // Hand colors are not part of the cached bitmap, so a plain Invalidate is enough
                // and the face is not rebuilt.
                if (hourColor != value)
                {
                    hourColor = value;
                    Invalidate();
                }
            }
        }

        /// <summary>
        /// The Color of Minute handle.
        /// </summary>
        [Category("Appearance")]
        [Browsable(true)]
        [Description("The Color of Minute handle.")]
        public Color MinuteColor
        {
            get { return minuteColor; }
            set
            {
                if (minuteColor != value)
                {
                    minuteColor = value;
                    Invalidate();
                }
            }
        }

        /// <summary>
        /// The Color of Second handle.
        /// </summary>
        [Category("Appearance")]
        [Browsable(true)]
        [Description("The Color of Second handle.")]
        public Color SecondColor
        {
            get { return secondColor; }
            set
            {
                if (secondColor != value)
                {
                    secondColor = value;
                    Invalidate();
                }
            }
        }

        #endregion

        #region event handler
        private void timer_Tick(object sender, EventArgs e)
        {
            Invalidate();
        }
        #endregion
        /// <summary>
        /// Clips the control to the ellipse inscribed in its current bounds, so the corners outside
        /// it are not painted.
        /// </summary>
        private void SetRegion()
        {
            System.Drawing.Drawing2D.GraphicsPath pth = new System.Drawing.Drawing2D.GraphicsPath(System.Drawing.Drawing2D.FillMode.Alternate);
            pth.AddEllipse(new Rectangle(0, 0, Width, Height));
            Region = new Region(pth);
        }

        #region property

        [Category("Appearance")]
        [Browsable(true)]
        [Description("The Color of Clock Component.")]
        [DefaultValue(typeof(PaletteStyle.PaletteColor), "Teal")]
        public PaletteStyle.PaletteColor PaletteColor
        {
            get { return _paletteColor; }
            set
            {
                // Refresh runs on every assignment, even an unchanged one, because the palette is
                // baked into the cached bitmap.
                _paletteColor = value;
                Refresh();
            }
        }

        #endregion

        #region Overrids method

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            // The region is tied to the old size and must be rebuilt before the face is redrawn.
            SetRegion();
            Refresh();
        }

        /// <summary>
        /// The background bitmap is rebuilt only here, on resize or palette change. The timer only
        /// invalidates, so each tick draws the stored bitmap and the hands in OnPaint.
        /// </summary>
        public override void Refresh()
        {
            Draw_bmp();
            base.Refresh();
        }

        #endregion

        private void Draw_bmp()
        {
            // A Bitmap cannot have a zero dimension, so a collapsed control keeps its previous
            // face.
            if (this.Width <= 0 || this.Height <= 0)
                return;
            if (_bmp != null)
                _bmp.Dispose();
            _bmp = new Bitmap(this.Width, this.Height);
            Graphics g = Graphics.FromImage(_bmp);


            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias;
            Color[] clr = PaletteStyle.SelectPaletteMode(PaletteColor);

            // A 270-degree angle points up in screen coordinates, so clr[0] at the bottom blends
            // into clr[1] at the top.
            System.Drawing.Drawing2D.LinearGradientBrush shade = new System.Drawing.Drawing2D.LinearGradientBrush(this.ClientRectangle, clr[0], clr[1], 270);
            g.FillRectangle(shade, this.ClientRectangle);

            shade.Dispose();

            // Alpha 80 white over the upper half gives a glassy highlight.
            using (System.Drawing.SolidBrush lightBrush = new System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(80, System.Drawing.Color.White)))
                g.FillEllipse(lightBrush, 1, 0, this.Width - 20, this.Height / 2);

            //Draw Number
            center = new PointF(Width / 2, Height / 2);
            // These use integer arithmetic before conversion. For 180x130 and a font height of 13:
            // numberRadius = 117/2 - 2 = 56, clockRadius = 65 - 13 - 5 = 47, so the numbers sit
            // outside the tick ring.
            float numberRadius = (Math.Min(this.Width, this.Height) - this.Font.Height) / 2 - 2;
            float clockRadius = Math.Min(this.Width, this.Height) / 2 - this.Font.Height - 5;
            // clockRadius is a float, so the fractions are not truncated: 47 * 6 / 9 ≈ 31.3.
            hourRadius = clockRadius * 6 / 9;
            minuteRadius = clockRadius * 7 / 9;
            secondRadius = clockRadius * 8 / 9;

            SolidBrush b = new SolidBrush(ForeColor);

            for (int i = 1; i <= 60; i++)
            {
                // i/5f maps minute marks onto the 12-hour scale; i = 60 gives 12, which GetAngle
                // turns into 90 degrees, straight up.
                float angle = GetAngle(i / 5f, 12);
                PointF p = GetPoint(center, clockRadius, angle);
                int length = 2;

                if (i % 5 == 0)
                {
                    // Quarter marks (15, 30, 45, 60) get 5-pixel dots, the other hour marks 3, and
                    // minute marks 2.
                    length = (i % 3 == 0 ? 5 : 3);

                    // paint text (5, 10, 15, etc.)
                    string text = (i / 5).ToString();
                    SizeF sz = g.MeasureString(text, Font);
                    PointF q = GetPoint(center, numberRadius, angle);
                    q.X -= sz.Width / 2;
                    q.Y -= sz.Height / 2;
                    g.DrawString(text, Font, b, q);
                }

                g.FillEllipse(b, p.X - length / 2, p.Y - length / 2, length, length);
            }
            b.Dispose();
            g.Dispose();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            // The time is read once so all three hands agree.
            DateTime time = DateTime.Now;

            if (_bmp != null)
                e.Graphics.DrawImage(_bmp, new Point(0, 0));

            // get clock hands' angles
            float frac = time.Minute / 60f;
            // Adding the minute fraction moves the hour hand between marks: 15:30 gives 15.5,
            // angle 360 - 465 + 90 = -15, the same direction as 345.
            float hourAngle = GetAngle(time.Hour + frac, 12);
            float minuteAngle = GetAngle(time.Minute, 60);
            float secondAngle = GetAngle(time.Second, 60);

            DrawLine(e.Graphics, hourColor, 5, center, hourRadius, hourAngle);
            DrawLine(e.Graphics, minuteColor, 2, center, minuteRadius, minuteAngle);
            DrawLine(e.Graphics, secondColor, 1, center, secondRadius, secondAngle);
        }

        private float GetAngle(float clockValue, float divisions)
        {
            // Converts a clock position to a counterclockwise math angle from the positive x-axis:
            // value 0 gives 90 (up), and 3 of 12 gives 360 (right).
            return 360 - (360 * clockValue / divisions) + 90;
        }

        private PointF GetPoint(PointF center, float radius, float angle)
        {

            // convert angle (degrees) to radians
            float x = (float)Math.Cos(2 * Math.PI * angle / 360d) * radius + center.X;
            // Y is negated because screen y grows downward, so an angle of 90 lands radius pixels
            // above the center.
            float y = -(float)Math.Sin(2 * Math.PI * angle / 360d) * radius + center.Y;

            return new PointF(x, y);
        }

        private void DrawLine(System.Drawing.Graphics g, System.Drawing.Color color, int penWidth, System.Drawing.PointF center, float radius, float angle)
        {
            System.Drawing.PointF p = GetPoint(center, radius, angle);
            System.Drawing.Pen pen = new System.Drawing.Pen(new System.Drawing.SolidBrush(color), penWidth);
            g.DrawLine(pen, center, p);
            pen.Dispose();
        }

        #region dispose

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #endregion

        #region Component Designer generated code

        /// <summary>
        /// ForeColor set here (Lime) is the brush color for the ticks and numbers in Draw_bmp.
        /// </summary>
        private void InitializeComponent()
        {
            this.SuspendLayout();
            // 
            // Clock
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.ForeColor = System.Drawing.Color.Lime;
            this.Name = "Clock";
            this.Size = new System.Drawing.Size(180, 130);
            this.ResumeLayout(false);

        }
        #endregion
    }
}
