// Stands in for the FreeControls Persian date picker library: lets a form's .resx hold a
// PersianDate as plain "yyyy/MM/dd" text (read back through TypeDescriptor.GetConverter).
using System;
using System.ComponentModel;
using System.Globalization;

namespace FreeControls
{
    public class PersianDateConverter : TypeConverter
    {
        public override bool CanConvertFrom(ITypeDescriptorContext context, Type sourceType)
        {
            return sourceType == typeof(string) || base.CanConvertFrom(context, sourceType);
        }

        public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType)
        {
            return destinationType == typeof(string) || base.CanConvertTo(context, destinationType);
        }

        public override object ConvertFrom(ITypeDescriptorContext context, CultureInfo culture, object value)
        {
            string text = value as string;
            if (text == null)
                return base.ConvertFrom(context, culture, value);
            PersianDate date;
            if (!PersianDate.TryParse(text, out date))
                throw new FormatException("Not a Persian date in yyyy/MM/dd form: " + text);
            return date;
        }

        public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, Type destinationType)
        {
            if (destinationType == typeof(string) && value is PersianDate)
                return value.ToString();
            return base.ConvertTo(context, culture, value, destinationType);
        }
    }
}
