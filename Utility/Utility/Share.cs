/*
 * Serializable record of one Windows share as reported by WMI's Win32_Share class; Util.ListShares
 * sets all four properties from the string form of each WMI value.
 */
using System;
using System.IO;
using System.Management;
using System.Windows.Forms;

namespace Utility
{
    [Serializable]
    public class Share
    {
        public string Name
        {
            get;
            set;
        }
        public string Description
        {
            get;
            set;
        }
        public string Path
        {
            get;
            set;
        }
        public string Type
        {
            get;
            set;
        }
    }
}
