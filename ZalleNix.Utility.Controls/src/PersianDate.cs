using System;
using System.Globalization;

namespace ZalleNix.Utility
{
    /// <summary>
    /// Persian (solar hijri) date helpers. Dates are written "yyyy/MM/dd" with Latin digits; the
    /// conversion is done by System.Globalization.PersianCalendar.
    /// </summary>
    public static class PersianDate
    {
        private static readonly PersianCalendar calendar = new PersianCalendar();

        private static readonly string[] monthNames = {
            "فروردین", "اردیبهشت", "خرداد", "تیر", "مرداد", "شهریور",
            "مهر", "آبان", "آذر", "دی", "بهمن", "اسفند"
        };

        // Indexed by DayOfWeek, which starts at Sunday.
        private static readonly string[] dayNames = {
            "یکشنبه", "دوشنبه", "سه‌شنبه", "چهارشنبه", "پنجشنبه", "جمعه", "شنبه"
        };

        /// <summary>
        /// The current Persian year, e.g. 1403.
        /// </summary>
        public static int ThisYear
        {
            get { return calendar.GetYear(DateTime.Now); }
        }

        /// <summary>
        /// Today as a Persian date, "yyyy/MM/dd".
        /// </summary>
        public static string NowDate
        {
            get { return GetShortPersianDate(DateTime.Now); }
        }

        /// <summary>
        /// Converts a Persian date written yyyy/M/d or yyyy/MM/dd to the Gregorian DateTime at
        /// midnight. Throws FormatException or ArgumentOutOfRangeException when the text is not
        /// such a date.
        /// </summary>
        public static DateTime GetDateTime(string persianDate)
        {
            int year, month, day;
            if (!TrySplit(persianDate, out year, out month, out day))
                throw new FormatException("Not a Persian date in yyyy/MM/dd form: " + persianDate);
            return calendar.ToDateTime(year, month, day, 0, 0, 0, 0);
        }

        /// <summary>
        /// The Persian date of the given day, "yyyy/MM/dd", e.g. 2025-03-20 gives "1403/12/30".
        /// </summary>
        public static string GetShortPersianDate(DateTime dateTime)
        {
            return string.Format("{0:D4}/{1:D2}/{2:D2}", calendar.GetYear(dateTime), calendar.GetMonth(dateTime), calendar.GetDayOfMonth(dateTime));
        }

        /// <summary>
        /// The written form of a Persian date: weekday, day, month name and the four-digit year,
        /// e.g. "1403/12/30" gives "پنجشنبه 30 اسفند 1403". The year is always the last five
        /// characters (a space and four digits), which DatePicker cuts off for its label.
        /// </summary>
        public static string GetLongPersianDate(string persianDate)
        {
            DateTime dateTime = GetDateTime(persianDate);
            return string.Format("{0} {1} {2} {3:D4}",
                dayNames[(int)calendar.GetDayOfWeek(dateTime)],
                calendar.GetDayOfMonth(dateTime),
                monthNames[calendar.GetMonth(dateTime) - 1],
                calendar.GetYear(dateTime));
        }

        /// <summary>
        /// True for yyyy/M/d or yyyy/MM/dd naming a real Persian day: month 1 to 12, and a day
        /// within that month's length in that year (Esfand has 30 days only in leap years).
        /// </summary>
        public static bool Validate_PersianDate(string persianDate)
        {
            int year, month, day;
            if (!TrySplit(persianDate, out year, out month, out day))
                return false;
            if (year < 1 || year > 9378 || month < 1 || month > 12 || day < 1)
                return false;
            try
            {
                if (day > calendar.GetDaysInMonth(year, month))
                    return false;
                calendar.ToDateTime(year, month, day, 0, 0, 0, 0);
                return true;
            }
            catch (ArgumentOutOfRangeException) { return false; }
        }

        /// <summary>
        /// Splits "yyyy/M/d": exactly three parts, a four-digit year, one or two digits for the
        /// month and for the day. Range is not checked here.
        /// </summary>
        private static bool TrySplit(string persianDate, out int year, out int month, out int day)
        {
            year = month = day = 0;
            if (persianDate == null)
                return false;
            string[] parts = persianDate.Split('/');
            if (parts.Length != 3 || !IsDigits(parts[0], 4, 4) || !IsDigits(parts[1], 1, 2) || !IsDigits(parts[2], 1, 2))
                return false;
            year = int.Parse(parts[0], CultureInfo.InvariantCulture);
            month = int.Parse(parts[1], CultureInfo.InvariantCulture);
            day = int.Parse(parts[2], CultureInfo.InvariantCulture);
            return true;
        }

        private static bool IsDigits(string text, int minLength, int maxLength)
        {
            if (text.Length < minLength || text.Length > maxLength)
                return false;
            foreach (char c in text)
                if (c < '0' || c > '9')
                    return false;
            return true;
        }
    }
}
