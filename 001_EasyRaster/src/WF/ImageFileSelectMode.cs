/*
 * Three ways of choosing image files: single, directory or spooler.
 */
using System;

namespace EasyRaster.WF
{
    public enum ImageFileSelectMode
    {
        Single,
        Directory,
        Spooler,
    }
}
