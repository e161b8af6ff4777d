/*
 * Opens invoice-related dialogs and viewers for a WinForms host through static methods. ImportFile
 * runs the frmExplorer picker and returns the chosen path, and showTree opens the tree form on a
 * file. ShowFile is the main path: it checks an invoice file, extracts XML from a signed .p7m or
 * reads a plain .xml, confirms it is an e-invoice, renders it to HTML and hands the bytes to
 * ShowPdf or ShowHtml. Those two write a temporary file and open InvoiceViewer on it. ShowInvoice
 * renders a file directly in a chosen print format, and in both it and ShowFile the setting value
 * "2" selects PDF while anything else selects HTML.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.IO;
using Extensions;

namespace FrontendXml
{
    public class FrontEnd
    {
        private Extensions.Logger myLogger = new Extensions.Logger();

        /// <summary>
        /// Returns the chosen full path, or an empty string when the dialog is cancelled or nothing
        /// was selected.
        /// </summary>
        public static string ImportFile(string startpath = "", string filter = "", string intestazione = "", object parent = null)
        {
            // The using block disposes the form after ShowDialog returns, so Accepted and
            // CurrentFolderItem are read inside it, before disposal.
            using (frmExplorer frmExplorer = new frmExplorer())
            {
                // Intestazione is only assigned for a non-empty argument, leaving the form's own
                // value otherwise.
                if (intestazione != "")
                    frmExplorer.Intestazione = intestazione;
                // An empty filter is replaced by the all-files filter before Start, so the picker
                // always receives a filter string.
                if (filter == "")
                    frmExplorer.Start(startpath, "Tutti i files (*.*)|*.*");
                else
                    frmExplorer.Start(startpath, filter);
                // A parent that is not a Form becomes null after the cast; any exception from
                // showing the dialog is swallowed and the method then returns empty unless a file
                // was accepted.
                if (parent != null)
                    try
                    {
                        frmExplorer.ShowDialog(parent as Form);
                    }
                    catch (Exception ex)
                    { }
                else
                    frmExplorer.ShowDialog();
                // Any of three conditions yields an empty result: the user did not accept, no item
                // is current, or the item has no full path.
                if (!frmExplorer.Accepted || frmExplorer.CurrentFolderItem == null || string.IsNullOrEmpty(frmExplorer.CurrentFolderItem.fi_fullpath))
                    return string.Empty;
                else
                    return frmExplorer.CurrentFolderItem.fi_fullpath;
            }
        }

        /// <summary>
        /// The tree form reads the file name from the static Dati.FileName, so it must be set
        /// before the form is shown.
        /// </summary>
        public static void showTree(Form Owner, string filename)
        {
            eTree.frmTree frmTree = new eTree.frmTree();
            Dati.FileName = filename;
            // Shown modeless with Owner, so showTree returns at once while the tree form stays
            // open.
            frmTree.Show(Owner);
        }

        public static void ShowPdf(Form Owner,
                                        byte[] contentPdf,
                                        string FileNameOriginale,
                                        string scritta,
                                        ref System.Windows.Forms.Form mdiparent,
                                        bool ismdichild = false,
                                        byte[] xmlcontent = null,
            bool mandatory = false,
            bool ls = true,
            string intestazione = ""
            )
        {
            string tmpfile = "";
            // The viewer loads from a file, so the bytes are written to a new temp file renamed
            // with a .pdf extension.
            tmpfile = System.IO.Path.GetTempFileName().ChangeExtension("pdf");
            // The whole PDF is written before the viewer is created, so the viewer only ever sees
            // a complete file.
            File.WriteAllBytes(tmpfile, contentPdf);
            // FileName points at the temporary copy while FileOriginale keeps the caller's
            // original name; xmlcontent may be null.
            EngineXml.InvoiceViewer oo = new EngineXml.InvoiceViewer();
            oo.FileOriginale = FileNameOriginale;
            oo.FileName = tmpfile;
            oo.xmlcontent = xmlcontent;
            oo.tipodoc = XmlEnums.DocumentFormat.PdF;
            oo.Father = Owner;
            oo.loadandsave = ls;
            oo.lblMsgMenu.Text = intestazione;
            // ismdichild is tested first, so an MDI child is always shown modeless and mandatory
            // is ignored; for example, ismdichild=true with mandatory=true still returns
            // immediately after Show.
            if (ismdichild)
            {
                oo.MdiParent = mdiparent;
                oo.Show();
            }
            else
            {
                // When the viewer is not an MDI child, mandatory picks between a modeless window
                // owned by Owner and a modal ShowDialog that blocks until the viewer closes.
                if (!mandatory)
                {
                    oo.Show(Owner);
                }
                else
                {
                    oo.ShowDialog(Owner);
                }
            }
        }

        public static void ShowHtml(Form Owner,
                                        byte[] contentHtml,
                                        string FileNameOriginale,
                                        string scritta,
                                        ref System.Windows.Forms.Form mdiparent,
                                        bool ismdichild = false,
                                        byte[] xmlcontent = null,
            bool mandatory = false,
            bool ls = true,
            string intestazione = "",
            EngineXml.MAPIobjects mapi = null)
        {
            string tmpfile = "";
            // Same temp-file approach as ShowPdf, with an .html extension so the viewer treats it
            // as HTML.
            tmpfile = System.IO.Path.GetTempFileName().ChangeExtension("html");
            File.WriteAllBytes(tmpfile, contentHtml);
            // The nested initializer lblMsgMenu = { Text = ... } sets Text on the viewer's
            // existing label rather than assigning a new label.
            EngineXml.InvoiceViewer oo = new EngineXml.InvoiceViewer
            {
                FileOriginale = FileNameOriginale,
                FileName = tmpfile,
                xmlcontent = xmlcontent,
                tipodoc = XmlEnums.DocumentFormat.Html,
                Father = Owner,
                loadandsave = ls,
                lblMsgMenu = { Text = intestazione },
            };
            // As with ShowPdf, the MDI branch is taken whenever ismdichild is true, regardless of
            // mandatory.
            if (ismdichild)
            {
                oo.MdiParent = mdiparent;
                // MapiObjects is assigned in all three branches before the viewer is shown, so the
                // null test below sees the caller's value.
                oo.MapiObjects = mapi;
                // As an MDI child without MAPI objects the viewer is created hidden, though it is
                // still shown and kept open.
                if (oo.MapiObjects == null)
                    oo.Visible = false;
                oo.Show();
            }
            else
            {
                // CenterParent is set only for the owned, non-MDI case.
                oo.StartPosition = FormStartPosition.CenterParent;
                if (!mandatory)
                {
                    oo.MapiObjects = mapi;
                    oo.Show(Owner);
                }
                else
                {
                    oo.MapiObjects = mapi;
                    // In the modal case ShowHtml does not return until the user closes the viewer.
                    oo.ShowDialog(Owner);
                }
            }
        }

        /// <summary>
        /// Returns the invoice XML bytes, or an empty array when the file is missing, unusable or
        /// not an e-invoice; severity and msg report why. NoShow validates without opening a
        /// viewer.
        /// </summary>
        public static byte[] ShowFile(Form Owner,
                                     Database.Database_INIFILE valori,
                                     string FileNameOriginale,
                                     string scritta,
                                     ref System.Windows.Forms.Form mdiparent,
                                     ref XmlEnums.Severity severity,
                                     ref string msg,
                                     ref Exception ex,
                                     ref List<string> Eccezione,
            bool openssl,
                                     bool ismdichild = false, string intestazione = "", EngineXml.MAPIobjects mapi = null,bool NoShow = false)
        {
            // The wait cursor is set only when an owner is given, and it is reset at the end on
            // the normal return path.
            if (Owner != null) Owner.Cursor = Cursors.WaitCursor;
            // msg is cleared first because later steps test it for emptiness to decide whether to
            // continue.
            msg = string.Empty;
            // _content starts as an empty array rather than null, and that is what the method
            // returns when no step fills it.
            byte[] _content = new byte[] { };
            // risultato stays true unless the e-invoice check runs and fails; the final branch
            // uses it to tell an unusable .p7m from a non-invoice.
            bool risultato = true;
            // A missing or empty file name skips all checks and returns an empty array with msg
            // empty and severity unchanged.
            if (FileNameOriginale != string.Empty && File.Exists(FileNameOriginale))
            {
                // Signed .p7m files are first checked for usability; a non-empty msg then skips
                // extraction and validation entirely.
                if (Path.GetExtension(FileNameOriginale).ToLower() == ".p7m" && !EngineXml.XmlUtils.MayUseFileForInvoice(FileNameOriginale))
                {
                    msg = "Attenzione, questo file non è al momento utilizzabile";
                    severity = XmlEnums.Severity.FileNonUtilizzabile;
                }
                // Only an unusable .p7m sets msg before this point, so every other existing file
                // continues into extraction.
                if (msg == string.Empty)
                {
                    // The extension is lowercased, so "INV.XML" takes the .xml branch and "a.P7M"
                    // the .p7m branch.
                    string ext = System.IO.Path.GetExtension(FileNameOriginale).ToLower();
                    switch (ext)
                    {
                        case ".p7m":
                            try
                            {
                                // The bytes go through CleanBOM before SembraXml inspects them,
                                // and this cleaned array is what is returned when it is accepted
                                // as XML.
                                byte[] content = System.CommonExtend.CleanBOM(File.ReadAllBytes(FileNameOriginale));
                                // A .p7m whose content already looks like XML is used as is;
                                // otherwise the signed envelope is opened to extract the XML.
                                if (EngineXml.iP7M.SembraXml(content))
                                    _content = content;
                                else
                                    using (EngineXml.iP7M iP7m = new EngineXml.iP7M(FileNameOriginale))
                                    {
                                        // The OpenSSL executable path is built from the XmlUtils
                                        // defaults as folder, backslash, name and .exe; it is set
                                        // on the extractor whether or not openssl is true.
                                        iP7m.opensslpath = EngineXml.XmlUtils.OpenSSlDefaultLocation + "\\" + EngineXml.XmlUtils.OpenSSlDefaultName + ".exe";
                                        // The call without OpenSSL runs again only when the
                                        // OpenSSL extraction returned nothing.
                                        _content = iP7m.Xml(openssl);
                                        if (openssl && (_content == null || _content.Length == 0))
                                            _content = iP7m.Xml(false);
                                        // The caller's Eccezione list is replaced by the
                                        // extractor's list, not merged with it.
                                        Eccezione = iP7m.Eccezione;
                                    }
                            }
                            catch (Exception x)
                            {
                                // An extraction failure leaves _content empty, so the e-invoice
                                // check below fails and overwrites this severity with
                                // FileNonFattura.
                                severity = XmlEnums.Severity.VerificatisiErrori;
                                ex = x;
                            }
                            break;
                        // The .xml branch first runs AnalizeFileXml with the root name
                        // FatturaElettronica; if that throws, the file is never read and _content
                        // stays empty.
                        case ".xml":
                            try
                            {
                                //controlla se sembra valido
                                EngineXml.Rendering.AnalizeFileXml(FileNameOriginale, "FatturaElettronica");
                                // Unlike the .p7m branch, these bytes are returned as read,
                                // without CleanBOM.
                                _content = File.ReadAllBytes(FileNameOriginale);
                            }
                            catch (Exception x)
                            {
                                severity = XmlEnums.Severity.VerificatisiErrori;
                                ex = x;
                            }
                            break;
                        default:
                            // Unsupported extensions read nothing, leaving _content empty.
                            severity = XmlEnums.Severity.FileNonSupportato;
                            break;
                    }
                    // Runs for every branch, including unsupported extensions, so an empty
                    // _content is also reported as a non-invoice.
                    using (EngineXml.iXML iXML = new EngineXml.iXML(_content))
                    {
                        // A failed check clears _content and sets msg, which later routes the
                        // method into the non-invoice message.
                        risultato = iXML.isEInvoice();
                        if (!risultato)
                        {
                            _content = new byte[] { };
                            severity = XmlEnums.Severity.FileNonFattura;
                            msg = "Il File " + FileNameOriginale + " potrebbe non essere una fattura elettronica";
                        }
                    }
                }
                if (_content.Length != 0)
                {
                    if (!NoShow)
                        using (EngineXml.iXML iXML = new EngineXml.iXML(_content))
                        {
                            iXML.scritta = scritta;
                            iXML.filenameoriginale = FileNameOriginale;
                            // The HTML is always rendered in the WinCoge format here; the PDF path
                            // below converts this HTML with oPdf rather than rendering again.
                            byte[] html = iXML.oHtml(XmlEnums.FormatoStampa.WinCoge, true);
                            if (html.Length != 0)
                            {
                                // An unsaved setting (ID 0) defaults to HTML ("1"); PDF ("2")
                                // falls back to HTML when Acrobat Reader is not available.
                                if (valori.ID == 0)
                                {
                                    valori = new Database.Database_INIFILE();
                                    valori.Valore = "1";
                                }
                                // The replaced settings object is local; the caller's
                                // Database_INIFILE is not changed.
                                if (valori.Valore == "2" && !EngineXml.XmlUtils.isAcrobatReader())
                                {
                                    valori.Valore = "1";
                                }
                                if (valori.Valore == "2")
                                {
                                    byte[] pdf = iXML.oPdf(html);
                                    // Both viewer calls pass mandatory=false and ls=true, so from
                                    // ShowFile the viewer is never modal and the original XML
                                    // bytes travel with it.
                                    FrontEnd.ShowPdf(Owner, pdf, FileNameOriginale, scritta, ref mdiparent, ismdichild, _content, false, true, intestazione);
                                }
                                else
                                {
                                    FrontEnd.ShowHtml(Owner, html, FileNameOriginale, scritta, ref mdiparent, ismdichild, _content, false, true, intestazione, mapi);
                                }
                            }
                            else
                            {
                                // An empty HTML result is reported as an error, but _content is
                                // still returned to the caller.
                                severity = XmlEnums.Severity.VerificatisiErrori;
                                msg = "Si sono verificati errori  in enginexml>showfile";
                            }
                        }
                }
                else if (msg == string.Empty || !risultato)
                {
                    severity = XmlEnums.Severity.FileNonSupportato;
                    msg = "Questo file potrebbe non avere i requisiti della fattura elettronica (1)";
                    if (!risultato)
                    {
                        msg = "Questo file potrebbe non avere i requisiti della fattura elettronica (2)";
                        severity = XmlEnums.Severity.FileNonFattura;
                    }
                }
            }
            // Returns the extracted XML, not the rendered HTML or PDF.
            if (Owner != null) Owner.Cursor = Cursors.Default;
            return _content;
        }

        /// <summary>
        /// Renders an invoice file in the requested print format as PDF or HTML, using the same
        /// settings defaulting as ShowFile. Other formats show nothing.
        /// </summary>
        public static void ShowInvoice(Form Owner,
                                        Database.Database_INIFILE valori,
                                        string FileDaStampare,
                                        XmlEnums.FormatoStampa tipostampa,
                                        ref Form mdiparent,
            bool openssl,
                                        bool ismdichild = false,
                                        string scritta = "",
                                        string lblMsgMenuText = "",
          EngineXml.MAPIobjects mapi = null)
        {
            // ID 0 gives Valore "1" (HTML); with an ID set and Valore "2", PDF is kept only if
            // isAcrobatReader is true, otherwise Valore drops to "1".
            if (valori.ID == 0)
            {
                valori = new Database.Database_INIFILE();
                valori.Valore = "1";
            }
            if (valori.Valore == "2" && !EngineXml.XmlUtils.isAcrobatReader())
            {
                valori.Valore = "1";
            }
            byte[] r = null;

            // This iXML is built from the file path rather than from bytes, and its xmlsource is
            // what the viewers receive as the XML content.
            using (EngineXml.iXML iXML = new EngineXml.iXML(FileDaStampare))
            {
                iXML.scritta = scritta;
                iXML.filenameoriginale = FileDaStampare;
                // Only AgenziaDelleEntrate and WinCoge are handled; for any other format r stays
                // null and no viewer opens, though iXML is still created and disposed.
                switch (tipostampa)
                {
                    case XmlEnums.FormatoStampa.AgenziaDelleEntrate:
                        if (valori.Valore == "2")
                        {
                            // The PDF path calls iXML.Pdf with the file name, format and openssl
                            // flag, unlike ShowFile, which converts rendered HTML with oPdf.
                            r = iXML.Pdf(FileDaStampare, XmlEnums.FormatoStampa.AgenziaDelleEntrate, openssl);
                            FrontEnd.ShowPdf(Owner,
                                                                r,
                                                                FileDaStampare,
                                                                scritta,
                                                                ref mdiparent,
                                                                ismdichild,
                                                                iXML.xmlsource, false, true, lblMsgMenuText);
                        }
                        else
                        {
                            // The HTML path renders from the already loaded iXML with the same
                            // boolean argument that ShowFile uses.
                            r = iXML.oHtml(XmlEnums.FormatoStampa.AgenziaDelleEntrate, true);
                            FrontEnd.ShowHtml(Owner,
                                                                r,
                                                                FileDaStampare,
                                                                scritta,
                                                                ref mdiparent,
                                                                ismdichild,
                                                                iXML.xmlsource, false, true, lblMsgMenuText, mapi);
                        }
                        break;

                    // WinCoge mirrors the AgenziaDelleEntrate case, differing only in the format
                    // passed to Pdf and oHtml.
                    case XmlEnums.FormatoStampa.WinCoge:
                        if (valori.Valore == "2")
                        {
                            r = iXML.Pdf(FileDaStampare, XmlEnums.FormatoStampa.WinCoge, openssl);
                            FrontEnd.ShowPdf(Owner,
                                                                r,
                                                                FileDaStampare,
                                                                scritta,
                                                                ref mdiparent,
                                                                ismdichild,
                                                                iXML.xmlsource, false, true, lblMsgMenuText);
                        }
                        else
                        {
                            r = iXML.oHtml(XmlEnums.FormatoStampa.WinCoge, true);
                            FrontEnd.ShowHtml(Owner,
                                                                r,
                                                                FileDaStampare,
                                                                scritta,
                                                                ref mdiparent,
                                                                ismdichild,
                                                         iXML.xmlsource, false, true, lblMsgMenuText, mapi);
                        }
                        break;
                }
            }
        }

    }
}
