/*
 * Turns a check box into a push button that shows one caption and color pair while checked and
 * another while unchecked. The constructor sets button appearance plus default captions and
 * colors, and the six properties only store new values. OnClick applies them after the base click
 * has updated Checked, so the look changes on the next click, not when a property is set or
 * Checked is assigned in code.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace ZalleNix.Utility.Controls
{
    public class ToggleButton : System.Windows.Forms.CheckBox
    {
        #region Member fields

        private string _checkedText;
        private string _uncheckedText;
        private Color _checkedColor;
        private Color _uncheckedColor;
        private Color _checkedTextColor;
        private Color _uncheckedTextColor;
        private IContainer components = null;
        #endregion
        #region Constructors
        public ToggleButton()
        {
            // The stored captions and colors are not applied here, so the control starts with its
            // default text and colors until the first click.
            Appearance = Appearance.Button;
            _checkedText = "Checked";
            _uncheckedText = "Unchecked";
            _checkedColor = Color.DeepPink;
            _uncheckedColor = Color.LightGreen;
            _checkedTextColor = Color.Black;
            _uncheckedTextColor = Color.Black;
        }
        #endregion
        #region Properties
        /// <summary>
        /// Stored only; the new value takes effect at the next click.
        /// </summary>
        public string CheckedText
        {
            get { return _checkedText; }
            set { _checkedText = value; }
        }
        public string UncheckedText
        {
            get { return _uncheckedText; }
            set { _uncheckedText = value; }
        }
        public Color CheckColor
        {
            get { return _checkedColor; }
            set { _checkedColor = value; }
        }
        public Color UncheckColor
        {
            get { return _uncheckedColor; }
            set { _uncheckedColor = value; }
        }
        public Color CheckTextColor
        {
            get { return _checkedTextColor; }
            set { _checkedTextColor = value; }
        }
        public Color UncheckTextColor
        {
            get { return _uncheckedTextColor; }
            set { _uncheckedTextColor = value; }
        }
        #endregion
        #region Methods
        protected override void OnClick(EventArgs e)
        {
             base.OnClick(e);
             // Checked already reflects this click, since base.OnClick toggles it when AutoCheck
             // is on; the branch picks the matching caption, background and text color.
             if (Checked)
             {
                 Text = _checkedText;
                 BackColor = _checkedColor;
                 ForeColor = _checkedTextColor;
             }
             else
             {
                 Text = _uncheckedText;
                 BackColor = _uncheckedColor;
                 ForeColor = _uncheckedTextColor;
             }
        }
        protected override void Dispose(bool disposing)
        {
             if (disposing && components != null)
             {
                  components.Dispose();
             }
             base.Dispose(disposing);
        }
        private void InitializeComponent()
        {
             components = new Container();
        }
        #endregion
    }
}
