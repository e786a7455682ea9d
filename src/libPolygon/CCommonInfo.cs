/*
 * Holds the four colors used for polygon edges and name labels, chosen by enabled and selected
 * state.
 */
using System.Drawing;

namespace libPolygon
{
    class CCommonInfo
    {
        internal static Color COLOR_ACTIVATED_LINE = Color.Blue;
        internal static Color COLOR_UNACTIVATED_LINE = Color.White;
        internal static Color COLOR_DISABLED_ACTIVATED_LINE = Color.DarkBlue;
        internal static Color COLOR_DISABLED_UNACTIVATED_LINE = Color.Gray;
    }
}
