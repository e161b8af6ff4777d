/*
 * Shared values for the program: for each of the 64-bit and 32-bit express database installers a
 * download address, a file name and a folder name, plus a registry key path, a colour, a support
 * address, the license file name, authorisation values, a log folder and a list of login names.
 */
using System.Collections.Generic;
using System.Drawing;

namespace Utility
{
    public static class Costanti
    {
        #region SQLEXPRESS x64
        /// <summary>
        /// Each installer uses three values: the address it is downloaded from, the file name it is
        /// saved under, and that same name without the .exe extension.
        /// </summary>
        public const string SQLEXPRX64 = @"http://download.microsoft.com/download/E/A/E/EAE6F7FC-767A-4038-A954-49B8B05D04EB/Express%2064BIT/SQLEXPR_x64_ENU.exe";
        public const string SQLEXPRESS_x64 = "SQLEXPR_x64_ENU.exe";
        public const string SQLEXPRESS_x64_Path = "SQLEXPR_x64_ENU";
        #endregion
        #region SQLEXPRESS x86
        public const string SQLEXPRX86 = @"http://download.microsoft.com/download/E/A/E/EAE6F7FC-767A-4038-A954-49B8B05D04EB/Express%2032BIT/SQLEXPR_x86_ENU.exe";
        public const string SQLEXPRESS_x86 = "SQLEXPR_x86_ENU.exe";
        public const string SQLEXPRESS_x86_Path = "SQLEXPR_x86_ENU";
        #endregion
        public const string SQLRegistryKey = @"SOFTWARE\Microsoft\Microsoft SQL Server\120\SQLServer2014\CurrentVersion";
        public static Color TalreDorColor = Color.FromArgb(255, 207, 132);
        public const string EmailSupporto = "supporto@assistenza.example";
        public static string LicXml = "Lic2.xml";
        public const string CODAUTH = "3962";
        public const string PWDAUTH = "<PWDAUTH>";

        public const string logDir = @"\webservices\";
        /// <summary>
        /// LOGINAUTH, LicXml and TalreDorColor are static fields rather than constants, so any code
        /// can change them at run time; the list is one shared instance for every caller.
        /// </summary>
        public static List<string>  LOGINAUTH = new List<string>() {"TalreDor", "WinView" , "WinCogeLogs", "WincogeHost"};
    }
}
