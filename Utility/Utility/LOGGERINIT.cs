/*
 * Holds the process-wide logger and version that other static classes share.
 */
using System;

namespace Utility
{
    public static class LOGGERINIT
    {
        public static Version Version;
        public static Extensions.Logger myLogger = new Extensions.Logger();
    }
}
