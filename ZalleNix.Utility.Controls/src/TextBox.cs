/*
 * Extends the WinForms text box with input masks, an optional zero default and Persian text
 * handling. The mask set through InputMaskType drives three paths: OnKeyPress filters typed
 * characters, OnTextChanged regroups currency digits with thousands separators, and the Text
 * getter strips those separators so callers read plain digits. MandatoryNumber makes the Text
 * setter, OnTextChanged and the Leave handler put "0" in place of an empty value. Non-empty text
 * assigned through Text has Arabic kaf and yeh swapped for their Persian forms.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Runtime.InteropServices;

namespace ZalleNix.Utility.Controls
{
    /// <summary>
    /// enhanced , advanced text box
    /// </summary>
    [ToolboxItem(true), ToolboxBitmap(typeof(TextBox))]
    public class TextBox : System.Windows.Forms.TextBox
    {
        #region Member fields
        private MaskType mask;
        private IContainer components = null;
        #endregion

        #region Constructors
        public TextBox()
        {
            InitializeComponent();
            this.mask = MaskType.None;
            // Right-to-left is the unmasked default; choosing any mask switches it off.
            this.RightToLeft = RightToLeft.Yes;
        }

        #endregion

        #region Properties

        /// <summary>
        /// Gets or sets a value that indicates usage of persian font
        /// </summary>
        [Description("Set 'B Yekan' persian Font used to display text in the control"), Category("Advanced Property"), Bindable(true), Browsable(true), DefaultValue(false)]
        public bool UsePersianFont
        {
            // Reports true only while the current font name matches exactly; setting false
            // reassigns the current font, so the font stays as it is.
            get { return this.Font.Name == "B Yekan"; }
            set
            {
                if (value)
                    this.Font = new Font("B Yekan", this.Font.Size, FontStyle.Regular,
                                          GraphicsUnit.Point, 178);
                else
                    this.Font = this.Font;
            }
        }
        [Description("Type of Input validation Mask"), Category("Advanced Property"), Bindable(true), Browsable(true), DefaultValue(MaskType.None)]
        public MaskType InputMaskType{
              get
              {
                   return this.mask;
              }
              set
              {
                   this.mask = value;
                   // Any mask switches to left-to-right layout, seeds "0" into an empty box when a
                   // number is mandatory, and hooks the Leave handler; integer masks are centered,
                   // the others left-aligned.
                   if (value != MaskType.None)
                   {
                        
                        this.RightToLeft = RightToLeft.No;
                        if (this.MandatoryNumber && this.Text == "")
                             this.Text = "0";
                        this.Leave += this.TextBox_Leave;
                        if (value == MaskType.IntegerMask)
                             this.TextAlign = HorizontalAlignment.Center;
                        else
                             this.TextAlign = HorizontalAlignment.Left;
                   }
                   else
                   {
                        // Going back to None unhooks the Leave handler, restores right-to-left and
                        // clears a lone "0", so a zero seeded by a mask does not linger.
                        this.Leave -= this.TextBox_Leave;
                        this.RightToLeft = RightToLeft.Yes;
                        if (this.Text == "0")
                             this.Text = "";
                   }
              }
        }
        private bool mandatoryNumber = false;
        [Description("replace '0' for empty input value"), Category("Advanced Property"), Bindable(true), Browsable(true), DefaultValue(false)]
        public bool MandatoryNumber
        {
             get{return this.mandatoryNumber;}
             set { this.mandatoryNumber = value; }
        }
        #endregion

        #region Methods
        public override string Text
		{
            get
            {
                // Currency text is shown grouped, e.g. "12,345", but read back as "12345", so
                // checks such as Text == "" elsewhere see the ungrouped value.
                if (this.InputMaskType == MaskType.CurrencyMask)
                    return base.Text.Replace(",", null);
                return base.Text;
            }
            set
            {
                // An empty or null value becomes "0" when a number is mandatory and otherwise is
                // stored as given; only non-empty values go through the kaf and yeh replacement.
                string data = this.MandatoryNumber && string.IsNullOrEmpty(value) ? "0" : value;
			     base.Text = string.IsNullOrEmpty(value) ? data : value.Replace('ك', 'ک').Replace('ي', 'ی');
            }
		}
        protected override void OnTextChanged(EventArgs e)
        {
             base.OnTextChanged(e);
             // Handlers first see the raw text from base.OnTextChanged; writing base.Text here
             // raises TextChanged again with the corrected value.
             if (this.MandatoryNumber && string.IsNullOrEmpty(base.Text))
				  base.Text = "0";
             if (this.InputMaskType == MaskType.CurrencyMask && !string.IsNullOrEmpty(base.Text))
             {
                  double num;
                  // Text that does not parse is left untouched. With a comma group separator,
                  // typing "5" after "1,234" gives "1,2345", which parses as 12345 and is
                  // rewritten as "12,345"; note that "#,###" renders 0 as an empty string.
                  if (!double.TryParse(base.Text, out num))
                       return;
                  this.Text = num.ToString("#,###");
                  // Rewriting the text moves the caret, so it is put back at the end to keep typed
                  // digits appending.
                  this.SelectionStart = this.TextLength;
             }
        }
        protected override void OnKeyPress(KeyPressEventArgs e)
        {
             base.OnKeyPress(e);
             // Setting Handled drops the character; backspace (8) passes under every mask.
             switch (this.mask)
             {
                  case MaskType.IntegerMask:
                            if (!char.IsDigit(e.KeyChar) && e.KeyChar != 8)
                                 e.Handled = true;
                       break;
                  case MaskType.IdentityMask:
                       // Identity input allows digits plus '-', '_', '/' and '.'.
                       if ((!char.IsDigit(e.KeyChar) && e.KeyChar != 8) && (e.KeyChar != '-' && e.KeyChar != '_' && e.KeyChar != '/' && e.KeyChar != '.'))
                            e.Handled = true;
                       break;
                  case MaskType.CurrencyMask:
                       // Only digits are typed; the group separators come from OnTextChanged.
                       if (!char.IsDigit(e.KeyChar) && e.KeyChar != 8)
                            e.Handled = true;
                       break;
                  case MaskType.FloatMask:
                            // Besides digits and backspace, '/' is the only character accepted
                            // here; '.' is rejected.
                            if (!char.IsDigit(e.KeyChar) && e.KeyChar != 8 && e.KeyChar != '/')
                                 e.Handled = true;
                       break;
                  case MaskType.None:
                       break;
             }
        }
        /// <summary>
        /// Fills "0" when focus leaves an empty box; it is hooked only while a mask is set.
        /// </summary>
        private void TextBox_Leave(object sender, EventArgs e)
        {
             if (this.MandatoryNumber && this.Text == "")
                  this.Text = "0";
        }
        [DllImport("user32.dll")]
        static extern void keybd_event(byte bVk, byte bScan, uint dwFlags, UIntPtr dwExtraInfo);

        protected override void OnMouseDown(MouseEventArgs e)
        {
             base.OnMouseDown(e);
        }
        protected override void OnClick(EventArgs e)
        {
             base.OnClick(e);
             // A click selects all text unless the user already has a selection, e.g. one made by
             // dragging.
             if (this.SelectionLength == 0)
                  this.SelectAll();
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
