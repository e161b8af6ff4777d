/*
 * Data carriers for invoices received through the partner and for the notices about them, shaped
 * like the sent side: the invoice record, a wrapper that pairs a result list with an error, and a
 * notice with its own error list. They hold no logic. The wrapper and notice classes start their
 * strings as "" and their lists as empty, so readers meet no null unless a caller sets one.
 */
using System;
using System.Collections.Generic;

namespace Selnora
{
    /// <summary>An invoice received through the partner.</summary>
    [Serializable]
    public class FatturaRicevuta
    {
        /// <summary>
        /// The [Serializable] above lets Serialize2 copy the whole record, the zFR_Xml bytes
        /// included, with BinaryFormatter.
        /// </summary>
        public string zFR_id { get; set; }
        public string zFR_Filename { get; set; }
        public string zFR_InvoiceNumber { get; set; }
        public DateTime zFR_InvoiceDate { get; set; }
        public DateTime zFR_CreationDate { get; set; }
        public DateTime zFR_LastUpdate { get; set; }
        public string zFR_ErrorCode { get; set; }
        public string zFR_ErrorDescription { get; set; }
        public string zFR_IdSdi { get; set; }
        public int zFR_Invoices { get; set; }
        public string zFR_InvoiceType { get; set; }
        public string zFR_SenderCountryCode { get; set; }
        public string zFR_SenderDescription { get; set; }
        public string zFR_SenderFiscalCode { get; set; }
        public string zFR_SenderVatCode { get; set; }
        public string zFR_Fornitore { get; set; }
        public byte[] zFR_Xml { get; set; }
    }

    public class EnhFatturaRicevuta
    {
        public Exception Errore { get; set; }
        /// <summary>
        /// Starts empty, so a caller can loop over it even when Errore is set.
        /// </summary>
        public List<FatturaRicevuta> ListaFatture { get; set; } = new List<FatturaRicevuta>();
    }

    public class EnhNotificaFatturaRicevuta
    {
        public string a_errorCode { get; set; } = "";
        public string a_errorDescription { get; set; } = "";
        /// <summary>
        /// Never null unless replaced, so its fields can be read without a check.
        /// </summary>
        public NotificaFatturaRicevuta Notification { get; set; } = new NotificaFatturaRicevuta();
        public Exception a_Exception { get; set; }
    }

    /// <summary>A notice of the exchange system about a received invoice.</summary>
    public class NotificaFatturaRicevuta : IDisposable
    {
        public string a_docType { get; set; } = "";
        public string a_filename { get; set; } = "";
        public string a_notificationDate { get; set; } = "";
        public string a_date { get; set; } = "";
        public string a_invoiceId { get; set; } = "";
        public string a_result { get; set; } = "";
        public string a_ErrorCode { get; set; } = "";
        public string a_ErrorDescription { get; set; } = "";
        public string a_file { get; set; } = "";
        public string a_Xml { get; set; } = "";
        public string a_description { get; set; } = "";
        /// <summary>
        /// Starts empty, so a notice with no errors gives an empty list, not null.
        /// </summary>
        public List<ErroreNotificaFattureRicevute> a_ListErrors { get; set; } = new List<ErroreNotificaFattureRicevute>();

        public void Dispose()
        {
        }
    }

    public class ErroreNotificaFattureRicevute : IDisposable
    {
        public string ErrorCode { get; set; }
        public string ErrorDescription { get; set; }
        public string ErrorSuggerimento { get; set; }

        public void Dispose()
        {
        }
    }
}
