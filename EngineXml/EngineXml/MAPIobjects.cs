namespace EngineXml
{
    /// <summary>
    /// Data of the e-mail that goes with an invoice shown in the viewer (sender, recipient,
    /// subject, text); MAPI_Enabled tells whether sending by mail is offered.
    /// </summary>
    public class MAPIobjects
    {
        public string MAPI_FromEmailAddress { get; set; } = string.Empty;
        public string MAPI_EmailAddress { get; set; } = string.Empty;
        public string MAPI_Subject { get; set; } = string.Empty;
        public string MAPI_Body { get; set; } = string.Empty;
        public bool MAPI_Enabled { get; set; }
    }
}
