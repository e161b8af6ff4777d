/*
 * Numbered kinds of operation for a tracking record, with Nessuna as 0 and Inizio as 1.
 */
namespace Utility
{
    /// <summary>
    /// The kind of operation of a tracking record (FunzioniComuni.Track).
    /// </summary>
    public enum OperazioneTracciatura
    {
        Nessuna = 0,
        Inizio = 1,
        /// <summary>
        /// Each later member counts up from 2 in declaration order (Altro is 26), so inserting or
        /// moving one renumbers every member after it.
        /// </summary>
        Apre,
        Apertura,
        Uscita,
        Inserimento,
        Insert,
        Modifica,
        Delete,
        Eliminazione,
        Conferma,
        Stampa,
        Export,
        Importazione,
        ImportazioneDaFileCsv,
        Elaborazione,
        Esecuzione,
        Aggiornamento,
        Avviso,
        Informazione,
        Click,
        InAcquisizione,
        SoloTalreDor,
        AccessoNonSpecificato,
        ModificaNomeFileXml,
        ModificaStatoXml,
        Altro
    }
}
