// Stands in for the Telerik UI for WinForms library (not served by any registry here):
// the theme component frmMain places on its form; the stand-in draws with the system colours.
using System.ComponentModel;

namespace Telerik.WinControls.Themes
{
    public class FluentDarkTheme : Component
    {
    }
}
