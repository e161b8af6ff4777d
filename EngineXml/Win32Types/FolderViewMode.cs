namespace Win32Types
{
    /// <summary>View of the file list of a file dialog.</summary>
    public enum FolderViewMode
    {
        Details = 4,
    }

    /// <summary>Window position flags, as WINDOWPOS shows them.</summary>
    [System.Flags]
    public enum SWP_Flags
    {
    }
}
