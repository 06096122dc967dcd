/*
 * Names five mask kinds, numbered zero to four in declaration order.
 */
using System.Windows.Forms;
using ZalleNix.Utility;
using ZalleNix;

namespace ZalleNix.Utility.Controls
{
    public enum MaskType
    {
        /// <summary>
        /// Value zero, so an unassigned MaskType is IntegerMask, not None.
        /// </summary>
        IntegerMask,
        IdentityMask,
        CurrencyMask,
        FloatMask,
        None,
    }
}
