/*
 * Five reference positions, four corners and the middle, each with a Description used as display
 * text in list controls.
 */
using System.ComponentModel;

namespace EasyRaster.WF
{
    public enum PickPoint
    {
        [Description("links oben")]
        LeftTop,
        [Description("rechts oben")]
        RightTop,
        [Description("links unten")]
        LeftBottom,
        [Description("rechts unten")]
        RightBottom,
        [Description("mittig")]
        Middle,
    }
}
