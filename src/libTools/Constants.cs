/*
 * Holds the Unix epoch as a DateTime whose Kind is Unspecified.
 */
using System;

namespace libTools
{
    public class Constants
    {
        public readonly static DateTime BaseTime = new DateTime(1970, 1, 1, 00, 0, 0);
    }
}
