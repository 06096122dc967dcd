/*
 * Shared colour table and drawing helpers for the controls in this namespace. SelectPaletteMode
 * maps each PaletteColor value, by its number, to a four-colour row: gradient start, gradient end,
 * border and text. The gradient-fill helpers draw from that row. The curve helpers turn a
 * rectangle into a polygon with diagonally cut corners, then draw or fill it. All members are
 * static; the only field holds the table from the latest lookup.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace ZalleNix.Utility.Controls
{
    public class PaletteStyle
    {
        /// <summary>
        /// Holds the table built by the most recent SelectPaletteMode call; each call replaces it,
        /// so no caller depends on an earlier instance.
        /// </summary>
        static object[] color;

        /// <summary>
        /// Rebuilds the table on every call, so each caller gets its own Color[] and changing it
        /// does not affect later lookups. Row i belongs to the PaletteColor whose value is i:
        /// entries 0 and 1 are the gradient ends, entry 2 the border and entry 3 the text colour. A
        /// value outside the 25 defined members throws IndexOutOfRangeException.
        /// </summary>
        static public Color[] SelectPaletteMode(PaletteColor paletteMode)
        {
            color = new object[]{
                    new Color[] {Color.DeepSkyBlue,Color.LightSkyBlue,Color.FromArgb(84,183,255),Color.FromArgb(0,0,0)},
                    new Color[] {Color.FromArgb(115,192,246),Color.FromArgb(180,220,250),Color.FromArgb(84,183,255),Color.FromArgb(0,0,0)},
                    new Color[] {Color.FromArgb(127,176,177),Color.FromArgb(142,186,187),Color.FromArgb(147,170,167),Color.FromArgb(0,0,0)},
                    new Color[] {Color.FromArgb(5,130,153),ControlPaint.LightLight(Color.FromArgb(5,130,153)),Color.FromArgb(21,175,182),Color.FromArgb(255,255,255)},
                    new Color[] {Color.FromArgb(19,133,78),Color.FromArgb(60,220,143),Color.FromArgb(38,178,111),Color.FromArgb(255,255,255)},
                    new Color[] {Color.FromArgb(66,204,39),Color.FromArgb(165,223,153),Color.FromArgb(102,204,82),Color.FromArgb(0,0,0)},
                    new Color[] {Color.FromArgb(230,230,0),Color.FromArgb(230,230,150),Color.FromArgb(230,230,56),Color.FromArgb(0,0,0)},
                    new Color[] {Color.FromArgb(234,94,0),Color.FromArgb(255,199,88),Color.FromArgb(244,129,0),Color.FromArgb(255,255,255)},
                    new Color[] {Color.FromArgb(120,25,165),Color.FromArgb(208,183,220),Color.FromArgb(160,90,193),Color.FromArgb(255,255,255)},
                    new Color[] {Color.FromArgb(106,75,61),Color.FromArgb(152,116,99),Color.FromArgb(111,73,56),Color.FromArgb(255,255,255)},
                    new Color[] {Color.FromArgb(10,10,10),Color.FromArgb(90,90,90),Color.FromArgb(70,70,70),Color.FromArgb(255,255,255)},
                    new Color[] {Color.FromArgb(0,84,190),Color.FromArgb(120,170,240),Color.FromArgb(30,110,220),Color.FromArgb(255,255,255)},
                    new Color[] {SystemColors.Control,SystemColors.ControlLightLight,SystemColors.ControlDark,SystemColors.ControlText},
                    new Color[] {Color.FromArgb(30,30,30),Color.FromArgb(100,100,100),Color.FromArgb(20,20,20),Color.FromArgb(255,255,255)},
                    new Color[] {Color.FromArgb(0,120,215),Color.FromArgb(153,201,239),Color.FromArgb(0,102,204),Color.FromArgb(255,255,255)},
                    new Color[] {Color.FromArgb(225,225,225),Color.FromArgb(250,250,250),Color.FromArgb(173,173,173),Color.FromArgb(0,0,0)},
                    new Color[] {Color.FromArgb(192,192,192),Color.FromArgb(235,235,235),Color.FromArgb(160,160,160),Color.FromArgb(0,0,0)},
                    new Color[] {Color.LightSkyBlue,ControlPaint.LightLight(Color.LightSkyBlue),Color.FromArgb(84,183,255),Color.FromArgb(0,0,0)},
                    new Color[] {Color.FromArgb(190,205,230),Color.FromArgb(240,245,252),Color.FromArgb(150,170,205),Color.FromArgb(0,0,0)},
                    new Color[] {Color.FromArgb(123,164,224),Color.FromArgb(227,239,255),Color.FromArgb(59,97,156),Color.FromArgb(0,0,0)},
                    new Color[] {Color.FromArgb(43,87,154),Color.FromArgb(100,140,205),Color.FromArgb(25,71,140),Color.FromArgb(255,255,255)},
                    new Color[] {Color.FromArgb(0,80,80),Color.FromArgb(0,140,140),Color.FromArgb(0,65,65),Color.FromArgb(255,255,255)},
                    new Color[] {Color.FromArgb(166,166,166),Color.FromArgb(230,230,230),Color.FromArgb(140,140,140),Color.FromArgb(0,0,0)},
                    new Color[] {Color.FromArgb(110,20,130),Color.FromArgb(200,150,215),Color.FromArgb(140,50,160),Color.FromArgb(255,255,255)},
                    new Color[] {Color.FromArgb(240,240,240),Color.FromArgb(255,255,255),Color.FromArgb(200,200,200),Color.FromArgb(0,0,0)}
                                    };

            // For example, Teal has value 3 and takes the fourth row.
            return (Color[])color[(int)paletteMode];
        }

        /// <summary>
        /// Fills the rectangle with the row's gradient; the angle is in degrees clockwise from the
        /// x-axis, so 270 runs upward. With withBorder, it draws an outer border in the row's
        /// border colour and an inner WhiteSmoke border one pixel in. Both borders start at the
        /// origin and use only the rectangle's size, so they match the fill when the rectangle
        /// starts at (0,0). For a 100 by 30 rectangle the inner border spans 97 by 27 from (1,1).
        /// </summary>
        static public void FillGradientRectangle(Graphics g, Rectangle rectangle, PaletteStyle.PaletteColor paletteColor, int angle, bool withBorder)
        {
            g.SmoothingMode = SmoothingMode.AntiAlias;
            Color[] paletteMode = SelectPaletteMode(paletteColor);

            g.FillRectangle(new LinearGradientBrush(rectangle, paletteMode[0], paletteMode[1], angle), rectangle);

            if (withBorder)
            {
                Pen pen = new Pen(paletteMode[2]);
                g.DrawRectangle(pen, 0, 0, rectangle.Width - 1, rectangle.Height - 1);

                pen = new Pen(Color.WhiteSmoke);
                g.DrawRectangle(pen, 1, 1, rectangle.Width - 3, rectangle.Height - 3);
                pen.Dispose();
            }
        }

        static public void FillSolidGradientRectangle(Graphics g, Rectangle rectangle, PaletteStyle.PaletteColor paletteColor,int alpha, int angle, bool withBorder)
        {
            g.SmoothingMode = SmoothingMode.AntiAlias;
            Color[] paletteMode = SelectPaletteMode(paletteColor);

            g.FillRectangle(new LinearGradientBrush(rectangle, paletteMode[0], paletteMode[1], angle), rectangle);

            // Adds a white overlay over the top half. Alpha must be 0 to 255 or Color.FromArgb
            // throws, and 0 leaves the gradient unchanged.
            g.FillRectangle(new SolidBrush(Color.FromArgb(alpha, Color.White)), 0, 0, rectangle.Width, rectangle.Height / 2);

            if (withBorder)
            {

                Pen pen = new Pen(paletteMode[2]);
                g.DrawRectangle(pen, 0, 0, rectangle.Width - 1, rectangle.Height - 1);

                pen = new Pen(Color.WhiteSmoke);
                g.DrawRectangle(pen, 1, 1, rectangle.Width - 3, rectangle.Height - 3);
                pen.Dispose();
            }
        }

        #region CurveRectangle
        
        /// <summary>
        /// Here angle is a distance in pixels cut off each top corner, not degrees. For
        /// (0,0,100,30) and angle 4 the points are (0,4), (4,0), (96,0), (100,4), (100,30) and
        /// (0,30), so the bottom corners stay square.
        /// </summary>
        static public Point[] RectangleToTopCurveRectangle(Rectangle rectangle, int angle)
        {
            int x2 = rectangle.X + rectangle.Width;
            int y2 = rectangle.Y + rectangle.Height;

            Point[] curvePoints = {
                  new Point(rectangle.X , rectangle.Y + angle),
                  new Point(rectangle.X + angle, rectangle.Y),
                  new Point(x2 - angle, rectangle.Y),
                  new Point(x2, rectangle.Y+ angle),
                  new Point(x2 , y2),
                  new Point(rectangle.X, y2)
                                 };

            return curvePoints;
        }

        /// <summary>
        /// Same as the top-only version but cuts all four corners, giving eight points clockwise
        /// from the left end of the top-left cut.
        /// </summary>
        static public Point[] RectangleToCurveRectangle(Rectangle rectangle, int angle)
        {
            int x2 = rectangle.X + rectangle.Width;
            int y2 = rectangle.Y + rectangle.Height;

            Point[] curvePoints = {
                  new Point(rectangle.X , rectangle.Y + angle),
                  new Point(rectangle.X + angle, rectangle.Y),
                  new Point(x2 - angle, rectangle.Y),
                  new Point(x2, rectangle.Y+ angle),
                  new Point(x2 , y2 - angle),
                  new Point(x2 - angle, y2),
                  new Point(rectangle.X + angle,y2),
                  new Point(rectangle.X, y2-angle)
                                 };

            return curvePoints;
        }

        /// <summary>
        /// Disposes the pen it is given, so the caller must not use that pen afterwards.
        /// </summary>
        static public void DrawCurveRectangle(Graphics g, Pen pen, Rectangle rectangle, bool bottomCurve, int angle)
        {
            Point[] curvePoints = {};

            if (bottomCurve)
                curvePoints = RectangleToCurveRectangle(rectangle, angle);
            else
                curvePoints = RectangleToTopCurveRectangle(rectangle, angle);

              g.DrawPolygon(pen, curvePoints);
              pen.Dispose();
        }

        /// <summary>
        /// Disposes the brush after filling, so the caller must not use that brush afterwards.
        /// </summary>
        static public void FillCurveRectangle(Graphics g, Brush brush, Rectangle rectangle, bool bottomCurve, int angle)
        {
            Point[] curvePoints = {};

            if (bottomCurve)
                curvePoints = RectangleToCurveRectangle(rectangle, angle);
            else
                curvePoints = RectangleToTopCurveRectangle(rectangle, angle);

            g.FillPolygon(brush, curvePoints);
            brush.Dispose();
        }

        #endregion

        /// <summary>
        /// Each member's number is its row index in SelectPaletteMode. New members must go at the
        /// end together with a matching row, and existing members must keep their order.
        /// </summary>
        public enum PaletteColor
        {
            DeepSkyBlue, SkyBlue, PowderBlue, Teal, Green, LightGreen, Yellow, Orange, Violet, Brown, Black,
            // Added after Black so the values above keep their numbers (3 is Teal, 10 is Black).
            Blue, Control, Darkness, AppModeDefault, Default_, LightGray, LightSkyBlue, ManagedPanel, Office2003,
            Office_2016_Colorful, PanelFootNoteAmericanDeepTealDark1, PanelFootNoteClearDark3, Purple, White
        }
    }
}
