/*
 * Describes folders for an explorer-style navigation tree: a Folder holds a display name, full
 * path, formatted last-write time and type, and becomes the Tag of a TreeNode. The static getters
 * resolve special locations such as Desktop, Documents and Downloads and hand them to Add with an
 * image key, while helpers format sizes and dates and test whether a path exists.
 */
using System;
using System.IO;
using System.Windows.Forms;
using Utility;
using Microsoft.Win32;

namespace FrontendXml
{
    public class Folder
    {
        public string Text { get; set; } = "";

        public string Path { get; set; } = "";

        public string Ultima_Modifica { get; set; } = "";

        public FolderFileType Tipo { get; set; } = FolderFileType.Cartella;

        public Folder()
        { }
        /// <summary>
        /// Text is the last path segment, so a path ending in a separator gives an empty Text; if
        /// DirectoryInfo throws, Ultima_Modifica stays empty.
        /// </summary>
        public Folder(string fullpath)
        {
            Text = System.IO.Path.GetFileName(fullpath);
            Path = fullpath;
            Tipo = FolderFileType.Cartella;
            try
            {
                DirectoryInfo ff = new DirectoryInfo(fullpath);
                Ultima_Modifica = getLastEdit(ff.LastWriteTime);
            }
            catch (Exception ex)
            { }
        }

        public static string getSize(long length)
        {
            string mysize = "";
            // k is the size in kilobytes truncated to int and picks one unit: 0 shows raw bytes, 1
            // to 999 KB, 1000 to 999999 MB, anything larger GB, each truncated.
            int k = (int)ByteSize.FromBytes(length).KiloBytes;
            if (k > 999 && k < 1000000)
            {
                int m = (int)ByteSize.FromBytes(length).MegaBytes;
                mysize = m + " MB";
            }
            if (k > 999999)
            {
                int g = (int)ByteSize.FromBytes(length).GigaBytes;
                mysize = g + " GB";
            }
            if (k < 1)
            {
                mysize = (int)length + " B";
            }
            if (k > 0 && k < 1000)
            {
                mysize = k + " KB";
            }
            return mysize;
        }

        public static string getLastEdit(DateTime edit)
        {
            // The '/' in a custom format becomes the current culture's date separator, so the text
            // can vary by locale.
            return edit.ToString("dd/MM/yyyy HH:mm");
        }

        public static string getLastWriteTime(string path)
        {
            // Questo PC and Rete pass an empty path, which returns an empty date without touching
            // the disk; other failures also give an empty string.
            if (path == "")
                return "";
            try
            {
                DirectoryInfo ff = new DirectoryInfo(path);
                return getLastEdit(ff.LastWriteTime);
            }
            catch (Exception ex)
            { }
            return "";
        }

        public static bool Accessibile(string path)
        {
            try
            {
                if (string.IsNullOrEmpty(path))
                    return false;
                if (Directory.Exists(path))
                    return true;
                // A path not found as given is tried once more with a trailing backslash; any
                // exception counts as not accessible.
                if (!path.EndsWith("\\"))
                {
                    if (Directory.Exists(path + "\\"))
                        return true;
                }
                return false;
            }
            catch
            {
                return false;
            }
        }

        /// <summary>
        /// Name joins image key and path, so Questo PC becomes "pc_" and Rete "net_" because both
        /// paths are empty.
        /// </summary>
        public static TreeNode Add(string text, string path, string imagekey)
        {
            return new TreeNode(text)
            {
                Tag = new Folder()
                {
                    Text = text,
                    Path = path,
                    Ultima_Modifica = getLastWriteTime(path)
                },
                ImageKey = imagekey,
                SelectedImageKey = imagekey,
                Name = imagekey + "_" + path
            };
        }

        public static TreeNode getQuestoPc()
        {
            string text = "Questo PC";
            string path = "";
            return Add(text, path, "pc");
        }

        public static TreeNode getDesktop()
        {
            string text = "Desktop";
            string path = Environment.GetFolderPath(Environment.SpecialFolder.Desktop);
            return Add(text, path, "desk");
        }

        public static TreeNode getDocumenti()
        {
            string text = "Documenti";
            string path = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments);
            return Add(text, path, "doc");
        }

        public static TreeNode getDownload()
        {
            string text = "Download";
            // Downloads is read from the Shell Folders registry key by its known-folder GUID; a
            // missing value yields the empty default, and Convert.ToString turns a null from a
            // missing key into an empty string.
            string path = Convert.ToString(Registry.GetValue("HKEY_CURRENT_USER\\Software\\Microsoft\\Windows\\CurrentVersion\\Explorer\\Shell Folders", "{374DE290-123F-4565-9164-39C4925E467B}", string.Empty));
            return Add(text, path, "down");
        }

        public static TreeNode getImmagini()
        {
            string text = "Immagini";
            string path = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures);
            return Add(text, path, "imgs");
        }

        public static TreeNode getMusica()
        {
            string text = "Musica";
            string path = Environment.GetFolderPath(Environment.SpecialFolder.MyMusic);
            return Add(text, path, "mus");
        }

        public static TreeNode getVideo()
        {
            string text = "Video";
            string path = Environment.GetFolderPath(Environment.SpecialFolder.MyVideos);
            return Add(text, path, "vid");
        }

        public static TreeNode getRete()
        {
            string text = "Rete";
            string path = "";
            return Add(text, path, "net");
        }
    }
}
