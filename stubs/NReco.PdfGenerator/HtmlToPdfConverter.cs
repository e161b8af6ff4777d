// Stand-in for NReco.PdfGenerator, which is not served: only the member that 014 iXML.oPdf calls,
// written from that caller. The conversion is handed on to the wkhtmltopdf command (Debian's
// package wkhtmltopdf), run on temporary files.
using System;
using System.Diagnostics;
using System.IO;
using System.Text;

namespace NReco.PdfGenerator
{
    public class HtmlToPdfConverter
    {
        /// <summary>Name or path of the wkhtmltopdf command.</summary>
        public string WkHtmlToPdfExeName { get; set; } = "wkhtmltopdf";

        /// <summary>PDF of the HTML page; throws when the command fails or is missing.</summary>
        public byte[] GeneratePdf(string htmlContent)
        {
            string dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString());
            Directory.CreateDirectory(dir);
            try
            {
                string html = Path.Combine(dir, "page.html");
                string pdf = Path.Combine(dir, "page.pdf");
                File.WriteAllText(html, htmlContent ?? string.Empty, new UTF8Encoding(false));
                var psi = new ProcessStartInfo(WkHtmlToPdfExeName, "-q --encoding utf-8 \"" + html + "\" \"" + pdf + "\"")
                {
                    UseShellExecute = false,
                    CreateNoWindow = true,
                    RedirectStandardError = true,
                };
                using (var p = Process.Start(psi))
                {
                    string err = p.StandardError.ReadToEnd();
                    p.WaitForExit();
                    if (!File.Exists(pdf))
                    {
                        throw new Exception("wkhtmltopdf: " + p.ExitCode + " " + err);
                    }
                }
                return File.ReadAllBytes(pdf);
            }
            finally
            {
                Directory.Delete(dir, true);
            }
        }
    }
}
