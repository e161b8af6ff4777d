/*
 * Serializable record of one license entry: its type, license code and serial. Each starts as an
 * empty string rather than null. Util.LeggiLicenze fills one record for each row of the license
 * XML file.
 */
using System;
using System.Management;
using System.Windows.Forms;

namespace Utility
{
    [Serializable]
    public class LicenzaInfo
    {
        string _LicenzaInfo_Tipo = string.Empty;
        public string LicenzaInfo_Tipo { get { return _LicenzaInfo_Tipo; } set { _LicenzaInfo_Tipo = value; } }
        string _LicenzaInfo_Licenza = string.Empty;
        public string LicenzaInfo_Licenza { get { return _LicenzaInfo_Licenza; } set { _LicenzaInfo_Licenza = value; } }
        string _LicenzaInfo_Seriale = string.Empty;
        public string LicenzaInfo_Seriale { get { return _LicenzaInfo_Seriale; } set { _LicenzaInfo_Seriale = value; } }
    }
}
