/*
 * Provides a WinForms date entry control: three masked text boxes for year, month and day, a
 * long-date label, a show/hide button and a shared context menu. The selected date is never stored
 * in a field; the DateTime property rebuilds it on each read from the box texts, using
 * PersianCalendar or Gregorian rules depending on CalendarType. Writes through DateTime,
 * PersianDate or SelectedDate push text into the boxes, refresh the label, tooltips and error
 * marker, and repaint the border. The calendar choice is read from and written to the executable's
 * AppSettings, so SaveDataInAppSettings and SwitchCalendar change CalendarType and then re-express
 * the same instant in the new calendar.
 */
using System;
using System.Drawing;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Windows.Forms;
using System.Configuration;
using System.Globalization;
using ZalleNix.Utility;

namespace ZalleNix.Utility.Controls
{
    [ToolboxBitmap(typeof(DateTimePicker)), ToolboxItem(true)]
    public class DatePicker : UserControl
    {
        #region Private

        /// <summary>
        /// Solar dates are turned into DateTime through PersianCalendar; Gregorian dates go
        /// straight to the DateTime constructor.
        /// </summary>
        public enum Calendar
        {
            Solar, Gregorian
        }

        private Color borderColor;
        private Color todayBorderColor;
        /// <summary>
        /// Collapsed and expanded control widths used by ShowingLongStringDate; the expanded width
        /// matches the designer width of 217.
        /// </summary>
        private int _smallWidth=97,_bigWidth = 217;
        private Calendar _calType = Calendar.Solar;
        private bool _autoShowOnFocus = false;
        /// <summary>
        /// Returned by PersianDate whenever the boxes do not form a valid date.
        /// </summary>
        private string _emptyPersianDate=string.Empty;

        private MaskedTextBox txtDay;
        private MaskedTextBox txtMonth;
        private MaskedTextBox txtYear;
        private Label label1;
        private Label label2;
        private Label lblDateTime;
        private Button btnShowHide;
        private Panel pnlDate;
        private ToolTip toolTip1;
        private ErrorProvider errorProvider1;
        private ContextMenuStrip ContextMenu1;
        private ToolStripMenuItem mnuSetToday;
        private ToolStripMenuItem mnuCopyDate;
        private ToolStripMenuItem mnuPasteDate;
        private ToolStripSeparator toolStripSeparator1;
        private ToolStripMenuItem mnuEmptyDate;
        private IContainer components = null;

        [DllImport("user32.dll")]
        private static extern void keybd_event(byte bVk, byte bScan, uint dwFlags, UIntPtr dwExtraInfo);
        /// <summary>
        /// Window message watched in WndProc so the border is redrawn after every paint.
        /// </summary>
        const int WM_PAINT = 0x000F;

        #endregion        
        
        /// <summary>
        /// Reads the calendar type from configuration before anything reads DateTime, because the
        /// date fields are read according to CalendarType. The three boxes share the same handlers.
        /// GotFocus and Click select the whole field, Leave corrects impossible values, LostFocus
        /// pads the text, and KeyDown handles navigation and stepping.
        /// </summary>
        public DatePicker()
        {
            //Setting
            InitializeComponent();
            CalendarType = GetCalendar();

            //Border
            borderColor = Color.DarkGray;
            TodayBorderColor = Color.Lime;
            this.Height = 21;

            //Events
            txtYear.GotFocus += new EventHandler(txt_GotFocus);
            txtMonth.GotFocus += new EventHandler(txt_GotFocus);
            txtDay.GotFocus += new EventHandler(txt_GotFocus);

            txtYear.LostFocus += new EventHandler(txt_LostFocus);
            txtMonth.LostFocus += new EventHandler(txt_LostFocus);
            txtDay.LostFocus += new EventHandler(txt_LostFocus);

            txtYear.Click += new EventHandler(txt_Click);
            txtMonth.Click += new EventHandler(txt_Click);
            txtDay.Click += new EventHandler(txt_Click);

            txtYear.Leave += new EventHandler(txt_Leave);
            txtMonth.Leave += new EventHandler(txt_Leave);
            txtDay.Leave += new EventHandler(txt_Leave);

            txtYear.KeyDown += new KeyEventHandler(txt_KeyDown);
            txtMonth.KeyDown += new KeyEventHandler(txt_KeyDown);
            txtDay.KeyDown += new KeyEventHandler(txt_KeyDown);

            btnShowHide.Click += new EventHandler(btnShowHide_Click);
            this.Leave += new EventHandler(DatePicker_Leave);
        }


        #region Public Functions

        /// <summary>
        /// Scans AppSettings for a "CalendarType" key and parses its value as a Calendar name. A
        /// missing key, an unparsable value, or any configuration error all fall back to Solar.
        /// </summary>
        public static Calendar GetCalendar()
        {
            try
            {
                Configuration config = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None);
                foreach (KeyValueConfigurationElement key in config.AppSettings.Settings)
                    if (key.Key == "CalendarType")
                        return (Calendar)Enum.Parse(typeof(Calendar), key.Value);
                return Calendar.Solar;
            }
            catch { return Calendar.Solar; }            
        }

        /// <summary>
        /// Stores the calendar type in the AppSettings section of the App.Config
        /// file using the Configuration class, creating the settings when missing.
        /// </summary>
        /// <param name="key">Not used; the value is always stored under "CalendarType".</param>
        /// <param name="value">The AppSettings setting you wish to store in the element.</param>
        public void SaveDataInAppSettings(string key, string value)
        {
            // Only ConfigurationErrorsException is caught. Other exceptions, such as a
            // FormatException from bool.Parse on a non-boolean flag, reach the caller.
            try
            {
                // Open App.Config of executable
                Configuration config = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None);

                KeyValueConfigurationElement elem = config.AppSettings.Settings["AllowUserToChangeCalendarType"];
                KeyValueConfigurationElement elem1 = config.AppSettings.Settings["CalendarType"];
                // The first time this runs, it creates the flag as "false" and seeds CalendarType
                // with Solar. The requested value is not applied in that case. When the flag
                // exists but is false, nothing is written at all.
                if (elem == null)
                {
                    config.AppSettings.Settings.Add("AllowUserToChangeCalendarType", "false");                    
                    if (elem1 == null)
                        config.AppSettings.Settings.Add("CalendarType", Calendar.Solar.ToString());

                    config.Save(ConfigurationSaveMode.Modified);
                    ConfigurationManager.RefreshSection(config.AppSettings.SectionInformation.Name);

                    elem = config.AppSettings.Settings["AllowUserToChangeCalendarType"];
                    elem1 = config.AppSettings.Settings["CalendarType"];
                }
                else if (bool.Parse(elem.Value))
                {                    
                    if (elem1 == null)
                    {
                        config.AppSettings.Settings.Add("CalendarType", Calendar.Solar.ToString());
                        elem1 = config.AppSettings.Settings["CalendarType"];
                    }
                    // Kept only so the confirmation message can show the old and new calendar.
                    string current = elem1.Value;
                    elem1.Value = value;                    
                    config.Save(ConfigurationSaveMode.Modified);
                    // Refreshing the section makes the next GetCalendar call read the saved value
                    // rather than a cached one.
                    ConfigurationManager.RefreshSection(config.AppSettings.SectionInformation.Name);
                    CalendarType = GetCalendar();
                    this.Refresh();

                    MessageBox.Show(string.Format("Calendar Mode: {0} -> {1}", current, GetCalendar()));
                }
            }
            catch (ConfigurationErrorsException ex)
            {
                Console.WriteLine("[CreateAppSettings: {0}]", ex.ToString());
                Console.WriteLine();
            }
        }

        #endregion

        #region Coloring
        [Browsable(true)]
        [Category("Appearance")]
        [DefaultValue(typeof(Color), "Silver")]
        public Color BorderColor
        {
            get
            {
                return borderColor;
            }
            set
            {
                borderColor = value;
                Invalidate();
            }
        }

        [Browsable(true)]
        [Category("Appearance")]
        [DefaultValue(typeof(Color), "Lime")]
        public Color TodayBorderColor
        {
            get
            {
                return todayBorderColor;
            }
            set
            {
                todayBorderColor = value;
                Invalidate();
            }
        }

        [Category("Advanced Visual")]
        [Browsable(true)]
        [Description("The Color of ShowHide Button.")]
        [DefaultValue(PaletteStyle.PaletteColor.Teal)]
        public PaletteStyle.PaletteColor Button_PaletteColor
        {
            get
            {
                return btnShowHide.PaletteColor;
            }
            set
            {
                btnShowHide.PaletteColor = value;
                // The border takes the known color whose name equals the palette entry's enum
                // name, so the border follows the button color.
                this.BorderColor = Color.FromName(Enum.GetName(typeof(PaletteStyle.PaletteColor), value));
                this.Refresh();
            }
        }

        [Category("Advanced Visual")]
        [Browsable(true)]
        [Description("The Text Color of ShowHide Button Component.")]
        public Color Button_TextColor
        {
            get
            {
                return btnShowHide.TextColor;
            }
            set
            {
                btnShowHide.TextColor = value;
                this.Refresh();
            }
        }
        #endregion

        #region Painting

        protected override void WndProc(ref Message m)
        {
            base.WndProc(ref m);
            // The border is drawn after base painting so that it stays on top of what the control
            // itself painted.
            if (m.Msg == WM_PAINT)
            {
                HighLight_Border();
            }
        }
        /// <summary>
        /// Border color priority: a date equal to today uses TodayBorderColor, otherwise an invalid
        /// or empty date uses red, otherwise BorderColor. The date is recomputed from the boxes on
        /// every paint.
        /// </summary>
        private void HighLight_Border()
        {
            System.Drawing.Graphics g = this.CreateGraphics();
            g.Clear(BackColor);
            Pen p = new Pen(borderColor, 1.0f);
            if (this.DateTime.Date == DateTime.Today)
                p = new Pen(TodayBorderColor, 1.0f);
            else
                if (!this.IsValidSelectedDate)
                    p = new Pen(Color.Red, 1.0f);
            g.DrawRectangle(p, 0, 0, this.ClientRectangle.Width - 1, this.ClientRectangle.Height - 1);
            g.Dispose();
        }
        /// <summary>
        /// Applies the same color rule as HighLight_Border but draws only the top, bottom and right
        /// edges of the date panel. The left edge is added only when the date is today.
        /// </summary>
        private void pnlDate_Paint(object sender, PaintEventArgs e)
        {
            System.Drawing.Graphics g = pnlDate.CreateGraphics();
            g.Clear(BackColor);
            Pen p = new Pen(borderColor, 1.0f);
            if (this.DateTime.Date == DateTime.Today)
                p = new Pen(TodayBorderColor, 1.0f);
            else
                if (!this.IsValidSelectedDate)
                    p = new Pen(Color.Red, 1.0f);
            g.DrawLine(p, 0, 0, pnlDate.ClientRectangle.Width - 1, 0);
            g.DrawLine(p, 0, pnlDate.ClientRectangle.Height - 1, pnlDate.ClientRectangle.Width - 1, pnlDate.ClientRectangle.Height - 1);
            g.DrawLine(p, pnlDate.ClientRectangle.Width - 1, 0, pnlDate.ClientRectangle.Width - 1,
                    pnlDate.ClientRectangle.Height - 1);
            if (this.DateTime.Date == DateTime.Today)
                g.DrawLine(p, 0, pnlDate.ClientRectangle.Height - 1, 0,
                        0);
            g.Dispose();
        }

        #endregion

        #region Events
        /// <summary>
        /// Keeps the borderless text boxes blending into the control background.
        /// </summary>
        private void DatePicker_BackColorChanged(object sender, EventArgs e)
        {
            txtYear.BackColor = txtMonth.BackColor = txtDay.BackColor = BackColor;
        }
        private void DatePicker_ForeColorChanged(object sender, EventArgs e)
        {
            txtYear.ForeColor = txtMonth.ForeColor = txtDay.ForeColor = label1.ForeColor = label2.ForeColor = ForeColor;
        }

        [Category("DateTime")]
        [Browsable(true)]
        [Description("Calendar Type: Solar Calendar, Gregorian Calendar")]
        [DefaultValue(Calendar.Solar)]
        public Calendar CalendarType
        {
            get
            {
                return _calType;
            }
            set
            {
                _calType = value;                
            }
        }

        [Category("Advanced Visual")]
        [Browsable(true)]
        [Description("Auto Show/Hide Long Persian Date on focus and unFocus.")]
        [DefaultValue(false)]
        public bool AutoShowOnFocus
        {
            get
            {
                return _autoShowOnFocus;
            }
            set
            {
                _autoShowOnFocus = value;
            }
        }
        [Browsable(true)]
        [Description("Specifies persian string in Empty or Invalid Selected Date.")]
        public string EmptyPersianDate
        {
            get
            {
                return _emptyPersianDate;
            }
            set
            {
                _emptyPersianDate = value;
            }
        }

        [Category("Advanced Visual")]
        [Browsable(true)]
        [Description("Specifies whether the ShowHide button enabled.")]
        [DefaultValue(true)]
        public bool Button_Enabled
        {
            get
            {
                return btnShowHide.Enabled;
            }
            set
            {
                btnShowHide.Visible = btnShowHide.Enabled = value;
                this.Refresh();
            }
        }

        [Category("Behavior")]
        [Browsable(true)]
        [Description("Specifies whether the date in the edit control can be changed or not.")]
        [DefaultValue(false)]
        public bool ReadOnlyDate
        {
            get
            {
                return txtDay.ReadOnly;
            }
            set
            {
                // The copy menu item stays enabled, so a read-only date can still be copied.
                // Today, empty and paste are disabled.
                txtYear.ReadOnly = txtMonth.ReadOnly = txtDay.ReadOnly = value;
                mnuPasteDate.Enabled = mnuSetToday.Enabled = mnuEmptyDate.Enabled = !value;
                this.Refresh();
            }
        }

        public bool IsValidSelectedDate
        {
            get
            {
                // DateTime returns MinValue for any impossible or empty combination, so this is
                // true only when the three boxes form a real date.
                return this.DateTime != DateTime.MinValue;
            }
        }
        private void DatePicker_Leave(object sender, EventArgs e)
        {
            if (AutoShowOnFocus)
                ShowingLongStringDate(false);
        }
        private void mnuSetToday_Click(object sender, EventArgs e)
        {
            if (!this.ReadOnlyDate)
                this.DateTime = DateTime.Today.Date;
        }
        private void mnuCopyDate_Click(object sender, EventArgs e)
        {
            // In the Gregorian branch the format has no culture argument, so each '/' becomes the
            // current culture's date separator.
            if (this.DateTime != DateTime.MinValue)
            {
                if (CalendarType == Calendar.Gregorian)
                    Clipboard.SetText(DateTime.ToString("yyyy/MM/dd"));
                else
                    Clipboard.SetText(PersianDate);
            }
        }
        private void mnuPasteDate_Click(object sender, EventArgs e)
        {
            if (this.ReadOnlyDate)
                return;

            // Only ten-character text is tried, for example "1402.05.07", which becomes
            // "1402/05/07" after dots are replaced. Any parse failure is swallowed and the current
            // date stays unchanged.
            string d = Clipboard.GetText();
            if (d.Length == 10)
            {
                if (CalendarType == Calendar.Gregorian)
                {
                    try
                    {
                        this.DateTime = DateTime.Parse(d.Replace('.', '/'));
                    }
                    catch { }
                }
                else
                {
                    try
                    {
                        this.DateTime = ZalleNix.Utility.PersianDate.GetDateTime(d.Replace('.', '/'));
                    }
                    catch { }
                }
            }
        }
        private void mnuEmptyDate_Click(object sender, EventArgs e)
        {
            if (!this.ReadOnlyDate)
                this.DateTime = DateTime.MinValue;
        }
        private void txt_GotFocus(object sender, EventArgs e)
        {
            ((MaskedTextBox)sender).SelectAll();
            if (AutoShowOnFocus)
                ShowingLongStringDate(true);
        }
        private void txt_LostFocus(object sender, EventArgs e)
        {
            DateText_Update();
        }
        private void txt_Click(object sender, EventArgs e)
        {
            ((MaskedTextBox)sender).SelectAll();
        }
        /// <summary>
        /// Return A Long String of Current Selected PersianDate
        /// </summary>
        public string GetLongPersianDate()
        {
            // Returns an empty string, not EmptyPersianDate, when no valid date is selected.
            return DateTime == DateTime.MinValue ? "" : ZalleNix.Utility.PersianDate.GetLongPersianDate(PersianDate);
        }
        /// <summary>
        /// Show or Hide Long Persian Date
        /// </summary>
        /// <param name="Show">True=Show Long Persian Date , False=Hide Long Persian Date</param>
        public void ShowingLongStringDate(bool Show)
        {
            // Toggles between _smallWidth and _bigWidth. The Left value captured before resizing
            // is used to undo any horizontal shift the resize caused. The date panel is then
            // pinned 2 pixels from the right edge and 1 from the top.
            if (Show)
            {
                lblDateTime.Visible = true;
                btnShowHide.Text = "-";
                toolTip1.SetToolTip(btnShowHide, "پنهان");
                int oldLeft = this.Left;
                this.Size = new Size(_bigWidth, this.Height);
                this.Location = new Point(this.Location.X - (this.Left - oldLeft), this.Location.Y);
                pnlDate.Location = new Point(this.Width - pnlDate.Width - 2, 1);
                btnShowHide.Location = new Point(0, 0);
                // Brought to front so the widened control draws over neighbouring controls instead
                // of under them.
                this.BringToFront();
            }
            else
            {
                lblDateTime.Visible = false;
                btnShowHide.Text = "+";
                toolTip1.SetToolTip(btnShowHide, "نمایش");
                int oldLeft = this.Left;
                this.Size = new Size(_smallWidth, this.Height);
                this.Location = new Point(this.Location.X + (oldLeft - this.Left), this.Location.Y);
                pnlDate.Location = new Point(this.Width - pnlDate.Width - 2, 1);
                btnShowHide.Location = new Point(0, 0);
            }
        }
        /// <summary>
        /// The label's visibility is the toggle state, so the button and ShowLongDateString always
        /// agree.
        /// </summary>
        private void btnShowHide_Click(object sender, EventArgs e)
        {
            ShowingLongStringDate(!lblDateTime.Visible);
        }

        #endregion Events        

        #region Date Properties

        [Bindable(true)]
        [Category("DateTime")]
        public DateTime DateTime
        {
            get
            {
                // Year, Month and Day read 0 from empty or non-numeric text, so an empty field
                // makes the constructor throw, and the result is MinValue. For example, 1402/12/30
                // in the Solar calendar throws if that year has only 29 days in month 12.
                try
                {
                    if (CalendarType == Calendar.Gregorian)
                        return new DateTime(Year, Month, Day);
                    return new PersianCalendar().ToDateTime(Year, Month, Day, 0, 0, 0, 0);
                }
                catch { return DateTime.MinValue; }
            }
            set
            {
                // MinValue is written as zeros rather than blanks, so each field shows an explicit
                // "00" or "0000". The Persian short date is expected to split into exactly three
                // '/'-separated parts.
                string[] Date=new string[]{};
                if (value == DateTime.MinValue)
                    Date = "0000/00/00".Split('/');
                else
                    if (CalendarType == Calendar.Gregorian)
                        Date = value.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture).Split('/');
                    else
                        Date = ZalleNix.Utility.PersianDate.GetShortPersianDate(value).Split('/');

                txtYear.Text = Date[0];
                txtMonth.Text = Date[1];
                txtDay.Text = Date[2];
                UpdateLongStringDate();
            }
        }

        [Bindable(true)]
        [Category("DateTime")]
        public string PersianDate
        {
            get
            {
                // Always a Persian short date regardless of CalendarType; use SelectedDate for
                // calendar-dependent text.
                return IsValidSelectedDate ? ZalleNix.Utility.PersianDate.GetShortPersianDate(DateTime) : EmptyPersianDate;
            }
            set
            {
                // The string's calendar is guessed from its own year, independent of CalendarType.
                // Unparsable Gregorian text or an invalid Persian date clears the control to
                // MinValue.
                if (IdentifyCalendar(value) == Calendar.Gregorian)
                {
                    DateTime time;
                    this.DateTime = DateTime.TryParse(value, out time) ? time : DateTime.MinValue;
                }
                else
                {
                    this.DateTime = ZalleNix.Utility.PersianDate.Validate_PersianDate(value) ? ZalleNix.Utility.PersianDate.GetDateTime(value) : DateTime.MinValue;
                }
            }
        }
        [Bindable(true),Category("DateTime"),Description("Get Date Considering Calendar Type")]
        public string SelectedDate
        {
            get
            {
                // Gregorian output uses the invariant culture, so the separator is always '/'.
                return CalendarType == Calendar.Gregorian ? DateTime.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture) : PersianDate;
            }
            set
            {
                // Assigning goes through PersianDate, so the input may be in either calendar and
                // is detected from its year.
                PersianDate = value;
            }
        }
        //Return if Given Date is/may be Solar or Gregorian Calendar
        private Calendar IdentifyCalendar(string dateValue)
        {
            // A first segment that is not four characters long is treated as Solar. A four-digit
            // year picks the calendar whose reference year is nearer, and a tie goes to Gregorian.
            // For example, 1400 gives i = 1, far below its distance from today's Gregorian year,
            // so it is Solar. A non-numeric four-character segment makes Convert.ToInt32 throw.
            if (dateValue.Split('/')[0].Length != 4)
                return Calendar.Solar;
            else
            {
                int year = Convert.ToInt32(dateValue.Split('/')[0]);
                int i = year - 1399;
                int j = year - DateTime.Today.Year;
                if (i < 0) i = i * -1;
                if (j < 0) j = j * -1;
                return i < j ? Calendar.Solar : Calendar.Gregorian;
            }
        }
        private void UpdateLongStringDate()
        {
            string toolTip = null;
            if (this.DateTime != DateTime.MinValue)
            {
                if (CalendarType == Calendar.Solar)
                {
                    string full = GetLongPersianDate();
                    // Drops the last five characters of the long Persian date before showing it in
                    // the label. The tooltip further down still uses the full string.
                    lblDateTime.Text = full.Substring(0, full.Length - 5);
                }
                else
                    lblDateTime.Text = DateTime.ToString("ddd dd MMMM");
                // An empty error string clears the ErrorProvider icon. The else branch sets it to
                // the placeholder text, so the icon appears exactly when the date is invalid.
                errorProvider1.SetError(this, "");
                toolTip = GetLongPersianDate() + "\n" + DateTime.ToLongDateString();
            }
            else
            {
                if (CalendarType == Calendar.Solar)
                    lblDateTime.Text = "-- انتخاب تاریخ --";
                else
                    lblDateTime.Text = "--  Choose Date --";
                errorProvider1.SetError(this, lblDateTime.Text);

                toolTip = lblDateTime.Text;
            }
            // The tooltip goes on every direct child except the show/hide button, which keeps its
            // own show/hide hint.
            foreach (Control ctl in Controls)
            {
                if (ctl.Name != btnShowHide.Name)
                    toolTip1.SetToolTip(ctl, toolTip);
            }
            toolTip1.SetToolTip(this, toolTip);
            HighLight_Border();
        }
        [Bindable(true), Category("DateTime")]
        public bool ShowLongDateString
        {
            get
            {
                return lblDateTime.Visible;
            }
            set
            {
                ShowingLongStringDate(value);
            }
        }

        [Browsable(false)]
        [Bindable(true)]
        public int Year
        {
            // int.TryParse leaves 0 on failure, so blank or partially typed fields read as 0.
            // DateTime relies on this to detect an empty date.
            get
            {
                int year;
                int.TryParse(txtYear.Text, out year);
                return year;
            }
            set
            {
                // These setters only pad the text. They do not update the label or border;
                // DateText_Update or the DateTime setter does that.
                txtYear.Text = value.ToString("D4");
            }
        }

        [Browsable(false)]
        [Bindable(true)]
        public int Month
        {
            get
            {
                int month;
                int.TryParse(txtMonth.Text, out month);
                return month;
            }
            set
            {
                txtMonth.Text = value.ToString("D2");
            }
        }

        [Browsable(false)]
        [Bindable(true)]
        public int Day
        {
            get
            {
                int day;
                int.TryParse(txtDay.Text, out day);
                return day;
            }
            set
            {
                txtDay.Text = value.ToString("D2");
            }
        }

        /// <summary>
        /// Normalizes the box texts after editing. A short year borrows leading digits from the
        /// current year in the active calendar. For example, with a current year of 1403, "5"
        /// becomes "140" + "5" = "1405", "05" becomes "14" + "05", and "405" becomes "1" + "405".
        /// Any other length becomes "0000".
        /// </summary>
        private void DateText_Update()
        {
            int year = CalendarType == Calendar.Solar ? ZalleNix.Utility.PersianDate.ThisYear : DateTime.Now.Year;
            string y = txtYear.Text;
            switch (y.Length)
            {
                case 1:
                    txtYear.Text = string.Format("{0:D3}{1}", (year / 10), y);
                    break;
                case 2:
                    txtYear.Text = string.Format("{0:D2}{1}", (year / 100), y);
                    break;
                case 3:
                    txtYear.Text = string.Format("{0}{1}", (year / 1000), y);
                    break;
                case 4:
                    txtYear.Text = string.Format("{0}", y);
                    break;
                default:
                    txtYear.Text = "0000";
                    break;
            }

            // Pads day and month to two digits, so "7" becomes "07". Blank or "0" becomes "00".
            if (txtDay.Text == "" || txtDay.Text == "0")
                txtDay.Text = "00";
            else
                txtDay.Text = int.Parse(txtDay.Text).ToString("D2");

            if (txtMonth.Text == "" || txtMonth.Text == "0")
                txtMonth.Text = "00";
            else
                txtMonth.Text = int.Parse(txtMonth.Text).ToString("D2");
            UpdateLongStringDate();
        }
        /// <summary>
        /// Runs only when the current combination is impossible, and corrects just the field being
        /// left. On the month box, an out-of-range month is cleared; otherwise the day is cleared.
        /// On the day box, a day below 1 becomes 1, and a day above the month length is clamped;
        /// for example, Gregorian 2023/02/30 becomes 2023/02/28.
        /// </summary>
        private void txt_Leave(object sender, EventArgs e)
        {
            MaskedTextBox txt = ((MaskedTextBox)sender);
            bool IsInvalidDate;
            if (CalendarType == Calendar.Solar)
                IsInvalidDate = !ZalleNix.Utility.PersianDate.Validate_PersianDate(string.Format("{0}/{1}/{2}", Year, Month, Day));
            else
            {
                try
                {
                    new DateTime(Year, Month, Day);
                    IsInvalidDate = false;
                }
                catch { IsInvalidDate = true; }
            }
            if (IsInvalidDate)
                switch (txt.Name)
                {
                    case "txtMonth":
                        if (Month<1||Month > 12)
                            Month = 0;
                        else
                            Day = 0;
                        break;
                    case "txtDay":
                        if (Month < 1 || Month > 12)
                            Day = 0;
                        else
                            if (Day<1)
                                Day = 1;
                            else
                                if (Year != 0 && Day > 28) //For 30 and 31
                                {
                                    int maxdayofmonth = GetMaxDayOfMonth(Year, Month);
                                    if (Day > maxdayofmonth)
                                        Day = maxdayofmonth;
                                }
                        break;
                }
            DateText_Update();
        }
        private void txt_KeyDown(object sender, KeyEventArgs e)
        {
            MaskedTextBox txt = ((MaskedTextBox)sender);
            // Right moves from year to month to day, and Left moves back; the designer places year
            // at the left and day at the right. Enter is forwarded as a carriage-return KeyPress
            // on the control itself.
            switch (e.KeyCode)
            {
                case Keys.Right:
                    if (txt == txtYear)
                        txtMonth.Focus();
                    else
                        if (txt == txtMonth)
                            txtDay.Focus();
                    break;
                case Keys.Left:
                    if (txt == txtDay)
                        txtMonth.Focus();
                    else
                        if (txt == txtMonth)
                            txtYear.Focus();
                    break;
                case Keys.Up:
                    Date_Counter(txt, 1);
                    txt.Focus();
                    break;
                case Keys.Down:
                    Date_Counter(txt, -1);
                    break;
                case Keys.Enter:
                    OnKeyPress(new KeyPressEventArgs('\r'));
                    break;
                case Keys.F12:
                    SwitchCalendar();
                    break;
                case Keys.F11:
                    MessageBox.Show(string.Format("CalendarType: {0} Calendar \nDateTime: {1} \nPersianDate: {2}",CalendarType,DateTime.ToShortDateString(),PersianDate));
                    break;
            }
            // Raises the control's own KeyDown so that host code can observe keys typed inside the
            // child boxes.
            base.OnKeyDown(e);
        }

        /// <summary>
        /// The date is captured before the calendar changes, because DateTime reads the boxes
        /// according to CalendarType. Re-assigning it afterwards rewrites the boxes in the new
        /// calendar. If configuration does not allow the change, CalendarType stays the same and
        /// the same date is simply written back.
        /// </summary>
        private void SwitchCalendar()
        {
            if (CalendarType == Calendar.Solar)
            {
                DateTime backup=DateTime;
                SaveDataInAppSettings("CalendarType", Calendar.Gregorian.ToString());
                DateTime = backup;
            }
            else if (CalendarType == Calendar.Gregorian)
            {
                DateTime backup = DateTime;
                SaveDataInAppSettings("CalendarType", Calendar.Solar.ToString());
                DateTime = backup;
            }            
        }

        /// <summary>
        /// Steps the field by x (+1 or -1). A year stepped below 1 resets to the current year in
        /// the active calendar, and years are capped at 9999. Months stay within 1..12, days never
        /// go below 1, and a day past the new month's length is clamped. The unpadded results are
        /// written back and then padded by DateText_Update.
        /// </summary>
        private void Date_Counter(MaskedTextBox txt, int x)
        {
            if (this.ReadOnlyDate)
                return;
            int day = Day;
            int month = Month;
            int year = Year;
            int MaxDayOfMonth;
            switch (txt.Name)
            {
                case "txtYear":
                    year += x;
                    if (year < 1)
                        year =(CalendarType == Calendar.Solar) ? ZalleNix.Utility.PersianDate.ThisYear : DateTime.Today.Year; 
                    else 
                        if (year > 9999)
                            year = 9999;
                    if (day > 28)
                    {
                        MaxDayOfMonth = GetMaxDayOfMonth(year, month);
                        if (day > MaxDayOfMonth)
                            day = MaxDayOfMonth;
                    }
                    break;
                case "txtMonth":
                    month += x;
                    if (month < 1)
                        month = 1;
                    else
                        if (month > 12)
                            month = 12;
                    if (year != 0 && day > 28)
                    {
                        MaxDayOfMonth = GetMaxDayOfMonth(year, month);
                        if (day > MaxDayOfMonth)
                            day = MaxDayOfMonth;
                    }
                    break;
                case "txtDay":
                    day += x;
                    if (day < 1)
                        day = 1;
                    if (year != 0 && day > 28)
                    {
                        MaxDayOfMonth = GetMaxDayOfMonth(year, month);
                        if (day > MaxDayOfMonth)
                            day = MaxDayOfMonth;
                    }
                    break;
            }

            txtDay.Text = day.ToString();
            txtMonth.Text = month.ToString();
            txtYear.Text = year.ToString();

            DateText_Update();
        }
        private int GetMaxDayOfMonth(int year, int month)
        {
            // Solar months 1 to 6 have 31 days, 7 to 11 have 30, and month 12 has 30 in a Persian
            // leap year and 29 otherwise.
            if (CalendarType == Calendar.Gregorian)
                return DateTime.DaysInMonth(year, month);
            PersianCalendar p = new PersianCalendar();
            if (month <= 6)
                return 31;
            if (month == 12)
                return p.IsLeapYear(year) ? 30 : 29;
            return 30;
        }
        #endregion                

        #region Component Designer generated code

        /// <summary>
        /// Disposes the container that owns the context menu, tooltip and error provider before the
        /// base control disposes its children.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the child controls. The masks accept digits only, with a space as the prompt
        /// character. The single context menu is attached to every child, so right-clicking
        /// anywhere offers today (F1), empty (F2), copy (Ctrl+C) and paste (Ctrl+V). The date panel
        /// is docked right and the button docked left, so the long-date label sits between them.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new Container();
            this.txtDay = new MaskedTextBox();
            this.ContextMenu1 = new ContextMenuStrip(this.components);
            this.mnuSetToday = new ToolStripMenuItem();
            this.mnuEmptyDate = new ToolStripMenuItem();
            this.toolStripSeparator1 = new ToolStripSeparator();
            this.mnuCopyDate = new ToolStripMenuItem();
            this.mnuPasteDate = new ToolStripMenuItem();
            this.txtMonth = new MaskedTextBox();
            this.txtYear = new MaskedTextBox();
            this.label1 = new Label();
            this.label2 = new Label();
            this.lblDateTime = new Label();
            this.pnlDate = new Panel();
            this.toolTip1 = new ToolTip(this.components);
            this.btnShowHide = new Button();
            this.errorProvider1 = new ErrorProvider(this.components);
            this.ContextMenu1.SuspendLayout();
            this.pnlDate.SuspendLayout();
            ((ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.SuspendLayout();
            // 
            // txtDay
            // 
            this.txtDay.Anchor = AnchorStyles.Right;
            this.txtDay.BorderStyle = BorderStyle.None;
            this.txtDay.ContextMenuStrip = this.ContextMenu1;
            this.txtDay.Location = new Point(63, 3);
            this.txtDay.Mask = "00";
            this.txtDay.Name = "txtDay";
            this.txtDay.PromptChar = ' ';
            this.txtDay.Size = new Size(19, 14);
            this.txtDay.TabIndex = 0;
            this.txtDay.TextAlign = HorizontalAlignment.Center;
            // 
            // ContextMenu1
            // 
            this.ContextMenu1.Font = new Font("Tahoma", 8F);
            this.ContextMenu1.Items.AddRange(new ToolStripItem[] {
            this.mnuSetToday,
            this.mnuEmptyDate,
            this.toolStripSeparator1,
            this.mnuCopyDate,
            this.mnuPasteDate});
            this.ContextMenu1.Name = "mnuSetToday";
            this.ContextMenu1.Size = new Size(155, 98);
            this.ContextMenu1.Text = "امروز";
            // 
            // mnuSetToday
            // 
            this.mnuSetToday.Font = new Font("Tahoma", 8F);
            this.mnuSetToday.Name = "mnuSetToday";
            this.mnuSetToday.ShortcutKeys = Keys.F1;
            this.mnuSetToday.Size = new Size(154, 22);
            this.mnuSetToday.Text = "امروز";
            this.mnuSetToday.Click += new EventHandler(this.mnuSetToday_Click);
            // 
            // mnuEmptyDate
            // 
            this.mnuEmptyDate.Name = "mnuEmptyDate";
            this.mnuEmptyDate.ShortcutKeys = Keys.F2;
            this.mnuEmptyDate.Size = new Size(154, 22);
            this.mnuEmptyDate.Text = "[خالی]";
            this.mnuEmptyDate.Click += new EventHandler(this.mnuEmptyDate_Click);
            // 
            // toolStripSeparator1
            // 
            this.toolStripSeparator1.Name = "toolStripSeparator1";
            this.toolStripSeparator1.Size = new Size(151, 6);
            // 
            // mnuCopyDate
            // 
            this.mnuCopyDate.Font = new Font("Tahoma", 8F);
            this.mnuCopyDate.Name = "mnuCopyDate";
            this.mnuCopyDate.ShortcutKeys = ((Keys)((Keys.Control | Keys.C)));
            this.mnuCopyDate.Size = new Size(154, 22);
            this.mnuCopyDate.Text = "کپی";
            this.mnuCopyDate.Click += new EventHandler(this.mnuCopyDate_Click);
            // 
            // mnuPasteDate
            // 
            this.mnuPasteDate.Name = "mnuPasteDate";
            this.mnuPasteDate.ShortcutKeys = ((Keys)((Keys.Control | Keys.V)));
            this.mnuPasteDate.Size = new Size(154, 22);
            this.mnuPasteDate.Text = "چسباندن";
            this.mnuPasteDate.Click += new EventHandler(this.mnuPasteDate_Click);
            // 
            // txtMonth
            // 
            this.txtMonth.Anchor = AnchorStyles.Right;
            this.txtMonth.BorderStyle = BorderStyle.None;
            this.txtMonth.ContextMenuStrip = this.ContextMenu1;
            this.txtMonth.Location = new Point(38, 3);
            this.txtMonth.Mask = "00";
            this.txtMonth.Name = "txtMonth";
            this.txtMonth.PromptChar = ' ';
            this.txtMonth.Size = new Size(20, 14);
            this.txtMonth.TabIndex = 1;
            this.txtMonth.TextAlign = HorizontalAlignment.Center;
            // 
            // txtYear
            // 
            this.txtYear.Anchor = AnchorStyles.Right;
            this.txtYear.BorderStyle = BorderStyle.None;
            this.txtYear.ContextMenuStrip = this.ContextMenu1;
            this.txtYear.Location = new Point(3, 3);
            this.txtYear.Mask = "0000";
            this.txtYear.Name = "txtYear";
            this.txtYear.PromptChar = ' ';
            this.txtYear.Size = new Size(30, 14);
            this.txtYear.TabIndex = 2;
            this.txtYear.TextAlign = HorizontalAlignment.Center;
            // 
            // label1
            // 
            this.label1.Anchor = AnchorStyles.Right;
            this.label1.BackColor = Color.Transparent;
            this.label1.ContextMenuStrip = this.ContextMenu1;
            this.label1.Location = new Point(31, 3);
            this.label1.Name = "label1";
            this.label1.Size = new Size(11, 12);
            this.label1.TabIndex = 1;
            this.label1.Text = "/";
            this.label1.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // label2
            // 
            this.label2.Anchor = AnchorStyles.Right;
            this.label2.BackColor = Color.Transparent;
            this.label2.ContextMenuStrip = this.ContextMenu1;
            this.label2.Location = new Point(56, 3);
            this.label2.Name = "label2";
            this.label2.Size = new Size(11, 12);
            this.label2.TabIndex = 0;
            this.label2.Text = "/";
            this.label2.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // lblDateTime
            // 
            this.lblDateTime.Anchor = ((AnchorStyles)(((AnchorStyles.Top | AnchorStyles.Bottom) | AnchorStyles.Left)));
            this.lblDateTime.BackColor = Color.Transparent;
            this.lblDateTime.ContextMenuStrip = this.ContextMenu1;
            this.lblDateTime.Location = new Point(14, 1);
            this.lblDateTime.Name = "lblDateTime";
            this.lblDateTime.RightToLeft = RightToLeft.Yes;
            this.lblDateTime.Size = new Size(120, 19);
            this.lblDateTime.TabIndex = 3;
            this.lblDateTime.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // pnlDate
            // 
            this.pnlDate.BackColor = Color.Transparent;
            this.pnlDate.Controls.Add(this.txtYear);
            this.pnlDate.Controls.Add(this.label2);
            this.pnlDate.Controls.Add(this.label1);
            this.pnlDate.Controls.Add(this.txtDay);
            this.pnlDate.Controls.Add(this.txtMonth);
            this.pnlDate.Dock = DockStyle.Right;
            this.pnlDate.Location = new Point(134, 0);
            this.pnlDate.Name = "pnlDate";
            this.pnlDate.Size = new Size(83, 21);
            this.pnlDate.TabIndex = 0;
            this.pnlDate.Paint += new PaintEventHandler(this.pnlDate_Paint);
            // 
            // toolTip1
            // 
            this.toolTip1.BackColor = Color.White;
            this.toolTip1.ForeColor = Color.FromArgb(0, 64, 64);
            this.toolTip1.IsBalloon = true;
            // 
            // btnShowHide
            // 
            this.btnShowHide.ContextMenuStrip = this.ContextMenu1;
            this.btnShowHide.Cursor = Cursors.Hand;
            this.btnShowHide.Dock = DockStyle.Left;
            this.btnShowHide.Font = new Font("Tahoma", 8F, FontStyle.Bold);
            this.btnShowHide.ForeColor = Color.FromArgb(255, 255, 255);
            this.btnShowHide.Location = new Point(0, 0);
            this.btnShowHide.Name = "btnShowHide";
            this.btnShowHide.RightToLeft = RightToLeft.Yes;
            this.btnShowHide.Size = new Size(13, 21);
            this.btnShowHide.TabIndex = 3;
            this.btnShowHide.TabStop = false;
            this.btnShowHide.Text = "-";
            this.btnShowHide.TextColor = Color.FromArgb(255, 255, 255);
            this.toolTip1.SetToolTip(this.btnShowHide, "پنهان");
            // 
            // errorProvider1
            // 
            this.errorProvider1.ContainerControl = this;
            // 
            // DatePicker
            // 
            this.AutoScaleDimensions = new SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.BackColor = Color.White;
            this.ContextMenuStrip = this.ContextMenu1;
            this.Controls.Add(this.btnShowHide);
            this.Controls.Add(this.lblDateTime);
            this.Controls.Add(this.pnlDate);
            this.Font = new Font("Tahoma", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(178)));
            this.Name = "DatePicker";
            this.Size = new Size(217, 21);
            this.BackColorChanged += new EventHandler(this.DatePicker_BackColorChanged);
            this.ForeColorChanged += new EventHandler(this.DatePicker_ForeColorChanged);
            this.ContextMenu1.ResumeLayout(false);
            this.pnlDate.ResumeLayout(false);
            this.pnlDate.PerformLayout();
            ((ISupportInitialize)(this.errorProvider1)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion
    }
}
