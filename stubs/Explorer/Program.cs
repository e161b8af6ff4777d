// Explorer.exe stand-in: the program opens a folder with Process.Start("Explorer.exe", folder),
// and there is no Explorer here. This hands the folder on to xdg-open (Debian's file manager) and
// returns without waiting for it. Mono passes the arguments through a shell-like parser that drops
// the "\" separators of the program's Windows paths ("/tmp/A\B" arrives as "/tmp/AB"), so a folder
// that doesn't exist as it came is looked for on disk, entry by entry, among the names that the
// text begins with.
using System;
using System.Diagnostics;
using System.IO;

static class Program
{
    static int Main(string[] args)
    {
        string testo = string.Join(" ", args).Trim().Trim('"').Replace('\\', '/');
        string cartella = Directory.Exists(testo) || File.Exists(testo) ? testo
            : Cerca(Path.IsPathRooted(testo) ? "/" : Directory.GetCurrentDirectory(), testo.TrimStart('/')) ?? testo;
        Process.Start(new ProcessStartInfo("xdg-open", "\"" + cartella + "\"") { UseShellExecute = false });
        return 0;
    }

    // The entry of dir (or below it) whose names, one after the other, make up resto.
    static string Cerca(string dir, string resto)
    {
        if (resto == "") return dir;
        foreach (string voce in Directory.GetFileSystemEntries(dir))
        {
            string nome = Path.GetFileName(voce);
            if (!resto.StartsWith(nome, StringComparison.OrdinalIgnoreCase)) continue;
            if (resto.Length == nome.Length) return voce;
            string trovata = Directory.Exists(voce) ? Cerca(voce, resto.Substring(nome.Length).TrimStart('/')) : null;
            if (trovata != null) return trovata;
        }
        return null;
    }
}
