namespace WincogeXml
{
    using System;

    [Serializable]
    public class Streams
    {
        /// <summary>
        /// Filled by the caller; InviaAnomalia copies it unchanged into the outgoing report item,
        /// together with stream_name.
        /// </summary>
        public byte[] stream { get; set; } // Binary of the Report which should be used for sending reports via mail.
        /// <summary>
        /// Defaults to empty rather than null, so an item without a name still carries a string
        /// value.
        /// </summary>
        public string stream_name { get; set; } = String.Empty;
    }
}
