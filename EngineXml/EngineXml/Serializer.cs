/*
 * Models a credit-transfer initiation message as a tree of classes that XmlSerializer can write.
 * Document holds CstmrCdtTrfInitn, which holds one group header (GrpHdr) and one payment block
 * (PmtInf). PmtInf in turn holds the debtor details and a list of transactions. Every constructor
 * builds its whole subtree, so a new Document comes fully populated with empty objects and callers
 * only assign leaf strings. BonificoXml turns the filled tree into text through
 * Serializer.SerializeToXml. All amounts, counts and dates are plain strings, so their formatting
 * is left to whoever fills them in.
 */
using System;
using System.Xml;
using System.Xml.Serialization;
using System.Collections.Generic;

namespace EngineXml
{
    #region Bonifico

    /// <summary>
    /// Root of a credit-transfer initiation document; the element names come from the XmlElement
    /// attributes, so properties may be renamed but the names must not change.
    /// </summary>
    [Serializable]
    [XmlRoot(ElementName = "Document")]
    public class Document : IDisposable
    {
        public string BonificoXml()
        {
            // The serializer writes a UTF-16 declaration into a string; replacing it declares
            // UTF-8 for export, and the bytes written later must actually be encoded as UTF-8.
            return Serializer.SerializeToXml(this).Replace("utf-16", "utf-8");
        }
        /// <summary>
        /// With XmlSerializer a property left null writes no element, while a non-null object
        /// writes its element even if every field inside it is null. Because the constructors fill
        /// every child, empty elements such as an empty PmtTpInf are emitted unless the caller sets
        /// that child to null.
        /// </summary>
        [XmlElement(ElementName = "CstmrCdtTrfInitn")]
        public CstmrCdtTrfInitn CstmrCdtTrfInitn { get; set; }
        /// <summary>
        /// Emitted as an attribute in the given namespace only when a value is assigned; left null,
        /// it is omitted.
        /// </summary>
        [XmlAttribute(AttributeName = "ds", Namespace = "http://www.w3.org/2000/09/xmldsig")]
        public string Ds { get; set; }
        /// <summary>
        /// Dispose only forces a garbage collection and releases nothing itself; the same applies
        /// to every class below.
        /// </summary>
        public void Dispose()
        {
            GC.Collect();
        }

        /// <summary>
        /// Same rule as Ds: a null value writes no attribute.
        /// </summary>
        [XmlAttribute(AttributeName = "xsi", Namespace = "http://www.w3.org/2001/XMLSchema-instance")]
        public string Xsi { get; set; }

        /// <summary>
        /// Each constructor creates its child objects so callers can assign nested fields directly
        /// without null checks.
        /// </summary>
        public Document()
        {
            this.CstmrCdtTrfInitn = new CstmrCdtTrfInitn();
        }
    }

    [Serializable]
    [XmlRoot(ElementName = "CstmrCdtTrfInitn")]
    public class CstmrCdtTrfInitn : IDisposable
    {
        public void Dispose()
        {
            GC.Collect();
        }
        [XmlElement(ElementName = "GrpHdr")]
        public GrpHdr GrpHdr { get; set; }
        [XmlElement(ElementName = "PmtInf")]
        public PmtInf PmtInf { get; set; }

        public CstmrCdtTrfInitn()
        {
            // Both children are created here, so serialized output always contains GrpHdr and
            // PmtInf unless a caller sets them to null.
            this.GrpHdr = new GrpHdr();
            this.PmtInf = new PmtInf();
        }
    }

    [Serializable]
    [XmlRoot(ElementName = "GrpHdr")]
    public class GrpHdr : IDisposable
    {
        public void Dispose()
        {
            GC.Collect();
        }

        /// <summary>
        /// Identifier, timestamp, count and sum are free strings that nothing in these classes
        /// computes from PmtInf or its CdtTrfTxInf list, so they are written verbatim; for example,
        /// NbOfTxs stays "3" even if the list holds two entries.
        /// </summary>
        [XmlElement(ElementName = "MsgId")]
        public string MsgId { get; set; }
        [XmlElement(ElementName = "CreDtTm")]
        public string CreDtTm { get; set; }
        [XmlElement(ElementName = "NbOfTxs")]
        public string NbOfTxs { get; set; }
        [XmlElement(ElementName = "CtrlSum")]
        public string CtrlSum { get; set; }
        /// <summary>
        /// InitgPty reuses the Id type below, so its OrgId is subject to the same
        /// ShouldSerializeOrgId filtering.
        /// </summary>
        [XmlElement(ElementName = "InitgPty")]
        public InitgPty InitgPty { get; set; }
        public GrpHdr()
        {
            this.InitgPty = new InitgPty();
        }
    }

    [Serializable]
    [XmlRoot(ElementName = "InitgPty")]
    public class InitgPty : IDisposable
    {

        public void Dispose()
        {
            GC.Collect();
        }

        [XmlElement(ElementName = "Nm")]
        public string Nm { get; set; }
        [XmlElement(ElementName = "Id")]
        public Id Id { get; set; }

        public InitgPty()
        {
            this.Id = new Id();
        }
    }

    [Serializable]
    [XmlRoot(ElementName = "Id")]
    public class Id : IDisposable
    {
        public void Dispose()
        {
            GC.Collect();
        }

        [XmlElement(ElementName = "OrgId")]
        public OrgId OrgId { get; set; }
        /// <summary>
        /// IBAN is a plain string, so leaving it null omits the element, while an empty string
        /// writes an empty IBAN element.
        /// </summary>
        [XmlElement(ElementName = "IBAN")]
        public string IBAN { get; set; }

        public Id()
        {
            this.OrgId = new OrgId();
        }

        /// <summary>
        /// XmlSerializer calls a public ShouldSerialize method named after a property to decide
        /// whether to write that property. OrgId and Othr always exist after construction, so
        /// without this check every Id would carry an empty OrgId/Othr pair. It returns true only
        /// when Othr has a non-empty Id or Issr: an Id with only IBAN set writes just IBAN, while
        /// Othr.Issr = "X" alone writes the whole OrgId branch.
        /// </summary>
        public bool ShouldSerializeOrgId()
        {
            return this.OrgId != null && this.OrgId.Othr != null
                && (!string.IsNullOrEmpty(this.OrgId.Othr.Id) || !string.IsNullOrEmpty(this.OrgId.Othr.Issr));
        }
    }

    [Serializable]
    [XmlRoot(ElementName = "OrgId")]
    public class OrgId : IDisposable
    {
        public void Dispose()
        {
            GC.Collect();
        }

        [XmlElement(ElementName = "Othr")]
        public Othr Othr { get; set; }

        public OrgId()
        {
            // Othr is created here, so the check in Id.ShouldSerializeOrgId sees a non-null Othr
            // unless a caller replaces it.
            this.Othr = new Othr();
        }
    }

    [Serializable]
    [XmlRoot(ElementName = "Othr")]
    public class Othr : IDisposable
    {
        public void Dispose()
        {
            GC.Collect();
        }
        [XmlElement(ElementName = "Id")]
        public string Id { get; set; }
        [XmlElement(ElementName = "Issr")]
        public string Issr { get; set; }
    }

    [Serializable]
    [XmlRoot(ElementName = "PmtInf")]
    public class PmtInf : IDisposable
    {
        public void Dispose()
        {
            GC.Collect();
        }

        /// <summary>
        /// Like the group header, these PmtInf counts and sums are written as assigned and are not
        /// derived from CdtTrfTxInf.
        /// </summary>
        [XmlElement(ElementName = "PmtInfId")]
        public string PmtInfId { get; set; }
        [XmlElement(ElementName = "PmtMtd")]
        public string PmtMtd { get; set; }
        [XmlElement(ElementName = "BtchBookg")]
        public string BtchBookg { get; set; }
        [XmlElement(ElementName = "NbOfTxs")]
        public string NbOfTxs { get; set; }
        [XmlElement(ElementName = "CtrlSum")]
        public string CtrlSum { get; set; }
        [XmlElement(ElementName = "PmtTpInf")]
        public PmtTpInf PmtTpInf { get; set; }
        [XmlElement(ElementName = "ReqdExctnDt")]
        public string ReqdExctnDt { get; set; }
        [XmlElement(ElementName = "Dbtr")]
        public Dbtr Dbtr { get; set; }
        [XmlElement(ElementName = "DbtrAcct")]
        public DbtrAcct DbtrAcct { get; set; }
        [XmlElement(ElementName = "DbtrAgt")]
        public DbtrAgt DbtrAgt { get; set; }
        [XmlElement(ElementName = "UltmtDbtr")]
        public UltmtDbtr UltmtDbtr { get; set; }
        [XmlElement(ElementName = "ChrgBr")]
        public string ChrgBr { get; set; }
        /// <summary>
        /// Serialized as repeated CdtTrfTxInf elements, one per transaction, with no wrapping list
        /// element.
        /// </summary>
        [XmlElement(ElementName = "CdtTrfTxInf")]
        public List<CdtTrfTxInf> CdtTrfTxInf { get; set; }
        /// <summary>
        /// RmtInf is always constructed, so the payment block carries an RmtInf element unless the
        /// caller sets it to null.
        /// </summary>
        [XmlElement(ElementName = "RmtInf")]
        public RmtInf RmtInf { get; set; }

        public PmtInf()
        {
            this.PmtTpInf = new PmtTpInf();
            this.Dbtr = new Dbtr();
            this.DbtrAcct = new DbtrAcct();
            this.DbtrAgt = new DbtrAgt();
            // UltmtDbtr is created like the others, so it is serialized even when left unfilled;
            // the transaction list starts empty and writes no CdtTrfTxInf element until entries
            // are added.
            this.UltmtDbtr = new UltmtDbtr();
            this.CdtTrfTxInf = new List<CdtTrfTxInf>();
            this.RmtInf = new RmtInf();
        }
    }

    [Serializable]
    [XmlRoot(ElementName = "PmtTpInf")]
    public class PmtTpInf : IDisposable
    {
        public void Dispose()
        {
            GC.Collect();
        }

        [XmlElement(ElementName = "InstrPrty")]
        public string InstrPrty { get; set; }
        [XmlElement(ElementName = "SvcLvl")]
        public SvcLvl SvcLvl { get; set; }
        [XmlElement(ElementName = "LclInstrm")]
        public LclInstrm LclInstrm { get; set; }
        [XmlElement(ElementName = "CtgyPurp")]
        public CtgyPurp CtgyPurp { get; set; }

        public PmtTpInf()
        {
            this.SvcLvl = new SvcLvl();
            this.LclInstrm = new LclInstrm();
            this.CtgyPurp = new CtgyPurp();
        }
    }

    [Serializable]
    [XmlRoot(ElementName = "SvcLvl")]
    public class SvcLvl : IDisposable
    {
        public void Dispose()
        {
            GC.Collect();
        }

        [XmlElement(ElementName = "Cd")]
        public string Cd { get; set; }
    }

    [Serializable]
    [XmlRoot(ElementName = "LclInstrm")]
    public class LclInstrm : IDisposable
    {
        public void Dispose()
        {
            GC.Collect();
        }

        [XmlElement(ElementName = "Cd")]
        public string Cd { get; set; }
    }

    [Serializable]
    [XmlRoot(ElementName = "CtgyPurp")]
    public class CtgyPurp : IDisposable
    {
        public void Dispose()
        {
            GC.Collect();
        }

        [XmlElement(ElementName = "Cd")]
        public string Cd { get; set; }
    }

    [Serializable]
    [XmlRoot(ElementName = "Dbtr")]
    public class Dbtr : IDisposable
    {
        public void Dispose()
        {
            GC.Collect();
        }
        [XmlElement(ElementName = "Nm")]
        public string Nm { get; set; }
        [XmlElement(ElementName = "PstlAdr")]
        public PstlAdr PstlAdr { get; set; }
        /// <summary>
        /// Dbtr.Id reuses the Id type, so a debtor identifier follows the same ShouldSerializeOrgId
        /// rule and may also write an IBAN element.
        /// </summary>
        [XmlElement(ElementName = "Id")]
        public Id Id { get; set; }

        public Dbtr()
        {
            this.PstlAdr = new PstlAdr();
            this.Id = new Id();
        }
    }

    [Serializable]
    [XmlRoot(ElementName = "PstlAdr")]
    public class PstlAdr : IDisposable
    {
        public void Dispose()
        {
            GC.Collect();
        }

        /// <summary>
        /// Postal fields are optional strings and null ones are skipped, so an address with only
        /// Ctry set writes just Ctry plus any AdrLine entries.
        /// </summary>
        [XmlElement(ElementName = "PstCd")]
        public string PstCd { get; set; }
        [XmlElement(ElementName = "TwnNm")]
        public string TwnNm { get; set; }
        [XmlElement(ElementName = "Ctry")]
        public string Ctry { get; set; }
        /// <summary>
        /// Each entry becomes its own AdrLine element; an empty list emits none.
        /// </summary>
        [XmlElement(ElementName = "AdrLine")]
        public List<string> AdrLine { get; set; }

        public PstlAdr()
        {
            AdrLine = new List<string>();
        }
    }

    [Serializable]
    [XmlRoot(ElementName = "DbtrAcct")]
    public class DbtrAcct : IDisposable
    {
        public void Dispose()
        {
            GC.Collect();
        }

        /// <summary>
        /// Reuses the Id type, so an account carries both IBAN and OrgId children in the same shape
        /// as a party identifier.
        /// </summary>
        [XmlElement(ElementName = "Id")]
        public Id Id { get; set; }
        /// <summary>
        /// Ccy is a sibling of Id inside DbtrAcct and, like the other strings, is omitted when
        /// null.
        /// </summary>
        [XmlElement(ElementName = "Ccy")]
        public string Ccy { get; set; }

        public DbtrAcct()
        {
            this.Id = new Id();
        }
    }

    [Serializable]
    [XmlRoot(ElementName = "DbtrAgt")]
    public class DbtrAgt : IDisposable
    {
        public void Dispose()
        {
            GC.Collect();
        }

        [XmlElement(ElementName = "FinInstnId")]
        public FinInstnId FinInstnId { get; set; }

        public DbtrAgt()
        {
            // FinInstnId is pre-built so BIC can be set as DbtrAgt.FinInstnId.BIC directly; with
            // BIC null, the agent still serializes as DbtrAgt containing an empty FinInstnId.
            this.FinInstnId = new FinInstnId();
        }
    }

    [Serializable]
    [XmlRoot(ElementName = "FinInstnId")]
    public class FinInstnId : IDisposable
    {
        public void Dispose()
        {
            GC.Collect();
        }

        [XmlElement(ElementName = "BIC")]
        public string BIC { get; set; }
    }
    #endregion
}
