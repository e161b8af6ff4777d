namespace FrontendXml
{
    /// <summary>Kind of an entry of the file browser; zero (or less) is a folder.</summary>
    public enum FolderFileType
    {
        Cartella = 0,
        File = 1,
    }
}
