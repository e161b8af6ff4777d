// update.exe stand-in: the vendor's updater, which fetches a new version from the vendor's server,
// can't be had here. The company selection ("scarica l'ultima versione") starts it with the licence
// (prefixed LOTTI or CESPITI in those editions) and the running version as one number,
// Major*1000000 + Minor*10000 + Build*100 + Revision. This downloads nothing and checks no licence:
// it tells in a window that no version newer than the one given is available, and ends.
using System.Windows.Forms;

static class Program
{
    static void Main(string[] args)
    {
        string numero = args.Length > 0 ? args[args.Length - 1] : "";
        int n;
        string versione = int.TryParse(numero, out n)
            ? string.Format("{0}.{1}.{2}.{3}", n / 1000000, n / 10000 % 100, n / 100 % 100, n % 100) : numero;
        MessageBox.Show("Nessuna versione più recente della " + versione + " è disponibile.",
            "Aggiornamento", MessageBoxButtons.OK, MessageBoxIcon.Information);
    }
}
