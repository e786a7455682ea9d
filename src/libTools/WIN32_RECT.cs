/*
 * Four consecutive signed 32-bit edges with byte packing, laid out in order for marshaling to
 * native RECT parameters.
 */
using System;
using System.Runtime.InteropServices;

namespace libTools
{
    /// <summary>
    /// Windows API RECT structure.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 1)]
    public struct WIN32_RECT
    {
        public Int32 left;
        public Int32 top;
        public Int32 right;
        public Int32 bottom;
    }
}
