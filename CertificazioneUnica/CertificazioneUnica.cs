/*
 * Builds the fixed-width lines of a text file and writes them to disk. CertificazioneUnicaHeader
 * holds the fields of the A and B lines, builds the A, B and Z lines, and writes the file.
 * CertificazioneUnicaDati is bound to one header and builds the D and H lines for one recipient,
 * reading the header's fields as it goes. Callers fill the public fields, call CreaRecordA,
 * CreaRecordB and CreaRecordZ, and gather the D and H strings into one StringBuilder for
 * CreaFileCu. Every line ends with 'A' and is sized toward 1898 characters.
 */
using System;
using System.Text;
using System.Linq;
using System.IO;

namespace Certificazione_Unica
{
    /// <summary>
    /// Produces the A, B and Z lines and the output file, and supplies the padding helpers that
    /// CertificazioneUnicaDati also calls for its fixed-width fields.
    /// </summary>
    public class CertificazioneUnicaHeader
    {
        /// <summary>
        /// Built lines. Each stays null until its Crea method runs, and CreaFileCu reads all three.
        /// </summary>
        public  string RecordA;
        public  string RecordB;
        public  string RecordZ;
        /// <summary>
        /// Written verbatim after the leading spaces of line A. Its seven characters are counted in
        /// CreaRecordA's width arithmetic.
        /// </summary>
        public  string cur = "CUR2001";
        //parametri record A
        public string CodFisc = "";
        // PArametri record B
        public string CodFiscSostituto = "";
        public string CodFiscRappresentante = "";
        public string CognomeSostituto = "";
        public string NomeSostituto = "";
        public string DenominazioneSostituto = "";
        public string EmailSostituto = "";
        public string IndirizzoSostituto = "";
        public string IndirizzoLocazioneSostituto = "";
        public string TelefonoSostituto = "";
        public string CodCaricaSostituto = "";
        public string ComuneSostituto = "";
        public string ProvinciaSostituto = "";
        public string CapSostituto = "";
        public string DataFirmaSostituto = "";
        public string CodAttiviaSostituto = "";
        public string CognomeRappresentante = "";
        public string CodCaricaRappresentante = "";
        public string NomeRappresentante = "";
        public string Codicefiscalesocietà = "";
        public string CodiceFiscaledichiarante = "";
        public string CodFiscIntermediario = "";

        public string CognomeoDenominazione = "";
        public string Nome = "";
        public string Denominazione = "";
        public string Prov = "";
        public string Comune = "";
        public string Cap = "";
        public string Indirizzo = "";
        public string Telefono= "";
        public string Email = "";
        public string CodAttivita = "";

        /// <summary>
        /// Width is 1 + 14 + 7 + CodFisc + padding + 1. A 16-character CodFisc gets 1859 spaces and
        /// an 11-character one gets 1864, so both give 1898. CodFisc is not padded or cut, so any
        /// other length changes the total.
        /// </summary>
        public void CreaRecordA()
        {
            StringBuilder RecA = new StringBuilder();
            RecA.Append("A");
            RecA.Append(' ', 14);
            RecA.Append(cur);
            RecA.Append(CodFisc);
            if(CodFisc.Length >11)
            {
                RecA.Append(' ', 1859);
            }
            else
            {
                RecA.Append(' ', 1864);
            }
            RecA.Append("A");
            RecordA = RecA.ToString();
        }

        /// <summary>
        /// Layout is "Z", 14 spaces, six 9-digit counters, 1828 spaces and "A": 1 + 14 + 54 + 1828
        /// + 1 = 1898. NrecordD fills two of the counter slots, and a count of more than nine
        /// digits widens the line.
        /// </summary>
        public void CreaRecordZ(int NrecordB, int NrecordD)
        {
            // This local hides the field of the same name, which is why the result is stored
            // through this.RecordZ.
            StringBuilder RecordZ = new StringBuilder();
            RecordZ.Append("Z");
            RecordZ.Append(' ', 14);
            CreaCampoConZeriDavanti(9, NrecordB.ToString(), RecordZ);
            RecordZ.Append('0', 9);
            CreaCampoConZeriDavanti(9, NrecordD.ToString(), RecordZ);
            RecordZ.Append('0', 9);
            CreaCampoConZeriDavanti(9, NrecordD.ToString(), RecordZ);
            RecordZ.Append('0', 9);
            RecordZ.Append(' ', 1828);
            RecordZ.Append("A");
            this.RecordZ = RecordZ.ToString();
        }

        /// <summary>
        /// Left-aligns dato in exactly lunghezza characters and cuts it if it is longer. For
        /// example, (5, "ABCDEFG") gives "ABCDE" and (5, "AB") gives "AB   ". A null dato throws on
        /// its Length.
        /// </summary>
        public void CreaCampo(int lunghezza, string dato, StringBuilder RecB, bool Numerico = false)
        {
            if (dato != "")
            {
                if (dato.Length > lunghezza)
                {
                    RecB.Append(dato.Substring(0, lunghezza));
                }
                else
                {
                    if (Numerico)
                    {
                        RecB.Append(dato);
                        // With Numerico the fill is zeros after the value, not before: (4, "7", …,
                        // true) gives "7000".
                        RecB.Append('0', lunghezza - dato.Length);
                    }
                    else
                    {
                        RecB.Append(dato);
                        RecB.Append(' ', lunghezza - dato.Length);
                    }
                }
            }
            else
            {
                // Empty input still takes the full width, so the positions of later fields do not
                // shift.
                RecB.Append(' ', lunghezza);
            }
        }

        /// <summary>
        /// Right-aligns with leading zeros, for example (9, "42") gives "000000042". Longer input
        /// is not cut, and empty input appends nothing, so the record becomes lunghezza characters
        /// shorter.
        /// </summary>
        public void CreaCampoConZeriDavanti(int lunghezza, string dato, StringBuilder RecB)
        {
            if (dato != "")
            {
                if (dato.Length < lunghezza)
                {
                    RecB.Append('0', lunghezza - dato.Length);
                }
                RecB.Append(dato);
            }
        }
        /// <summary>
        /// Both branches share the same layout. They differ only in which names go into the first
        /// two name slots and whether the representative block carries real data or fixed zeros and
        /// blanks.
        /// </summary>
        public void CreaRecordB(int NCert)
        {

            // Any code other than "0", including the empty default, takes this branch with the
            // representative's details filled in.
            if (CodCaricaRappresentante != "0")
            {
                int n = NCert;
                StringBuilder RecB = new StringBuilder();
                RecB.Append("B");
                // Appended unpadded. With an 11-character value and every zero-padded field
                // non-empty, the line totals 1898 characters like A and Z. A 16-character value
                // makes it 1903.
                RecB.Append(CodFiscSostituto);
                RecB.Append(' ', 5);
                RecB.Append("00000001");
                RecB.Append(' ', 34);
                RecB.Append("02327910580");
                RecB.Append(' ', 20);
                RecB.Append("00");
                CreaCampo(24, CognomeSostituto, RecB);
                CreaCampo(20, NomeSostituto, RecB);
                CreaCampo(60, DenominazioneSostituto, RecB);
              
                CreaCampo(100, IndirizzoSostituto, RecB);
                CreaCampo(12, Telefono, RecB);
                RecB.Append("00");
                CreaCampo(16, CodFiscRappresentante, RecB);
                CreaCampoConZeriDavanti(2, CodCaricaRappresentante, RecB);
                CreaCampo(24, CognomeRappresentante, RecB);
                CreaCampo(20, NomeRappresentante, RecB);
                CreaCampoConZeriDavanti(11, CodiceFiscaledichiarante, RecB);
                RecB.Append(' ', 18);
                // Values of up to six digits come out eight digits wide: 42 becomes "00000042". A
                // seven-digit value gets no padding.
                if (n.ToString().Length < 7)
                {
                    RecB.Append('0', 8 - n.ToString().Length);
                }
                RecB.Append(n.ToString());
                RecB.Append("0");
                RecB.Append("1");
                CreaCampo(16, CodFiscIntermediario, RecB);
                // The ten-character slot holds the date between two "1" characters. It stays ten
                // wide only when DataFirmaSostituto has eight characters.
                if (CodFiscIntermediario != "")
                {
                    RecB.Append("1");
                    RecB.Append(DataFirmaSostituto);
                    RecB.Append("1");
                }
                else
                {
                    RecB.Append('0', 10);
                }
                RecB.Append(' ', 89);
                RecB.Append('0');
                RecB.Append(' ', 1370);
                RecB.Append("A");

                RecordB = RecB.ToString();
            }
            else
            {
                int n = NCert;
                StringBuilder RecB = new StringBuilder();
                RecB = new StringBuilder();
                RecB.Append("B");
                RecB.Append(CodFiscSostituto);
                RecB.Append(' ', 5);
                RecB.Append("00000001");
                RecB.Append(' ', 34);
                RecB.Append("02327910580");
                RecB.Append(' ', 20);
                RecB.Append("00");
                // In this branch the representative's surname and name occupy the slots that the
                // other branch fills with CognomeSostituto and NomeSostituto.
                CreaCampo(24, CognomeRappresentante, RecB);
                CreaCampo(20, NomeRappresentante, RecB);
                CreaCampo(60, DenominazioneSostituto, RecB);
              
                CreaCampo(100, IndirizzoSostituto, RecB);
                CreaCampo(12, Telefono, RecB);
                RecB.Append("00");
                CreaCampo(16, CodFiscRappresentante, RecB);
                // These constants yield "00", 44 blanks and eleven zeros ("0" plus the ten given),
                // so the line keeps the same width as the other branch.
                CreaCampoConZeriDavanti(2, "00", RecB);
                CreaCampo(24, "", RecB);
                CreaCampo(20, "", RecB);
                CreaCampoConZeriDavanti(11, "0000000000", RecB);
                RecB.Append(' ', 18);
                if (n.ToString().Length < 7)
                {
                    RecB.Append('0', 8 - n.ToString().Length);
                }
                RecB.Append(n.ToString());
                RecB.Append("0");
                RecB.Append("1");
                CreaCampo(16, CodFiscIntermediario, RecB);
                if (CodFiscIntermediario != "")
                {
                    RecB.Append("1");
                    RecB.Append(DataFirmaSostituto);
                    RecB.Append("1");
                }
                else
                {
                    RecB.Append('0', 10);
                }
                RecB.Append(' ', 89);
                RecB.Append('0');
                RecB.Append(' ', 1370);
                RecB.Append("A");

                RecordB = RecB.ToString();
            }

        }


        /// <summary>
        /// CreaRecordA, CreaRecordB and CreaRecordZ must run first. RecordDH holds the
        /// already-built D and H lines, and a null RecordDH throws on ToString.
        /// </summary>
        public void CreaFileCu(StringBuilder RecordDH, string percorsofile)
        {
            
                
            
                StringBuilder newLine = new StringBuilder().AppendLine(RecordA)
                                     .AppendLine(RecordB)
                                     .AppendLine(RecordDH.ToString())
                                    .AppendLine(RecordZ);

                // Removes the empty line left when RecordDH already ends with a line break.
                // Replace edits newLine in place in one pass, so three consecutive line breaks
                // still leave one empty line.
                StringBuilder recordSenzaSpazi = newLine.Replace(Environment.NewLine + Environment.NewLine, Environment.NewLine);

                // Overwrites any existing file at percorsofile, using File.WriteAllText's default
                // UTF-8 encoding.
                File.WriteAllText(percorsofile, recordSenzaSpazi.ToString());
           
            


        }
    }



    /// <summary>
    /// Builds one recipient's D and H lines as a fixed 89-character prefix followed by 24-character
    /// code/value blocks, padded to 1898 characters. Header values such as CodFiscSostituto come
    /// from certi, which must be filled before either method runs.
    /// </summary>
    public class CertificazioneUnicaDati
    {
        public CertificazioneUnicaHeader certi;
        public string CodFiscPercettore = "";
        public string CognomePercettore = "";
        public string NomePercettore = "";
        public string SessoPercettore = "";
        public string DataNascitaPercettore = "";
        public string ComunePercettore = "";
        public string ProvinciaPercettore = "";
        public string Causale = "";
        public string anno = "";
        public string AmmontareLordo = "";
        public string Codice = "";
        public string SommeNonRitenuta = "";
        public string AltreSommeNonRit = "";
        public string Imponibile = "";
        public string Ritenuta = "";  
        /// <summary>
        /// ncampi is the running width of the blocks written since the last reset. conta decides
        /// whether CreaCampo, CreaCampoData and CreaCampoFirma add to it. RiempiDiSpaziDavanti
        /// ignores conta.
        /// </summary>
        public int ncampi;
        public bool conta;

        public CertificazioneUnicaDati(CertificazioneUnicaHeader certi)
        {
            this.certi = certi;
        }
        /// <summary>
        /// The prefix is "H" + 16 + 8 + 16 + 5 + 43 = 89 characters when nprog has at most five
        /// digits. The blocks follow, then CreaCampiVuoti closes the line.
        /// </summary>
        public string CreaRecordH(int nprog)
        {
            StringBuilder RecH = new StringBuilder();
            RecH.Append("H");
            certi.CreaCampo(16, certi.CodFiscSostituto, RecH);
            RecH.Append("00000001");
            certi.CreaCampo(16, CodFiscPercettore, RecH);
            if (nprog.ToString().Length < 5)
            {
                RecH.Append('0', 5 - nprog.ToString().Length);
            }
            RecH.Append( nprog.ToString());
            RecH.Append(' ',43);
            // Both values are shared fields, so they are reset before any block is written.
            // Otherwise counts left from a previous line would shorten this line's padding.
            conta = true;
           ncampi = 0;
           CreaCampo("AU001001", Causale, RecH);
           // Twelve spaces plus the value make 16 only for a four-character anno, which keeps the
           // 24 that CreaCampoData counts accurate.
           CreaCampoData("AU001002", anno, 12, RecH);
           RiempiDiSpaziDavanti("AU001004", AmmontareLordo, RecH);
           RiempiDiSpaziDavanti("AU001005", SommeNonRitenuta, RecH);
           RiempiDiSpaziDavanti("AU001006", Codice, RecH);
           RiempiDiSpaziDavanti("AU001007", AltreSommeNonRit, RecH);
           RiempiDiSpaziDavanti("AU001008", Imponibile, RecH);
           RiempiDiSpaziDavanti("AU001009", Ritenuta, RecH);
            CreaCampiVuoti(RecH);



            return RecH.ToString();
        }
        /// <summary>
        /// Writes the code followed by dato right-aligned in 16 characters: "1500" becomes twelve
        /// spaces then "1500". Empty input writes nothing, and input longer than 16 is not cut.
        /// </summary>
        public void RiempiDiSpaziDavanti(string campo, string dato, StringBuilder RecH)
        {
            if (dato != "")
            {
                RecH.Append(campo);
                if ((dato).Length < 16)
                {

                    RecH.Append(' ', 16 - dato.Length);
                }
                RecH.Append(dato);
                // Always counts 24, even when dato is longer and the block is therefore wider.
                ncampi = ncampi + 24;
            }
        }

        /// <summary>
        /// Same 89-character prefix as H ("D" + 16 + 8 + 16 + 5 + 23 + 19 + 1). Next come the
        /// blocks for certi's details, the recipient's details and the dates, each skipped when its
        /// value is empty.
        /// </summary>
        public string CreaRecordD(int nprog)
        {
            StringBuilder RecD = new StringBuilder();
            RecD.Append("D");
            certi.CreaCampo(16, certi.CodFiscSostituto, RecD);
            RecD.Append("00000001");
            certi.CreaCampo(16, CodFiscPercettore, RecD);
            if (nprog.ToString().Length < 5)
            {
                RecD.Append('0', 5 - nprog.ToString().Length);
            }
            RecD.Append(nprog.ToString());
            RecD.Append('0', 23);
            RecD.Append(' ', 19);
            RecD.Append("0");
            conta = true;
            ncampi = 0;
            CreaCampo("DA001001",certi.CodFiscSostituto , RecD);
            // With no surname, the name slot DA001002 holds DenominazioneSostituto and DA001003 is
            // left out.
            if (certi.CognomeSostituto == "")
            {
                CreaCampo("DA001002", (certi.DenominazioneSostituto), RecD);
            }
            else
            {
                CreaCampo("DA001002", (certi.CognomeSostituto), RecD);
                CreaCampo("DA001003", (certi.NomeSostituto), RecD);
            }
            CreaCampo("DA001004",certi.ComuneSostituto , RecD);
            CreaCampo("DA001005",certi.ProvinciaSostituto , RecD);
            CreaCampo("DA001006", certi.CapSostituto, RecD);
            CreaCampo("DA001007",certi.IndirizzoLocazioneSostituto, RecD);
            CreaCampo("DA001010", certi.CodAttiviaSostituto, RecD);
            CreaCampo("DA002001", CodFiscPercettore, RecD);
            CreaCampo("DA002002", CognomePercettore, RecD);
            CreaCampo("DA002003", NomePercettore, RecD);
            CreaCampo("DA002004", SessoPercettore, RecD);
            CreaCampoData("DA002005", DataNascitaPercettore, 8, RecD);
            CreaCampo("DA002006", ComunePercettore, RecD);
            CreaCampo("DA002007", ProvinciaPercettore, RecD);
            CreaCampoData("DA003001",certi.DataFirmaSostituto, 8,RecD);
            CreaCampoFirma("DA003002", RecD);

            CreaCampiVuoti(RecD);
            // Left false after the D line, so later CreaCampo calls outside a record builder do
            // not change ncampi.
            conta = false;
            return RecD.ToString();
        }

        /// <summary>
        /// The added 90 is the 89-character prefix plus the closing 'A'. The padding is therefore
        /// 1898 - 90 - ncampi, and the line totals 1898. Blocks wider than 1808 make the count
        /// negative, and Append then throws.
        /// </summary>
        public void CreaCampiVuoti(StringBuilder recD)
        {
            ncampi = ncampi + 90;
            int n = 1898 - ncampi;
            recD.Append(' ', n);
            recD.Append('A');
        }
        /// <summary>
        /// Writes a value as one or more 24-character blocks. The first block is the code plus 16
        /// characters, and each continuation block is the code, '+' and 15 characters. Empty input
        /// writes nothing.
        /// </summary>
        public void CreaCampo(string campo, string dato, StringBuilder recD)
        {
            if (dato != "")
            {
                if (dato.Length > 16)
                {
                    if (conta)
                    {
                        ncampi = ncampi + 24;
                    }
                    recD.Append(campo);
                    recD.Append(dato.Substring(0, 16));
                    int n = 16;
                	// m counts the full 15-character continuation chunks after the first 16
                	// characters, and the loop runs once more for the remainder. For a
                	// 40-character value, m = 24 / 15 = 1, giving chunks 16 + 15 + 9 in three
                	// blocks (72 counted).
                	int m=(dato.Length-16)/15;
               
                    for (int i = 0; i < m+1; i++)
                    {
                        if (conta)
                        {
                            ncampi = ncampi + 24;
                        }
                        recD.Append(campo);
                        recD.Append('+');
                        if (i == m)
                        {
                            recD.Append(dato.Substring(n, dato.Length-n));
                             if (16 - (dato.Substring(n, dato.Length - n)).Length>0)
                            {
                                // The remainder is at most 14 characters, so padding it to 15
                                // keeps this block at 24. When the remainder is empty, the block
                                // holds only spaces.
                                recD.Append(' ', 15 - (dato.Substring(n, dato.Length - n)).Length);
                            }
                        }
                        else
                        {
                            
                            recD.Append(dato.Substring(n, 15));
                        }
                        n = n + 15;

                    }
                }
                else
                {

                    recD.Append(campo);
                    recD.Append(dato);
                    if (16 - dato.Length>0)
                    {
                        recD.Append(' ', 16 - dato.Length);
                    }
                    if (conta)
                    {
                        ncampi = ncampi + 24;
                    }
                }
            }
        }

        /// <summary>
        /// Writes the code, Nspazi spaces, then dato. It counts 24, which matches only when Nspazi
        /// plus the length of dato is 16, as with 8 plus an eight-character date.
        /// </summary>
        public void CreaCampoData(string campo, string dato, int Nspazi,StringBuilder recD)
        {
            if (dato != "")
            {

                recD.Append(campo);
                recD.Append(' ', Nspazi);
                recD.Append(dato);
                if (conta)
                {
                    ncampi = ncampi + 24;
                }
            }
        }

        /// <summary>
        /// Always writes the DA003002 code followed by 15 spaces and "1", a 24-character block.
        /// </summary>
        public void CreaCampoFirma(string campo, StringBuilder recD)
        {

            recD.Append("DA003002");
            recD.Append(' ', 15);
            recD.Append("1");
            if (conta)
            {
                ncampi = ncampi + 24;
            }
        }
    }
}
