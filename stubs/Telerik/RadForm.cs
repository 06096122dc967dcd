// Stands in for the Telerik UI for WinForms library (not served by any registry here):
// RadForm is a plain Form, so the Form events and the Dispose override of frmMain work as with any form.
using System.ComponentModel;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class RadForm : Form, ISupportInitialize
    {
        public RootRadElement RootElement { get; } = new RootRadElement();
        public string ThemeName { get; set; }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
