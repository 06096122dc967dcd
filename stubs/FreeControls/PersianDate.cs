// Stands in for the FreeControls Persian date picker library: its PersianDate value type, written
// from the program's callers. The date work is done by System.Globalization.PersianCalendar.
using System;
using System.ComponentModel;
using System.Globalization;

namespace FreeControls
{
    /// <summary>
    /// A Persian (solar hijri) day. A class, not a structure: callers write
    /// dtp.Value.Year = ..., dtp.Value.Month = ..., dtp.Value.Day = ... and expect the picker's
    /// own value to change. Year, Month and Day are plain fields, checked only when the date is
    /// used (AddDays), so they may pass through an invalid day while being set one by one.
    /// Serializable, and convertible from "yyyy/MM/dd" text, so a form's resources can hold one.
    /// </summary>
    [Serializable]
    [TypeConverter(typeof(PersianDateConverter))]
    public class PersianDate
    {
        private static readonly PersianCalendar calendar = new PersianCalendar();

        private int year;
        private int month;
        private int day;

        [field: NonSerialized]
        internal event EventHandler Changed;

        internal PersianDate(int year, int month, int day)
        {
            this.year = year;
            this.month = month;
            this.day = day;
        }

        internal PersianDate(DateTime dateTime)
            : this(calendar.GetYear(dateTime), calendar.GetMonth(dateTime), calendar.GetDayOfMonth(dateTime))
        {
        }

        public int Year
        {
            get { return year; }
            set { year = value; OnChanged(); }
        }

        public int Month
        {
            get { return month; }
            set { month = value; OnChanged(); }
        }

        public int Day
        {
            get { return day; }
            set { day = value; OnChanged(); }
        }

        /// <summary>
        /// A new date the given number of days later (earlier when negative); this one is left as
        /// it is. Throws ArgumentOutOfRangeException when Year/Month/Day is not a real Persian day.
        /// </summary>
        public PersianDate AddDays(double days)
        {
            return new PersianDate(calendar.ToDateTime(year, month, day, 0, 0, 0, 0).AddDays(days));
        }

        /// <summary>
        /// "yyyy/MM/dd", e.g. "1403/01/05", the form the program stores and compares dates in.
        /// </summary>
        public override string ToString()
        {
            return string.Format(CultureInfo.InvariantCulture, "{0:D4}/{1:D2}/{2:D2}", year, month, day);
        }

        public static implicit operator PersianDate(DateTime dateTime)
        {
            return new PersianDate(dateTime);
        }

        /// <summary>
        /// Reads yyyy/M/d or yyyy/MM/dd naming a real Persian day.
        /// </summary>
        internal static bool TryParse(string text, out PersianDate date)
        {
            date = null;
            if (text == null)
                return false;
            string[] parts = text.Trim().Split('/');
            int y, m, d;
            if (parts.Length != 3 || parts[0].Length != 4 || parts[1].Length < 1 || parts[1].Length > 2 || parts[2].Length < 1 || parts[2].Length > 2
                || !int.TryParse(parts[0], NumberStyles.None, CultureInfo.InvariantCulture, out y)
                || !int.TryParse(parts[1], NumberStyles.None, CultureInfo.InvariantCulture, out m)
                || !int.TryParse(parts[2], NumberStyles.None, CultureInfo.InvariantCulture, out d))
                return false;
            if (y < 1 || y > 9378 || m < 1 || m > 12 || d < 1)
                return false;
            try
            {
                if (d > calendar.GetDaysInMonth(y, m))
                    return false;
                calendar.ToDateTime(y, m, d, 0, 0, 0, 0);
            }
            catch (ArgumentOutOfRangeException) { return false; }
            date = new PersianDate(y, m, d);
            return true;
        }

        private void OnChanged()
        {
            EventHandler handler = Changed;
            if (handler != null)
                handler(this, EventArgs.Empty);
        }
    }
}
