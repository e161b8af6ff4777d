using System;
using System.Drawing;
using System.IO;
using System.Linq;

namespace Utility
{
    /// <summary>
    /// Reads the icons embedded in this assembly, found by the end of their manifest name. Gives
    /// null when the icon is not there.
    /// </summary>
    public class DummyClass
    {
        public Icon getIcon(string name)
        {
            var asm = GetType().Assembly;
            string res = asm.GetManifestResourceNames().FirstOrDefault(x => x.EndsWith("." + name, StringComparison.OrdinalIgnoreCase));
            if (res == null) return null;
            using (Stream s = asm.GetManifestResourceStream(res))
            {
                return new Icon(s);
            }
        }
    }
}
