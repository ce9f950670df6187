/*
 * Zoom targets: four corners, everything, or the label field, each with display text. The member
 * order differs from PickPoint, so equal names do not share integer values.
 */
using System.ComponentModel;

namespace EasyRaster.WF
{
    public enum ZoomRegion
    {
        [Description("Zoom links oben")]
        LeftTop,
        [Description("Zoom links unten")]
        LeftBottom,
        [Description("Zoom rechts oben")]
        RightTop,
        [Description("Zoom rechts unten")]
        RightBottom,
        [Description("Zoom alles")]
        All,
        [Description("Schriftfeldzoom")]
        Label,

    }
}
