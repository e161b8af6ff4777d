/*
 * Wraps one sent or received invoice and loads its file content. The static get copies the invoice
 * number, dates, counterparty and key from a FatturaInviata or FatturaRicevuta record, picked by
 * TipoRicerca. getInfo then passes Chiave to SelnoraFatInv or SelnoraFatRic, base64-decodes the
 * returned file and fills XML, either directly or by unwrapping a .p7m with EstraiFileDaP7M.
 * TipoFattura and Chiave must be set, usually through get, before getInfo is called.
 */
using System;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Security.Cryptography.Pkcs;
using System.IO;

namespace Selnora
{
  public class ActionFattura
  {
    #region "Proprieta"

    public string ErroreRetrieving { get; set; } = "";
    public TipoRicerca TipoFattura { get; set; }

    public FatturaInviata Inviata { get; set; }
    public FatturaRicevuta Ricevuta { get; set; }

    public string NumeroFattura { get; set; }
    public DateTime DataFattura { get; set; }
    public DateTime DataInvioRicezione { get; set; }

    public string CliFor { get; set; }


    public string Chiave { get; set; }

    public string IdPaese { get; set; } = "IT";

    public string SDIFilename { get; set; }
    public string SDIFilenameContent { get; set; }

    public byte[] XML { get; set; }
    public byte[] P7M { get; set; }

    #endregion "Proprieta"

    /// <summary>
    /// Esegue la ricerca del contenuto della fattura
    /// </summary>
    public void getInfo()
    {
      // TipoRicerca values other than Inviate and Ricevute match no case, so all properties stay
      // unchanged.
      switch (TipoFattura)
      {
        case TipoRicerca.Inviate:

          using (SelnoraFatInv f = new SelnoraFatInv())
          {
            dynamic ft = f.GetInvoiceById(Chiave);

            // If the returned filename is empty, nothing is assigned, and values from an earlier
            // call remain.
            if (ft.filename != "")
            {
              this.SDIFilename = ft.filename;
              this.SDIFilenameContent = ft.file;

              // The extension is lowercased before comparison, so "a.XML.P7M" gives ".p7m". Any
              // other extension stores the filename and content but leaves XML and P7M as they
              // were.
              string ext = System.IO.Path.GetExtension(this.SDIFilename).ToLower();

              if (ext == ".p7m")
              {
                // P7M keeps the signed bytes, while XML receives only the unwrapped payload.
                this.P7M = Convert.FromBase64String(this.SDIFilenameContent);
                this.XML = EstraiFileDaP7M(this.P7M);
              }
              if (ext == ".xml")
              {
                // P7M is cleared so that a signed file from an earlier call does not stay attached
                // to a plain XML invoice.
                this.P7M = null;
                this.XML = Convert.FromBase64String(this.SDIFilenameContent);
              }
            }
          }

          break;

        case TipoRicerca.Ricevute:
          // This branch repeats the Inviate logic, but against the received-invoice source.
          using (SelnoraFatRic f = new SelnoraFatRic())
          {
            dynamic ft = f.GetInvoiceById(Chiave);

            if (ft.filename != "")
            {
              this.SDIFilename = ft.filename;
              this.SDIFilenameContent = ft.file;

              string ext = System.IO.Path.GetExtension(this.SDIFilename).ToLower();

              if (ext == ".p7m")
              {
                this.P7M = Convert.FromBase64String(this.SDIFilenameContent);
                this.XML = EstraiFileDaP7M(this.P7M);
              }
              if (ext == ".xml")
              {
                this.P7M = null;
                this.XML = Convert.FromBase64String(this.SDIFilenameContent);
              }
            }
          }
          break;
      }
    }

    /// <summary>
    /// Creazione di un classe ActionFattura sulla fattura specificata
    /// da tipo ricerca ed oggetto (intestato Dynamic)
    /// </summary>
    /// <param name="tipo"></param>
    /// <param name="Ft"></param>
    /// <returns></returns>
    public static ActionFattura get(TipoRicerca tipo, dynamic Ft)
    {
      ActionFattura x = new ActionFattura();

      x.TipoFattura = tipo;

      switch (tipo)
      {
        case TipoRicerca.Inviate:
          // If Ft is not a FatturaInviata, the as cast yields null and the next line throws a
          // NullReferenceException. The Ricevute case behaves the same way.
          x.Inviata = Ft as FatturaInviata;

          x.NumeroFattura = x.Inviata.z_FatturaNumero;
          x.DataFattura = x.Inviata.z_FatturaData;
          x.DataInvioRicezione = x.Inviata.z_DtSent;
          x.CliFor = x.Inviata.z_Cliente;
          // Chiave is the value getInfo later passes to GetInvoiceById.
          x.Chiave = x.Inviata.z_Key;

          break;
        case TipoRicerca.Ricevute:
          x.Ricevuta = Ft as FatturaRicevuta;
          x.NumeroFattura = x.Ricevuta.zFR_InvoiceNumber;
          x.DataFattura = x.Ricevuta.zFR_InvoiceDate;
          x.DataInvioRicezione = x.Ricevuta.zFR_CreationDate;
          x.CliFor = x.Ricevuta.zFR_Fornitore;
          x.Chiave = x.Ricevuta.zFR_id;
          break;
      }

      return x;
    }

    #region "Metodi"

    /// <summary>
    /// Estrae il file senza firme da un file P7M
    /// </summary>
    /// <param name="signedData"></param>
    /// <returns></returns>
    public static byte[] EstraiFileDaP7M(byte[] signedData)
    {
      //struttura dati di return
      byte[] buffer = new byte[] { };

      SignedCms signedMessage = new SignedCms();

      // Any decode failure is swallowed, so getInfo ends with an empty XML array instead of an
      // exception.
      try
      {
        //decodifico il messaggio firmato
        signedMessage.Decode(signedData);

        //aggiungo alla struttura di return il FILE
        buffer = signedMessage.ContentInfo.Content;
      }
      catch
      {
      }

      // This is either the embedded content or the empty array set above.
      return buffer; //ritorna il contenuto estratto dal file p7m
    }

    #endregion "Metodi"
  }
}
