using System;
using System.IO;
using System.Windows.Forms;
using System.Drawing;
using Utility;
using Microsoft.Win32;

namespace FrontendXml
{
    /// <summary>
    /// One row of the file list; fi_image is chosen from the shared static images, which must be
    /// assigned before setItem is called. The properties are the grid's columns in this order:
    /// frmExplorer reads the cells by index (1 name, 2 date, 3 type, 4 size, 5 parent folder).
    /// </summary>
    public class FolderItem
    {
        public Image fi_image { get; set; }

        public string fi_nome { get; set; } = "";

        public string fi_edit { get; set; } = "";

        public FolderFileType fi_type { get; set; } = FolderFileType.Cartella;

        public string fi_size { get; set; } = "";

        public Folder fi_father { get; set; }

        public string fi_fullpath { get; set; } = "";

        public static Image FolderImage { get; set; }
        public static Image DocumentImage { get; set; }
        public static Image XmlImage { get; set; }
        public static Image P7mImage { get; set; }

        public void setItem(FolderFileType f_type, string fullpath)
        {
            fi_type = f_type;
            if (f_type == FolderFileType.Cartella)
            {
                fi_image = FolderImage;
                return;
            }
            // Extension match ignores case and the dot, so "FILE.XML" and "a.P7M" get the xml and
            // p7m icons.
            string ext = Path.GetExtension(fullpath).Replace(".", "").ToLower();
            switch (ext)
            {
                case "xml":
                    fi_image = XmlImage;
                    break;
                case "p7m":
                    fi_image = P7mImage;
                    break;
                default:
                    fi_image = DocumentImage;
                    break;
            }
        }

        public FolderItem()
        {
        }
    }
}
