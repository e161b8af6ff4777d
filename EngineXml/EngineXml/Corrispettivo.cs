using System;
using System.Xml.Serialization;

using Extensions;

using UtilityProject.Xml;

namespace EngineXml {
    /// <summary>
    /// Dati Corrispettivi
    /// </summary>
    [Serializable]
    public class Corrispettivo : IDisposable {

        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose() {

            GC.Collect();
        }
        #endregion

        /// <summary>
        /// Logger
        /// </summary>
        private Logger myLogger = new Logger();

        /// <summary>
        /// Set in the constructor, so it is never null after construction unless a caller replaces
        /// it.
        /// </summary>
        public DatiFatturaHeader DatiFatturaHeader { get; set; }

        /// <summary>
        /// The initializer and the constructor both create a DTE; the constructor's instance is the
        /// one kept.
        /// </summary>
        public DTE DTE { get; set; } = new DTE();

        /// <summary>
        /// Builds the whole object tree up front, so callers can fill any nested field without null
        /// checks.
        /// </summary>
        public Corrispettivo() {
            DatiFatturaHeader = new DatiFatturaHeader();
            DTE = new DTE();
        }
    }

    /// <summary>
    /// DatiFatturaHeader
    /// </summary>
    [Serializable]
    public class DatiFatturaHeader : IDisposable {
        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose() {

            GC.Collect();
        }
        #endregion

        /// <summary>
        /// Defaults to an empty string rather than null, so code reading it never needs a null
        /// check.
        /// </summary>
        public string ProgressivoInvio { get; set; } = string.Empty;
    }

    /// <summary>
    /// DTE
    /// </summary>
    [Serializable]
    public class DTE : IDisposable {
        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose() {

            GC.Collect();
        }
        #endregion
        public CedentePrestatoreDTE CedentePrestatoreDTE { get; set; }
        public CessionarioCommittenteDTE CessionarioCommittenteDTE { get; set; }

        /// <summary>
        /// Both parties are always created, so the supplier side and the customer side are never
        /// null after construction.
        /// </summary>
        public DTE() {
            CedentePrestatoreDTE = new CedentePrestatoreDTE();
            CessionarioCommittenteDTE = new CessionarioCommittenteDTE();
        }
    }

    /// <summary>
    /// CedentePrestatoreDTE
    /// </summary>
    [Serializable]
    public class CedentePrestatoreDTE : IDisposable {
        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose() {

            GC.Collect();
        }
        #endregion
        public IdentificativiFiscali IdentificativiFiscali { get; set; }

        public CedentePrestatoreDTE() {
            IdentificativiFiscali = new IdentificativiFiscali();
        }
    }

    /// <summary>
    /// CessionarioCommittenteDTE
    /// </summary>
    [Serializable]
    public class CessionarioCommittenteDTE : IDisposable {
        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose() {

            GC.Collect();
        }
        #endregion
        /// <summary>
        /// Uses IdentificativiFiscaliB, which has no CodiceFiscale, unlike the type used by
        /// CedentePrestatoreDTE.
        /// </summary>
        public IdentificativiFiscaliB IdentificativiFiscali { get; set; }
        public DatiFatturaBodyDTE DatiFatturaBodyDTE { get; set; }

        public CessionarioCommittenteDTE() {
            IdentificativiFiscali = new IdentificativiFiscaliB();
            DatiFatturaBodyDTE = new DatiFatturaBodyDTE();
        }
    }

    /// <summary>
    /// IdentificativiFiscali
    /// </summary>
    [Serializable]
    public class IdentificativiFiscali : IDisposable {
        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose() {

            GC.Collect();
        }
        #endregion
        public IdFiscaleIVA IdFiscaleIVA { get; set; }
        /// <summary>
        /// Empty string by default, never null unless a caller sets it to null.
        /// </summary>
        public string CodiceFiscale { get; set; } = string.Empty;

        public IdentificativiFiscali() {
            IdFiscaleIVA = new IdFiscaleIVA();
        }
    }

    /// <summary>
    /// IdentificativiFiscaliB
    /// </summary>
    [Serializable]
    public class IdentificativiFiscaliB : IDisposable {
        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose() {

            GC.Collect();
        }
        #endregion
        public IdFiscaleIVA IdFiscaleIVA { get; set; }

        public IdentificativiFiscaliB() {
            IdFiscaleIVA = new IdFiscaleIVA();
        }
    }

    /// <summary>
    /// IdFiscaleIVA
    /// </summary>
    [Serializable]
    public class IdFiscaleIVA : IDisposable {
        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose() {

            GC.Collect();
        }
        #endregion
        public string IdPaese { get; set; } = string.Empty;
        public string IdCodice { get; set; } = string.Empty;
    }

    /// <summary>
    /// DatiFatturaBodyDTE
    /// </summary>
    [Serializable]
    public class DatiFatturaBodyDTE : IDisposable {
        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose() {

            GC.Collect();
        }
        #endregion
        public DatiGeneraliCorrispettivo DatiGenerali { get; set; }
        /// <summary>
        /// Starts as an empty list; summaries are added with Add, and the insertion order is kept.
        /// </summary>
        public System.Collections.Generic.List<DatiRiepilogoCorrispettivo> DatiRiepilogo { get; set; }

        public DatiFatturaBodyDTE() {
            DatiGenerali = new DatiGeneraliCorrispettivo();
            DatiRiepilogo = new System.Collections.Generic.List<DatiRiepilogoCorrispettivo>();
        }

        /// <summary>
        /// add DatiRiepilogoCorrispettivo
        /// </summary>
        /// <param name="datiRiepilogo"></param>
        public void Add(DatiRiepilogoCorrispettivo datiRiepilogo) {
            DatiRiepilogo.Add(datiRiepilogo);
        }
    }

    /// <summary>
    /// DatiGeneraliCorrispettivo
    /// </summary>
    [Serializable]
    public class DatiGeneraliCorrispettivo : IDisposable {
        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose() {

            GC.Collect();
        }
        #endregion
        /// <summary>
        /// These values are empty strings by default, and their format is not checked here.
        /// </summary>
        public string TipoDocumento { get; set; } = string.Empty;
        public string Data { get; set; } = string.Empty;
        public string Numero { get; set; } = string.Empty;
    }

    /// <summary>
    /// DatiRiepilogoCorrispettivo
    /// </summary>
    [Serializable]
    public class DatiRiepilogoCorrispettivo : IDisposable {
        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose() {

            GC.Collect();
        }
        #endregion
        public DatiIVA DatiIVA { get; set; }
        /// <summary>
        /// This is a public field, not a property, and it defaults to "0.00" so an unset taxable
        /// amount is written as zero.
        /// </summary>
        public string ImponibileImporto = "0.00";

        public DatiRiepilogoCorrispettivo() {
            DatiIVA = new DatiIVA();
        }
    }

    /// <summary>
    /// DatiIVA
    /// </summary>
    [Serializable]
    public class DatiIVA : IDisposable {
        #region Dispose
        ///<summary>   
        ///Funzione per svuotare la memoria   
        ///</summary>   
        public void Dispose() {

            GC.Collect();
        }
        #endregion
        /// <summary>
        /// Tax and rate are kept as strings, and both default to empty.
        /// </summary>
        public string Imposta { get; set; } = string.Empty;
        public string Aliquota { get; set; } = string.Empty;
    }

}
