using System;

namespace Win32Types {
    // Provides access to various Win32 structure, enum, and
    // interface types that are used by the FileDialogs code.
    internal struct WINDOWPOS
    {
        /// HWND->HWND__*
        public System.IntPtr hwnd;

        /// HWND->HWND__*
        public System.IntPtr hwndAfter;

        /// int
        public int x;

        /// int
        public int y;

        /// int
        public int cx;

        /// int
        public int cy;

        /// UINT->unsigned int
        public uint flags;
        /// <summary>
        /// The format is "x:y:cx:cy:flags", with flags shown by their SWP_Flags names, for example
        /// "10:20:300:200:" followed by the flag names.
        /// </summary>
        public override string ToString()
        {
            return x.ToString() + ":" + y.ToString() + ":" + cx.ToString() + ":" + cy.ToString() + ":" +
                                                     ((SWP_Flags)flags).ToString();
        }
    }

}
