/*
 * Runs the welcome form on a single-threaded apartment with visual styles on, blocking until that
 * form closes.
 */
using System;
using System.Security.Cryptography;
using System.Windows.Forms;
using FrmBenvenuto.Properties;
using FrmBenvenuto.WebService;

namespace FrmBenvenuto {
    internal static class Program {
        /// <summary>
        ///  The main entry point for the application.
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            // This must come before any window is created, or it throws.
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new Form1());
        }
    }
}
