using System;
using System.Diagnostics;
using System.Windows.Forms;
using FrmBenvenuto.WebService;
using Microsoft.Win32;

namespace FrmBenvenuto {
    /// <summary>
    ///  The welcome of a first start: TalreDor.exe starts it while neither the archive folder nor
    ///  MessaggioBenvenuto is set, then closes.
    /// </summary>
    public partial class Form1 : Form {
        public Form1()
        {
            InitializeComponent();
        }

        private void btnAvanti_Click(object sender, EventArgs e)
        {
            // Registering is optional: only with an e-mail address given.
            if (txtEmail.Text.Trim() != "")
                Registra();
            // Utility.Util.FrmBenvenutoLegge reads this value: once set, TalreDor.exe no longer
            // starts the welcome and goes on to its first install.
            using (RegistryKey key = Registry.CurrentUser.CreateSubKey(@"Software\TalreDor\Cartelle"))
            {
                key.SetValue("MessaggioBenvenuto", DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"));
            }
            // Like the program starting this one, errors here are ignored.
            try
            {
                Process.Start("TalreDor.exe");
            }
            catch (Exception)
            {
            }
            Close();
        }

        private void Registra()
        {
            // The endpoint comes from TalreDorBenvenuto.exe.config.
            ServiziSoapClient client = new ServiziSoapClient();
            // The call runs without the form's SynchronizationContext: under Mono a WCF call from the
            // form's thread at times handed its reply to that waiting thread and timed out.
            var contesto = System.Threading.SynchronizationContext.Current;
            try
            {
                string esito;
                System.Threading.SynchronizationContext.SetSynchronizationContext(null);
                try
                {
                    esito = client.RegisterISBN("TalreDor", txtEmail.Text.Trim(), txtPartitaIva.Text.Trim(), txtNome.Text.Trim(),
                        txtTelefono.Text.Trim(), txtRagioneSociale.Text.Trim(), "", "", "", "", "", "", Utility.Util.GetLocalIPAddress(), "Primo avvio");
                }
                finally { System.Threading.SynchronizationContext.SetSynchronizationContext(contesto); }
                client.Close();
                MessageBox.Show(string.IsNullOrEmpty(esito) ? "Registrazione non effettuata: potrà registrarsi in seguito." : esito,
                    "Registrazione", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
            catch (Exception ex)
            {
                client.Abort();
                MessageBox.Show("Registrazione non riuscita: " + ex.Message, "Registrazione", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }
    }
}
