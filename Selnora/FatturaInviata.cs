/*
 * Data carriers for invoices sent through the partner and for the notices about them: a status
 * enum whose values are the stored codes, the invoice record, a wrapper that pairs a result list
 * with an error, and a notice with its own error list. They hold no logic. The wrapper and notice
 * classes start their strings as "" and their lists as empty, so readers meet no null unless a
 * caller sets one.
 */
using System;
using System.Collections.Generic;

namespace Selnora
{
    /// <summary>
    /// Our state of an e-invoice. The values are the codes the program stores in StatoXml
    /// ("0000" waiting to be sent, "1000" loaded, "2000" loaded with errors, ...).
    /// </summary>
    public enum ResponseState
    {
        a_DaFirmare = 0,
        a_Caricata = 1000,
        /// <summary>
        /// Shares 1000 with a_Caricata, so the two names compare equal and a stored 1000 may print
        /// as either.
        /// </summary>
        ACCEPTED = 1000,
        a_CaricataConErrori = 2000,
        a_Inviata = 3000,
        a_RecapitoImpossibile = 5000,
        a_NonConsegnata = 6000,
        a_Scartata = 7000,
        a_DecorrenzaTermini = 8000,
        a_Consegnata = 9000,
        a_NonGestito = 9001,
        a_Rifiutata = 9100,
        a_Accettata = 9200,
    }

    public enum TipoRicerca
    {
        Inviate,
        Ricevute,
        SoloNonContabilizzate,
    }

    /// <summary>An invoice sent (or to send) through the partner.</summary>
    [Serializable]
    public class FatturaInviata
    {
        /// <summary>
        /// The [Serializable] above lets Serialize2 copy the whole record with BinaryFormatter, the
        /// z_Xml bytes and z_Exception included.
        /// </summary>
        public string z_Key { get; set; }
        public ResponseState z_NostroStatus { get; set; }
        public string z_PartnerStatus { get; set; }
        public string z_Message { get; set; }
        public string z_SdiFilename { get; set; }
        public string z_Originalfilename { get; set; }
        public DateTime z_DtSent { get; set; }
        public string z_FatturaNumero { get; set; }
        public DateTime z_FatturaData { get; set; }
        public string z_Cliente { get; set; }
        public string z_ClienteCodicePaese { get; set; }
        public string z_ClientePartitaIva { get; set; }
        public byte[] z_Xml { get; set; }
        /// <summary>
        /// An error of this single invoice, apart from the wrapper's Errore.
        /// </summary>
        public Exception z_Exception { get; set; }
    }

    public class EnhFattureInviate
    {
        public Exception Errore { get; set; }
        /// <summary>
        /// Starts empty, so a caller can loop over it even when Errore is set.
        /// </summary>
        public List<FatturaInviata> ListaFatture { get; set; } = new List<FatturaInviata>();
    }

    public class EnhNotificaFatturaInviata
    {
        public string a_errorCode { get; set; } = "";
        public string a_errorDescription { get; set; } = "";
        /// <summary>
        /// Never null unless replaced, so a.Notification.a_result can be read without a check.
        /// </summary>
        public NotificaFatturaInviata Notification { get; set; } = new NotificaFatturaInviata();
        public Exception a_Exception { get; set; }
    }

    /// <summary>A notice of the exchange system about a sent invoice.</summary>
    public class NotificaFatturaInviata : IDisposable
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
        public List<ErroreNotificaFattureInviate> a_ListErrors { get; set; } = new List<ErroreNotificaFattureInviate>();

        public void Dispose()
        {
        }
    }

    public class ErroreNotificaFattureInviate : IDisposable
    {
        public string ErrorCode { get; set; }
        public string ErrorDescription { get; set; }
        public string ErrorSuggerimento { get; set; }

        public void Dispose()
        {
        }
    }
}
