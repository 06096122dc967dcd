// Stands in for the FreeControls Persian date picker library: its PersianDateTimePicker control,
// written from the program's callers. It shows Value as "yyyy/MM/dd" in an up/down box; the user
// types a date (taken when the box is left) or steps it a day at a time with the arrows, the
// Up/Down keys or the mouse wheel.
using System;
using System.Windows.Forms;

namespace FreeControls
{
    public class PersianDateTimePicker : UserControl
    {
        private readonly DateUpDown editor;
        private PersianDate value;

        public PersianDateTimePicker()
        {
            editor = new DateUpDown(this);
            editor.Dock = DockStyle.Fill;
            Controls.Add(editor);
            Value = DateTime.Today;
        }

        /// <summary>
        /// Returns the picker's own PersianDate, so setting Value.Year, .Month or .Day changes
        /// the picker's date (and its text).
        /// </summary>
        public PersianDate Value
        {
            get { return value; }
            set
            {
                if (this.value != null)
                    this.value.Changed -= Value_Changed;
                this.value = value;
                if (value != null)
                    value.Changed += Value_Changed;
                editor.ShowValue();
            }
        }

        private void Value_Changed(object sender, EventArgs e)
        {
            editor.ShowValue();
        }

        private void Step(int days)
        {
            try
            {
                Value = value == null ? (PersianDate)DateTime.Today : value.AddDays(days);
            }
            catch (ArgumentOutOfRangeException)
            {
                // The fields do not form a real day, or the step leaves the calendar's range.
            }
        }

        private class DateUpDown : UpDownBase
        {
            private readonly PersianDateTimePicker owner;

            public DateUpDown(PersianDateTimePicker owner)
            {
                this.owner = owner;
            }

            internal void ShowValue()
            {
                UpdateEditText();
            }

            public override void UpButton()
            {
                if (UserEdit)
                    ValidateEditText();
                owner.Step(1);
            }

            public override void DownButton()
            {
                if (UserEdit)
                    ValidateEditText();
                owner.Step(-1);
            }

            protected override void UpdateEditText()
            {
                ChangingText = true;
                Text = owner.value == null ? "" : owner.value.ToString();
                ChangingText = false;
                UserEdit = false;
            }

            /// <summary>
            /// Typed text that names a real Persian day becomes the value; anything else is put
            /// back to the current value.
            /// </summary>
            protected override void ValidateEditText()
            {
                PersianDate date;
                if (PersianDate.TryParse(Text, out date))
                    owner.Value = date;
                else
                    UpdateEditText();
            }
        }
    }
}
