/*
 * Rotation choices in quarter turns: 0, 90, 180 or 270.
 */
namespace EasyRaster.WF
{
    public enum RotateType
    {
        Rotate0,
        Rotate90,
        Rotate180,
        Rotate270,
    }
}
