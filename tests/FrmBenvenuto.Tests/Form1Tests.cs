/*
 * Checks that the welcome form's accept button records the welcome in the per-user registry value
 * that the program reads, and then closes the form. The test removes that value first and puts the
 * earlier value back afterwards, so the user's registry ends as it started.
 */
using System.Windows.Forms;
using Microsoft.Win32;
using Xunit;

namespace FrmBenvenuto.Tests
{
    public class Form1Tests
    {
        private const string Cartelle = @"Software\TalreDor\Cartelle";

        [Fact]
        public void Avanti_RecordsTheWelcomeWhereTheProgramReadsIt_AndCloses()
        {
            object before;
            using (RegistryKey key = Registry.CurrentUser.CreateSubKey(Cartelle))
            {
                before = key.GetValue("MessaggioBenvenuto");
                // Passing false stops DeleteValue from throwing when the value is absent.
                key.DeleteValue("MessaggioBenvenuto", false);
            }
            try
            {
                Assert.True(string.IsNullOrEmpty(Utility.Util.FrmBenvenutoLegge()));
                var form = new Form1();
                form.Show();
                // No e-mail given: nothing is sent to the registration service.
                ((Button)form.AcceptButton).PerformClick();
                Assert.False(string.IsNullOrEmpty(Utility.Util.FrmBenvenutoLegge()));
                Assert.True(form.IsDisposed);
            }
            finally
            {
                using (RegistryKey key = Registry.CurrentUser.CreateSubKey(Cartelle))
                {
                    if (before != null) key.SetValue("MessaggioBenvenuto", before);
                    else key.DeleteValue("MessaggioBenvenuto", false);
                }
            }
        }
    }
}
