/*
 * Static helpers for installing and licensing the program on Windows. They query WMI for shares,
 * accounts, groups, network addresses and hardware serials, read and write the data-folder path in
 * the registry, and read connection strings and the license file from that folder. DirTxtLegge is
 * the hub: MasterCs, DittaEsempioCs, PermissionWrite, LeggiLicenze and readLic2xml all build their
 * paths from the folder it returns. Many methods catch exceptions, log them or drop them, and
 * return an empty list, empty string, false or null, so callers see failure only through that
 * value.
 */
using Extensions;
using Microsoft.VisualBasic;
using Microsoft.Win32;
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Management;
using System.Net.NetworkInformation;
using System.Net.Sockets;
using System.Security.AccessControl;
using System.Security.Principal;
using System.Text;
using System.Threading;
using System.Windows.Forms;

namespace Utility
{
    public class Util
    {
        /// <summary>
        /// Copied once, when the class is first used; replacing LOGGERINIT.myLogger later does not
        /// change the logger these methods use, except TestFolderArchivi and ErroreDiRete, which
        /// read LOGGERINIT.myLogger directly.
        /// </summary>
        private static Extensions.Logger mylogger = LOGGERINIT.myLogger;
        /// <summary>
        /// Key under HKLM where DirTxtScrive writes and DirTxtLegge reads the data-folder path,
        /// stored in the value named by ValueName.
        /// </summary>
        private const string SubKey = @"SOFTWARE\WinCoge Evolution\TalreDor";
        private const string ValueName = "DirTxt";

        /// <summary>
        /// Returns every share that WMI reports. If reading any share throws, the error is logged
        /// and only the shares collected before it are returned.
        /// </summary>
        public static List<Share> ListShares()
        {
            var shares = new List<Share>();
            try
            {
                ManagementObjectSearcher query = new ManagementObjectSearcher("select * from win32_Share");
                foreach (ManagementObject _share in query.Get())
                {
                    Share s = new Share();
                    s.Name = _share["Name"].ToString();
                    s.Description = _share["Description"].ToString();
                    s.Path = _share["Path"].ToString();
                    s.Type = _share["Type"].ToString();
                    shares.Add(s);
                }

            }
            catch (Exception ex)
            {
                mylogger.Error(ex);
            }

            return shares;
        }
        /// <summary>
        /// Only paths that start with two backslashes can be true; for those the answer is the
        /// DriveType of the path root, so a mapped letter such as Z:\ returns false. Null input
        /// throws inside the try and is logged, giving false.
        /// </summary>
        public static bool IsNetworkPath(string path)
        {
            var result = false;
            try
            {
                if (path.StartsWith(@"\\"))
                {
                    // Because this is set first, a UNC path whose DriveInfo construction throws is
                    // still reported as a network path.
                    result = true;
                    DriveInfo di = new DriveInfo(Path.GetPathRoot(path));
                    result = di.DriveType == DriveType.Network;
                }
            }
            catch (Exception ex)
            {
                mylogger.Error(ex);
            }
            return result;

        }
        /// <summary>
        /// Reads the OSArchitecture text of the first Win32_OperatingSystem instance as WMI reports
        /// it; unlike OSx64 it returns a string and lets WMI exceptions reach the caller.
        /// </summary>
        public static string GetOSArchitecture()
        {
            using (ManagementObjectSearcher searcher = new ManagementObjectSearcher(new WqlObjectQuery("SELECT OSArchitecture FROM Win32_OperatingSystem")))
            {
                using (ManagementObjectCollection col = searcher.Get())
                {
                    using (ManagementObjectCollection.ManagementObjectEnumerator enumerator = col.GetEnumerator())
                    {
                        enumerator.MoveNext();
                        return (string)enumerator.Current.GetPropertyValue("OSArchitecture");
                    }
                }
            }
        }
        public static bool OSx64()
        {
            return (Environment.Is64BitOperatingSystem);
        }

        /// <summary>
        /// Collects the IPv4 addresses of interfaces of the given type whose status is Up; IPv6
        /// addresses are skipped. Any exception is dropped and the addresses gathered so far are
        /// returned, so the array is never null but may be empty.
        /// </summary>
        private static string[] GetAllLocalIP(NetworkInterfaceType _type)
        {
            List<string> _IPAddrList = new List<string>();
            try
            {
                foreach (NetworkInterface item in NetworkInterface.GetAllNetworkInterfaces())
                {
                    if (item.NetworkInterfaceType == _type && item.OperationalStatus == OperationalStatus.Up)
                    {
                        foreach (UnicastIPAddressInformation ip in item.GetIPProperties().UnicastAddresses)
                        {
                            if (ip.Address.AddressFamily == AddressFamily.InterNetwork)
                            {
                                _IPAddrList.Add(ip.Address.ToString());
                            }
                        }
                    }
                }
            }
            catch (Exception)
            {

            }
            return _IPAddrList.ToArray();
        }
        /// <summary>
        /// Builds a label with the Ethernet group first and the wireless group second. Each group
        /// carries its prefix and is comma-joined with JoinS, and a group with no addresses is left
        /// out. For example, two Ethernet addresses a and b and one wireless address c give
        /// ETH:a,bWFH:c. No interfaces gives an empty string.
        /// </summary>
        public static string GetLocalIPAddress()
        {
            var Localip = string.Empty;
            string[] _IPAddrEth = GetAllLocalIP(NetworkInterfaceType.Ethernet);
            if (_IPAddrEth != null && _IPAddrEth.Length > 0)
            {
                Localip = "ETH:" + _IPAddrEth.JoinS(",");
            }
            string[] _IPAddrWifi = GetAllLocalIP(NetworkInterfaceType.Wireless80211);
            if (_IPAddrWifi != null && _IPAddrWifi.Length > 0)
            {
                Localip += "WFH:" + _IPAddrWifi.JoinS(",");
            }
            return Localip.Trim();
        }
       
        /// <summary>
        /// True when some share's Path equals folderName exactly. The comparison is ordinal and
        /// case-sensitive and trailing backslashes must match, so C:\Data and c:\data\ do not
        /// match.
        /// </summary>
        public static bool IsShared(string folderName)
        {
            bool result = false;
            try
            {
                result = ListShares().FirstOrDefault(x => x.Path == folderName) != null;

            }
            catch (Exception ex)
            {
                mylogger.Error(ex);
            }
            return result;
        }
        /// <summary>
        /// Returns the full paths of the immediate subdirectories of folderName, not its shares. A
        /// missing or unreadable folder is logged and gives an empty array.
        /// </summary>
        public static string[] DirectoryShares(string folderName)
        {
            var result = new string[] { };
            try
            {
                result = Directory.GetDirectories(folderName);

            }
            catch (Exception ex)
            {
                mylogger.Error(ex);
            }
            return result;
        }
        /// <summary>
        /// Returns the elevation state of the current process from UacHelper.IsProcessElevated, the
        /// same check isAdmin makes first.
        /// </summary>
        public static bool uacEnabled()
        {
            UacHelper uacObj = new UacHelper();
            return uacObj.IsProcessElevated();
        }
        /// <summary>
        /// True if the process is elevated. Otherwise it is true if the current user name appears
        /// in the local Administrators group as listed by GetUsers(machine, group). The name match
        /// is exact and case-sensitive, and any exception gives false.
        /// </summary>
        public static bool isAdmin()
        {
            bool IsAdminRights = false;
            try
            {
                using (WindowsIdentity WI = WindowsIdentity.GetCurrent())
                {
                    WindowsPrincipal WP = new WindowsPrincipal(WI);
                    UacHelper uacObj = new UacHelper();
                    if (uacObj.IsProcessElevated())
                    {
                        IsAdminRights = true;
                    }
                    else
                    {
                        IsAdminRights = (GetUsers(Environment.MachineName, "Administrators").Find(delegate (string x) { return x == Environment.UserName; }) != null);

                    }
                }
            }
            catch (Exception)
            {
            }
            return IsAdminRights;
        }
        /// <summary>
        /// Strips every trailing backslash and then adds exactly one, so C:\Data\\ and C:\Data both
        /// become C:\Data\. An empty string stays empty, and PermissionWrite then tests a relative
        /// TempFolder in the current directory.
        /// </summary>
        private static string WithTrailingBackslash(string s)
        {
            if (s.Length > 0)
            {
                while (s.RightStr(1) == @"\")
                { s = s.LeftStr(s.Length - 1); }; s += @"\"; return s;
            }
            return "";
        }
        /// <summary>
        /// Tests write access to the data folder by creating and then deleting a TempFolder
        /// subfolder. Any exception, including one from the delete, gives false. An existing empty
        /// TempFolder is removed too; one with contents makes Directory.Delete throw, so the result
        /// is false.
        /// </summary>
        public static bool PermissionWrite()
        {
            var cdb = WithTrailingBackslash(DirTxtLegge());
            try
            {
                Directory.CreateDirectory(cdb + @"TempFolder");
                if (Directory.Exists(cdb + @"TempFolder"))
                {
                    Directory.Delete(cdb + @"TempFolder");
                }
                return true;
            }
            catch (Exception)
            {
                return false;
            }

        }
        /// <summary>
        /// Returns the first line of db.ini in the data folder, or of dbcloud.ini when the setting
        /// is "SI". An empty file gives an empty string, and a missing file throws to the caller.
        /// </summary>
        public static string MasterCs()
        {
            var a_File = DirTxtLegge() + @"\db.ini";
            // The GeneralCls.DaNoiCloud setting, read here since Utility cannot reference GeneralCls.
            if (Interaction.GetSetting("TalreDor", "DaNoi", "Cloud", "") == "SI")
            {
                a_File = DirTxtLegge() + @"\dbcloud.ini";
            }
            // The whole file is read only to test whether it is empty; a non-empty file is read a
            // second time to take its first line.
            string textR = File.ReadAllText(a_File);
            if (textR.Length > 0)
            {
                textR = File.ReadAllLines(a_File)[0];
            }
            return textR;
        }
        /// <summary>
        /// Lists database names from sys.databases over the connection string from MasterCs. Any
        /// failure, including a missing db.ini inside MasterCs, returns null rather than an empty
        /// list, so callers must check for null.
        /// </summary>
        public static List<string> DatabasesInMaster()
        {
            List<string> databases = null;
            try
            {
                using (SQLServer sQlServer = new SQLServer(MasterCs()))
                {
                    string Sql = "select name from sys.databases;";
                    databases = sQlServer.executeQuery(Sql).ConvertToList();
                }
            }
            catch (Exception)
            {
            }
            return databases;
        }
        /// <summary>
        /// Always uses db.ini, whatever cloud setting MasterCs honours. It adds a semicolon if the
        /// first line lacks one and then appends the database name, so Server=x becomes
        /// Server=x;Database=DITTAESEMPIO.DIT;. An empty file returns an empty string, and a
        /// missing file throws.
        /// </summary>
        public static string DittaEsempioCs()
        {
            var a_File = DirTxtLegge() + @"\db.ini";
            string textR = File.ReadAllText(a_File);
            if (textR.Length > 0)
            {
                textR = File.ReadAllLines(a_File)[0];
                if (textR.RightStr(1) != ";") { textR += ";"; }
                return textR + "Database=DITTAESEMPIO.DIT;";
            }
            return "";
        }
        /// <summary>
        /// Adds an allow rule that gives the World SID (Everyone) full control of the folder,
        /// inherited by files and subfolders. NoPropagateInherit limits that inheritance to the
        /// immediate children. Failure, for example without the right to change the ACL, is logged
        /// and gives false.
        /// </summary>
        public static bool GrantAccess(string fullPath)
        {
            bool result = false;
            try
            {
                DirectoryInfo dInfo = new DirectoryInfo(fullPath);
                DirectorySecurity dSecurity = dInfo.GetAccessControl();
                dSecurity.AddAccessRule(new FileSystemAccessRule(new SecurityIdentifier(WellKnownSidType.WorldSid, null), FileSystemRights.FullControl, InheritanceFlags.ObjectInherit | InheritanceFlags.ContainerInherit, PropagationFlags.NoPropagateInherit, AccessControlType.Allow));
                dInfo.SetAccessControl(dSecurity);
                result = true;
            }
            catch (Exception ex)
            {
                mylogger.Error(ex);
            }
            return result;
        }
        /// <summary>
        /// Writes the path to both the 64-bit and 32-bit HKLM views, so DirTxtLegge finds it in
        /// either view. Each view is tried in its own try: registry exceptions become warnings,
        /// success in either view counts, and the error is logged only when both fail.
        /// </summary>
        public static void DirTxtScrive(string valore)
        {
            bool ok = false;

            // Native 64-bit registry view
            try
            {
                using (var baseKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64))
                using (var k = baseKey.CreateSubKey(SubKey))
                {
                    k.SetValue(ValueName, valore, RegistryValueKind.String);
                    ok = true;
                }
            }
            catch (Exception ex) { mylogger.Warn("Scrittura HKLM 64 fallita: " + ex.Message); }

            // 32-bit registry view
            try
            {
                using (var baseKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry32))
                using (var k = baseKey.CreateSubKey(SubKey))
                {
                    k.SetValue(ValueName, valore, RegistryValueKind.String);
                    ok = true;
                }
            }
            catch (Exception ex) { mylogger.Warn("Scrittura HKLM 32 fallita: " + ex.Message); }

            // Writing HKLM needs an elevated process; without it both attempts fail, this error is
            // logged and the method returns without throwing.
            if (!ok)
            {
                mylogger.Error("Impossibile scrivere DirTxt in HKLM (serve esecuzione elevata/UAC). Valore: " + valore);
                return;
            }
            mylogger.Trace("DirTxt scritto in HKLM (64/32): " + valore);
        }
        /// <summary>
        /// Reads MessaggioBenvenuto from HKCU\Software\TalreDor\Cartelle, a different key from the
        /// one DirTxtLegge reads. It returns null when either key or the value is missing, or when
        /// the value is not a string.
        /// </summary>
        public static string FrmBenvenutoLegge()
        {
            string result = null;
            using (RegistryKey hKey = Registry.CurrentUser.OpenSubKey(@"Software\TalreDor"))
            {
                if (hKey != null)
                {
                    using (RegistryKey remKey = hKey.OpenSubKey(@"Cartelle"))
                    {
                        if (remKey != null)
                        {
                            result = remKey.GetValue("MessaggioBenvenuto") as string;
                        }
                    }
                }
            }
            return result;
        }

        /// <summary>
        /// Apre un documento, una cartella o un indirizzo web col programma che il sistema gli associa.
        /// Su Unix lo passa a xdg-open (Mono non ce lo passa), col percorso scritto con '/' invece dei '\'
        /// del programma; come su Windows un file che non c'è dà errore e "www." è un indirizzo web.
        /// </summary>
        public static void ApriConSistema(string percorso)
        {
            if (Environment.OSVersion.Platform != PlatformID.Unix) { System.Diagnostics.Process.Start(percorso); return; }
            string nome = percorso.StartsWith("www.") ? "http://" + percorso : percorso.Replace('\\', '/');
            // Any name containing a colon, such as the prefixed web address, skips the existence
            // check and goes straight to xdg-open.
            if (!nome.Contains(":") && !File.Exists(nome) && !Directory.Exists(nome)) throw new FileNotFoundException("Impossibile trovare il file specificato", nome);
            // The argument is wrapped in double quotes, with any inner quotes escaped.
            // UseShellExecute is false so xdg-open is started as a program in its own right.
            System.Diagnostics.Process.Start(new System.Diagnostics.ProcessStartInfo("xdg-open", "\"" + nome.Replace("\"", "\\\"") + "\"") { UseShellExecute = false });
        }

        /// <summary>Vero se il processo gira come amministratore (scrittura HKLM riuscibile).</summary>
        public static bool IsRunAsAdmin()
        {
            // Checks only whether the token has the Administrator role, without the
            // group-membership fallback that isAdmin uses; any exception gives false.
            try { return new WindowsPrincipal(WindowsIdentity.GetCurrent()).IsInRole(WindowsBuiltInRole.Administrator); }
            catch { return false; }
        }

        /// <summary>
        /// Tries the sources in a fixed order and keeps the first non-empty value: HKCU program
        /// settings, the HKLM 64-bit view, the HKLM 32-bit view, then the first line of the legacy
        /// file. When the process is elevated, the value found is written to HKLM. After one
        /// elevated run, later calls find the value in HKLM even when HKCU and the file are empty.
        /// If every source is empty the result is an empty string.
        /// </summary>
        public static string DirTxtLegge()
        {
            string fallback = null;

            // 1) HKCU (legacy, lasciato per compatibilita')
            try
            {
                // Reads the key that the VB Interaction.SaveSetting store uses; a missing key or
                // value leaves fallback null through the ?. chain.
                using (RegistryKey hKey = RegistryKey.OpenBaseKey(RegistryHive.CurrentUser, RegistryView.Default).OpenSubKey(@"Software\VB and VBA Program Settings\TalreDor\Cartelle", false))
                    fallback = hKey?.GetValue(ValueName)?.ToString();
            }
            catch (Exception ex) { mylogger.Warn("Lettura HKCU fallita: " + ex.Message); }

            // 2) HKLM 64-bit view
            if (string.IsNullOrEmpty(fallback))
                try
                {
                    using (var baseKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64))
                    using (RegistryKey hKey = baseKey.OpenSubKey(SubKey, false))
                        fallback = hKey?.GetValue(ValueName)?.ToString();
                }
                catch (Exception ex) { mylogger.Warn("Lettura HKLM 64 fallita: " + ex.Message); }

            // 3) HKLM 32-bit view
            if (string.IsNullOrEmpty(fallback))
                try
                {
                    using (var baseKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry32))
                    using (RegistryKey hKey = baseKey.OpenSubKey(SubKey, false))
                        fallback = hKey?.GetValue(ValueName)?.ToString();
                }
                catch (Exception ex) { mylogger.Warn("Lettura HKLM 32 fallita: " + ex.Message); }

            // 4) Migrazione dal file storico
            if (string.IsNullOrEmpty(fallback))
            {
                // The legacy file is ProgramData\TalreDor\Dir.Txt, and only its first line is
                // used.
                var oldPath = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "TalreDor"), "Dir.Txt");
                try
                {
                    if (File.Exists(oldPath))
                    {
                        var lines = File.ReadAllLines(oldPath);
                        // An empty file leaves fallback null and a blank first line leaves it
                        // empty; either way the later steps are skipped and the result is an empty
                        // string.
                        if (lines.Length > 0) fallback = lines[0];
                        // Copied to HKLM only when elevated; otherwise the value stays only in the
                        // file and is read from it on every call. When elevated, step 5 writes it
                        // once more.
                        if (!string.IsNullOrEmpty(fallback) && IsRunAsAdmin())
                        { try { DirTxtScrive(fallback); } catch (Exception ex) { mylogger.Warn("Migrazione DirTxt da file in HKLM fallita: " + ex.Message); } }
                    }
                }
                catch (Exception ex) { mylogger.Error(ex); }
            }

            // 5) Migrazione HKCU -> HKLM (solo se elevati)
            if (!string.IsNullOrEmpty(fallback) && IsRunAsAdmin())
            {
                // Runs whichever source supplied the value, HKLM included, so each elevated call
                // rewrites both HKLM views with the untrimmed value.
                try { DirTxtScrive(fallback); }
                catch (Exception ex) { mylogger.Warn("Migrazione DirTxt HKCU -> HKLM fallita: " + ex.Message); }
            }

            // Trimming happens only here, so spaces stored in the registry or file are removed
            // from the result but not from what was written to HKLM.
            return (fallback ?? string.Empty).Trim();
        }
        /// <summary>
        /// Loads Lic2.xml from the data folder into a new DataTable and maps each row to a
        /// LicenzaInfo; a missing file gives an empty list. A row without a Tipo, Seriale or
        /// Licenza column makes the indexer throw, and nothing here catches it. A null cell becomes
        /// an empty string through DBNull.ToString.
        /// </summary>
        public static List<LicenzaInfo> LeggiLicenze()
        {
            List<LicenzaInfo> licenze = new List<LicenzaInfo>();
            var cdb = DirTxtLegge();
            if (File.Exists(cdb + @"\" + "Lic2.xml"))
            {
                DataTable dt = new DataTable();
                dt.ReadXml(cdb + @"\" + "Lic2.xml");
                foreach (DataRow r in dt.Rows)
                {
                    licenze.Add(new LicenzaInfo()
                    {
                        LicenzaInfo_Tipo = r["Tipo"].ToString(),
                        LicenzaInfo_Seriale = r["Seriale"].ToString(),
                        LicenzaInfo_Licenza = r["Licenza"].ToString(),
                    });
                }
            }
            return licenze;
        }
        /// <summary>
        /// Returns the Licenza of the first entry whose Tipo starts with M. StartsWith here is
        /// case-sensitive and culture-aware. If no entry matches, or there is no license file, the
        /// result is an empty string.
        /// </summary>
        public static string FirstMLicense()
        {
            var licenza = LeggiLicenze().FirstOrDefault(x => x.LicenzaInfo_Tipo.StartsWith("M"));
            if (licenza != null) { return licenza.LicenzaInfo_Licenza; }
            return "";
        }
        /// <summary>
        /// Returns the raw bytes of Lic2.xml from the data folder, unparsed, or an empty array when
        /// the file is absent.
        /// </summary>
        public static byte[] readLic2xml()
        {
            byte[] read = new byte[] { };
            var cdb = DirTxtLegge();
            var a_File = cdb + @"\" + "Lic2.xml";
            if (File.Exists(a_File))
            {

                read = File.ReadAllBytes(a_File);
            }
            return read;
        }

        /// <summary>
        /// Builds a six-character machine code. It joins with slashes the board serial, the CPU id,
        /// the first non-empty volume serial and a user part. It then sums the character codes and
        /// divides the sum by ten, dropping the fraction, until it is at most 9999. The result is
        /// padded on the right with zeros to four digits, and 98 is added. For example, a sum of
        /// 123456 goes to 12345 and then 1234, giving 123498, and a sum of 57 gives 570098.
        /// </summary>
        public static string GeneraSnHd()
        {
            GetMACAddress();
            string sn = SystemSerialNumber();
            string cpuId = "";
            cpuId = CpuId();
            string hardDiskSN = SnHd();
            string userName = WindowsIdentity.GetCurrent().Name;
            // A SESSIONNAME starting with RDP, in any case, keeps the real Windows user name; any
            // other session uses the fixed "a", so the code is the same for every local user.
            if (Strings.UCase(Strings.Mid(Strings.UCase(Interaction.Environ("SESSIONNAME")), 1, 3)) == "RDP")
            {
                userName = WindowsIdentity.GetCurrent().Name;
            }
            else
            {
                userName = "a";
            }
            // Strings.Asc uses the system ANSI code page, so any non-ASCII character in these
            // parts adds a value that depends on that code page.
            string stringa_da_codificare = sn + "/" + cpuId + "/" + hardDiskSN + "/" + userName;

            int i = 0; decimal somma = 0; decimal number = 0;
            for (i = 1; i <= Strings.Len(stringa_da_codificare); i += 1)
            {
                somma = (int)somma + (int)Strings.Asc(Strings.Mid(stringa_da_codificare, i, 1));
            }
            while (somma > 9999)
            {
                somma = Conversion.Int(somma / (decimal)(10));
            }
            number = somma;
            var esito = Convert.ToString(number);
            while (Strings.Len(esito) < 4) esito = esito + "0";
            return esito + "98";
        }
        /// <summary>
        /// Returns the SerialNumber of the first Win32_BaseBoard instance, or an empty string when
        /// there is none; WMI errors reach the caller.
        /// </summary>
        private static string SystemSerialNumber()
        {
            var serialList = string.Empty;
            var _SerialNumber = new List<string>();
            ManagementObjectSearcher searcher = new ManagementObjectSearcher("SELECT * FROM Win32_BaseBoard");
            foreach (ManagementObject wmi_HD in searcher.Get())
            {
                _SerialNumber.Add(wmi_HD.GetPropertyValue("SerialNumber").ToString());
            }
            if (_SerialNumber.Count > 0)
            {
                serialList = _SerialNumber[0];
            };
            return serialList;
        }
        /// <summary>
        /// Returns the first non-empty VolumeSerialNumber among logical disks, in WMI enumeration
        /// order. A null serial converts to an empty string and is skipped. If no disk has a
        /// serial, the result is an empty string.
        /// </summary>
        private static string SnHd()
        {
            ManagementClass logDrive = new ManagementClass("Win32_LogicalDisk");
            ManagementObjectCollection queryCollection = logDrive.GetInstances();
            var serials = string.Empty;
            foreach (ManagementObject item in queryCollection)
            {
                serials = Convert.ToString(item["VolumeSerialNumber"]);
                if (serials != string.Empty)
                {
                    return serials;
                }
            }
            return serials;
        }
        /// <summary>
        /// Returns the first non-empty ProcessorId. Any error is dropped and the method returns
        /// whatever was last read, which may be empty.
        /// </summary>
        private static string CpuId()
        {
            var cpuInfo = string.Empty;
            try
            {
                ManagementObjectSearcher mgmt = new ManagementObjectSearcher("root\\CIMV2", "SELECT ProcessorId FROM Win32_Processor");
                ManagementObjectCollection objCol = mgmt.Get();
                foreach (ManagementObject obj in objCol)
                {
                    {
                        cpuInfo = obj["ProcessorId"].ToString();
                        if (cpuInfo.Length > 0)
                        {
                            break;
                        }
                    }
                }
            }
            catch (Exception)
            {
            }
            return cpuInfo;
        }
        /// <summary>
        /// Returns the MAC of the first IP-enabled adapter with colons removed, so
        /// 00:1A:2B:3C:4D:5E becomes 001A2B3C4D5E. Each WMI object is disposed as the loop passes
        /// it. If no adapter is IP-enabled, the result is an empty string.
        /// </summary>
        public static string GetMACAddress()
        {
            ManagementClass mgmt = new ManagementClass("Win32_NetworkAdapterConfiguration");
            ManagementObjectCollection objCol = mgmt.GetInstances();
            var address = string.Empty;
            foreach (ManagementObject obj in objCol)
            {
                if (address == string.Empty && Convert.ToBoolean(obj["IPEnabled"]) == true)
                    address = obj["MacAddress"].ToString();
                obj.Dispose();
            }
            address = address.Replace(":", "");
            return address;
        }
        /// <summary>
        /// Returns the names of accounts whose Domain is this machine's name. Query errors are
        /// dropped, giving a partial or empty list.
        /// </summary>
        public static List<string> GetUsers()
        {
            List<string> userNames = new List<string>();

            ManagementObjectSearcher searcher = new ManagementObjectSearcher(
            new SelectQuery("Win32_UserAccount", "Domain='" + Environment.MachineName + "'"));
            try
            {
                foreach (ManagementObject gp in searcher.Get())
                {
                    userNames.Add(gp["Name"].ToString());
                }
            }
            catch (Exception)
            {
            }
            return userNames;
        }
        /// <summary>
        /// Same pattern as GetUsers() for groups: the names of groups whose Domain is this
        /// machine's name, with errors giving a partial or empty list.
        /// </summary>
        public static List<string> GetGroups()
        {
            List<string> userGroups = new List<string>();

            ManagementObjectSearcher searcher = new ManagementObjectSearcher(
            new SelectQuery("WIN32_Group", "Domain='" + Environment.MachineName + "'"));
            try
            {
                foreach (ManagementObject gp in searcher.Get())
                {
                    userGroups.Add(gp["Name"].ToString());
                }
            }
            catch (Exception)
            {
            }
            return userGroups;
        }

        // Get usernames from a groupName.  Enter your domainName
        public static List<string> GetUsers(string DomainName, string GroupName)
        {
            List<string> userNames = new List<string>();

            // Builds a WQL condition such as
            // GroupComponent='Win32_Group.Domain="PC1",Name="Administrators"'. Both names are
            // inserted without escaping, so they must not contain quotes or backslashes.
            StringBuilder groupQuery = new StringBuilder("GroupComponent=");
            groupQuery.Append("'");
            groupQuery.Append("Win32_Group.Domain=");
            groupQuery.Append('\u0022', 1); // Chr(34) or double quote
            groupQuery.Append(DomainName);
            groupQuery.Append('\u0022', 1); // Chr(34) or double quote
            groupQuery.Append(",Name=");
            groupQuery.Append('\u0022', 1); // Chr(34) or double quote
            groupQuery.Append(GroupName);
            groupQuery.Append('\u0022', 1); // Chr(34) or double quote
            groupQuery.Append("'");

            ManagementObjectSearcher searcher = new ManagementObjectSearcher(new SelectQuery("Win32_GroupUser", groupQuery.ToString()));

            try
            {
                foreach (ManagementObject service in searcher.Get())
                {
                    // PartComponent is the object path of one group member; only user accounts are
                    // kept, so nested groups and other member types are skipped.
                    ManagementPath groupPath = new ManagementPath(service["PartComponent"].ToString());

                    if (groupPath.ClassName == "Win32_UserAccount")
                    {
                        // Takes the second comma-separated key of the relative path and strips
                        // Name= and the quotes, so Win32_UserAccount.Domain="PC1",Name="user1"
                        // yields user1.
                        string sUserName = groupPath.RelativePath.Split(',')[1].Replace("Name=", "").Replace("\u0022", "");
                        userNames.Add(sUserName);
                    }
                }
            }
            catch (Exception)
            {
            }

            return userNames;
        }
        /// <summary>
        /// True only when the folder exists, has at least one subfolder, and holds all five
        /// expected files: WinCoge.mdf and .ldf under DittaEsempio.Dit, mpu.mdf and .ldf under
        /// TalreDor, and Db.ini at the top. A missing folder, or one without subfolders, returns
        /// false with no message. Missing files show the ErroreDiRete text only when wMsg is true.
        /// </summary>
        public static bool TestFolderArchivi(string DirArchivi, bool wMsg = true)
        {
            if (Directory.Exists(DirArchivi) == false) { return false; };
            if (DirectoryShares(DirArchivi).Count() > 0)
            {
                bool _WinCogeMdf = false; bool _WinCogeLdf = false;
                bool _MpuMdf = false; bool _MpuLdf = false;
                bool _DbIni = false;

                // Each check has its own try, so an exception clears only its own flag;
                // File.Exists itself returns false rather than throwing for bad or inaccessible
                // paths.
                try
                {
                    _WinCogeMdf = File.Exists(DirArchivi + @"\DittaEsempio.Dit\" + @"WinCoge.mdf");
                }
                catch (Exception ex)
                {
                    mylogger.Error(ex);
                }
                try
                {
                    _WinCogeLdf = File.Exists(DirArchivi + @"\DittaEsempio.Dit\" + @"WinCoge.ldf");
                }
                catch (Exception ex)
                {
                    mylogger.Error(ex);
                }
                try
                {
                    _MpuMdf = File.Exists(DirArchivi + @"\TalreDor\" + @"mpu.mdf");
                }
                catch (Exception ex)
                {
                    mylogger.Error(ex);
                }
                try
                {
                    _MpuLdf = File.Exists(DirArchivi + @"\TalreDor\" + @"mpu.ldf");
                }
                catch (Exception ex)
                {
                    mylogger.Error(ex);
                }
                try
                {
                    _DbIni = File.Exists(DirArchivi + @"\" + @"Db.ini");
                }
                catch (Exception ex)
                {
                    mylogger.Error(ex);
                }
                LOGGERINIT.myLogger.Trace($"WinCogeMdf={_WinCogeMdf.ToString()},WinCogeLdf={_WinCogeLdf.ToString()},MpuMdf={_MpuMdf.ToString()},MpuLdf={_MpuLdf.ToString()},DbIni={_DbIni.ToString()}");
                // All five flags must be true; the trace above records each one, so the log shows
                // which file was missing.
                bool result = _WinCogeMdf && _WinCogeLdf && _MpuMdf && _MpuLdf && _DbIni;
                if (wMsg && result == false)
                {
                    MskBox.ShowInformation(ErroreDiRete(DirArchivi));
                }
                return result;
            }
            return false;
        }
        /// <summary>
        /// Builds the Italian message for an unreachable folder, with possible causes, the support
        /// address from Costanti and a closing retry question. It logs only the first sentence and
        /// displays nothing itself. The path is added by interpolation before string.Format runs,
        /// so braces in a path do not affect the format.
        /// </summary>
        public static string ErroreDiRete(string path)
        {
            string err = $"La cartella {path} non è raggiungibile.";
            LOGGERINIT.myLogger.Debug(err + ",Cartella:" + path);
            err += Environment.NewLine;
            err += string.Format("possibili cause: la cartella non esiste più, il computer indicato nel percorso potrebbe essere spento, " +
                      "l'utente di Windows non ha più i permessi per raggiungere la condivisione indicata, la cartella non è piu condivisa, ecc." +
                      Environment.NewLine + "Se necessario contattare {0}" + Environment.NewLine + Environment.NewLine + "Vuoi provare con un'altra cartella ?", Costanti.EmailSupporto);
            return err;
        }
        /// <summary>
        /// Appends .ico to the name and passes it to DummyClass.getIcon.
        /// </summary>
        public static Icon getIcon(string nome)
        {
            return new DummyClass().getIcon(nome + ".ico");
        }

      
    }
}
