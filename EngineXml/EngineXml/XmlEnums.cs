/// <summary>
/// Enumerations of the e-invoice engine, in the global namespace so that every caller sees them
/// without a using. FormatoStampa is the layout of the rendering: WinCoge is the program's own
/// stylesheet, AgenziaDelleEntrate the tax agency's; the other names are those layouts under the
/// names the callers give them.
/// </summary>
public static class XmlEnums
{
    public enum FormatoStampa
    {
        WinCoge = 0,
        AgenziaDelleEntrate = 1,
        XmlPuro = WinCoge,
        Html = WinCoge,
        Stampa = WinCoge,
        SDI = AgenziaDelleEntrate,
    }

    /// <summary>Outcome of opening an e-invoice file, from no problem to the gravest.</summary>
    public enum Severity
    {
        Information,
        VerificatisiErrori,
        FileNonSupportato,
        FileNonFattura,
        FileNonUtilizzabile,
    }

    public enum DocumentFormat
    {
        Html,
        PdF,
    }
}
