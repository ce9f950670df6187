/*
 * Yes/No options whose Description attributes supply display text for list controls.
 */
using System.ComponentModel;

namespace EasyRaster.WF
{
    public enum BooleanValue
    {
        [Description("Ja")]
        Yes,
        [Description("Nein")]
        No
    }


}
