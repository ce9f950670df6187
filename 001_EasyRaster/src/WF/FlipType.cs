/*
 * Selects one of two flip directions, horizontal or vertical.
 */
namespace EasyRaster.WF
{
    public enum FlipType
    {
        Horizontal,
        Vertical,
    }
}
