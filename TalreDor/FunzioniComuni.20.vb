' Fills a MAPI message object with the recipient, sender, subject and body for a document, and
' checks whether an electronic invoice status code blocks editing. The recipient comes from the
' anagrafiche row matching Cfp and Conto. The text templates come from the TIPIFATTURE row for the
' document type, and the sender comes from the DatiDitta INI section read through db.
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports GeneralCls.GeneralCls.TipiLic
Imports GeneralCls.GeneralCls
Imports Selnora.Selnora
Imports System.Security.Cryptography.X509Certificates
Partial Module FunzioniComuni


#Region "Funzioni vecchie Fatture"


    Public Sub SettaDatiEmailDestinatarioNew(ByVal Mapi As EngineXml.MAPIobjects, ByVal TipoDoc As String, ByVal NDoc As String, ByVal DtDoc As DateTime, ByVal Cfp As String, ByVal Conto As String, ByVal db As MdbSQL.Mdb)

        Dim EmailDestinatario As String = ""
        Dim OggettoMessaggio As String = ""
        Dim TestoMessaggio As String = ""

        EmailDestinatario = db.RicTabN("anagrafiche", "Email", "CFP", Cfp, "COD", Conto)
        ' The address is lowercased before validation, and a missing or invalid one falls back to
        ' a fixed address.
        EmailDestinatario = EmailDestinatario.ToLower
        If Not System.CommonExtend.IsValidEmailAddress(EmailDestinatario) Then
            EmailDestinatario = "emaildestinatario@xxxx.it"
        End If
        Dim Descr As String = db.RicTabN("TIPIFATTURE", "DescrPerFat", "COD", TipoDoc)
        ' This text replaces "$1" in configured templates; for example, NDoc "15" gives " N. 15
        ' del <date> ". Without a template, the default text appends it after Descr.
        Dim DescrDoc As String = " N. " & NDoc & " del " & Ge.DtToString(DtDoc) & " "
        OggettoMessaggio = db.RicTabN("TIPIFATTURE", "EmailOggetto", "COD", TipoDoc)
        If OggettoMessaggio = "" Then
            OggettoMessaggio = "Invio " & Descr & DescrDoc
        Else
            OggettoMessaggio = OggettoMessaggio.Replace("$1", DescrDoc)
        End If

        TestoMessaggio = db.RicTabN("TIPIFATTURE", "EmailMessaggio", "COD", TipoDoc)
        If TestoMessaggio = "" Then
            TestoMessaggio = "In allegato inviamo " & Descr & DescrDoc
        Else
            TestoMessaggio = TestoMessaggio.Replace("$1", DescrDoc)
        End If

        Mapi.MAPI_FromEmailAddress = Ge.ReadINIfile(db, "DatiDitta", "EmailMittente", "")
        Mapi.MAPI_FromEmailAddress = Mapi.MAPI_FromEmailAddress.ToLower
        If Not System.CommonExtend.IsValidEmailAddress(Mapi.MAPI_FromEmailAddress) Then
            Mapi.MAPI_FromEmailAddress = "emailmittente@xxxx.it"
        End If
        Mapi.MAPI_EmailAddress = EmailDestinatario
        Mapi.MAPI_Subject = OggettoMessaggio
        Mapi.MAPI_Body = TestoMessaggio
        ' Sending is enabled only when the license check passes.
        If Ge.LicenzaValida(TipiLic.LiceneaCoge) Then Mapi.MAPI_Enabled = True Else Mapi.MAPI_Enabled = False

    End Sub

    ''' <summary>
    ''' Returns an empty string when the status allows editing. The statuses "", "0000", "7000" and
    ''' "2000" pass, and any other code returns a message that includes its StatiXml description.
    ''' </summary>
    Public Function VerificaSeStatoConsenteModifica(ByVal Statoxml As String, ByVal db As MdbSQL.Mdb) As String
        Dim Msg As String = ""
        If Statoxml <> "" And Statoxml <> "0000" And Statoxml <> "7000" And Statoxml <> "2000" Then
            Msg = "Fattura elettronica in stato " + Statoxml + " " + db.RicTabN("StatiXml", "descrizione", "Cod", Statoxml)
        End If
        Return Msg

    End Function
#End Region

End Module
