' Runs when the VAT registration form loads. It prepares the form in a fixed order: db is opened
' and handed to the form and its three grids, then the default year and VAT register are set, then
' stored settings are read into fields and controls. Licence and delegation checks decide what is
' shown, and panel visibility is set from DaNoi.
Imports TalreDor.FunzioniComuni
Imports TalreDor.DataBase
Imports TalreDor.GestioneTabelle
Imports TalreDor.varGlobali
Imports System
Imports System.Security.Cryptography
Imports BrariZa
Imports TalreDor.FunzioniDocfa24
Imports MdbSQL
Imports System.Runtime.InteropServices
Imports TalreDor.RegistroIvaPartite
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

    Private Sub RegistrazioniIva_Load(ByVal sender As System.Object,
                                    ByVal e As System.EventArgs) _
                                Handles MyBase.Load

        McHelp1.zCaption = "clicca qui per istruzioni su " & Text

        Dim ToolTip1 As New ToolTip()
        ToolTip1.SetToolTip(pAiCheckConto, "Consiglio conto con intelligenza artificiale")
        pAiCheckConto.BringToFront()

        ' db is opened first because every later ReadINIfile and RicTabN call, and each grid
        ' assignment, receives it.
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me)

        Ge.SettaDbSuTuttiGliRt(Me, db)

        Partner = Val(Ge.ReadINIfile(db, "DatiDitta", "Partner"))

        GrigliaRigheIva.Db = db

        GrigliaRigheMov.Db = db

        GrigliaRigheScad.Db = db

        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        NonFareTrovatoNelFormLoad = False

        ' Only after the year: under Mono the focus this moves leaves a field already filled.
        VideataIniziale(1)

        TipoDocPerSegnaDdtFatt = Ge.ReadINIfile(db, "ImpostazioniVarie", "TipoDocPerSegnaDdtFatt")

        RIvaX.Value = db.RicTabN("registriiva", "cod", "predef", -1)

        ObbligoTotFatDiControllo.Value = Val(Ge.ReadINIfile(db, "RegistrazioniIva", "ObbligoTotFatDiControllo"))

        ' A stored value of zero leaves the control-total field disabled, so the user cannot type
        ' a control total.
        If ObbligoTotFatDiControllo.Value = True Then
            TotDiControllo.Enabled = True
        Else
            TotDiControllo.Enabled = False
        End If

        ' CBool(Val(...)) turns a setting into a flag. Val returns 0 for text that does not start
        ' with a number, so such a setting becomes False, while "1" becomes True.
        UsoCodIvaPredefPerImportXml = CBool(Val(Ge.ReadINIfile(db, "ImportFattXml", "UsoCodIvaPredefPerImportXml")))

        UsoCodIvaPredefPerImportXmlRicevute = CBool(Val(Ge.ReadINIfile(db, "ImportFattXml", "UsoCodIvaPredefPerImportXmlRicevute")))

        ByteFattXmlNelDB = CBool(Val(Ge.ReadINIfile(db, "Varie", "ByteFattXmlNelDB")))

        UtenteFunzioniPersonalizzate = Ge.ReadINIfile(db, "DatiDitta", "UtenteFunzioniPersonalizzate")

        NoAggiornoAutoApprFattXmlEmesse = CBool(Val(Ge.ReadINIfile(db, "ImportFattXml", "NoAggiornoAutoApprFattXmlEmesse")))

        'VERSIONE PRO
        InfoLicN1.Visible = False
        ' InfoLicN1 was hidden just above. Without a valid Micro licence,
        ' VisualizzInfoLicSeNonCeNessunaLicenza is called on it and the XML invoice info label is
        ' hidden.
        If Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Micro) = False Then
            FunzioniComuni.VisualizzInfoLicSeNonCeNessunaLicenza(InfoLicN1)
            LabelMultiLineInfoFatXml.Visible = False
        End If
        'VERSIONE PRO

        Dim Errore As String = ""
        Dim Dal As Date
        Dim Al As Date

        ' After the call, the text left in Errore is shown in the XML info label. Dal and Al are
        ' not read afterwards.
        Call FunzioniComuni.VerificaDelegaNew(Val(Ge.ReadINIfile(db, "DatiDitta", "Partner")), Ge.ReadINIfile(db, "DatiDitta", "piva"), Ge.ReadINIfile(db, "DatiDitta", "Username"), Ge.ReadINIfile(db, "DatiDitta", "Password"), Errore, Dal, Al)

        LabelMultiLineInfoFatXml.zText = Errore

        NonSegnaloSeMancaTipoTrasmDatFatt.Value = Val(Ge.ReadINIfile(db, "RegistrazioniIva", "NonSegnaloSeMancaTipoTrasmDatFatt"))
        ImpostoAutomaticamenteTipoTrasmDatFatt.Value = Val(Ge.ReadINIfile(db, "RegistrazioniIva", "ImpostoAutomaticamenteTipoTrasmDatFatt"))

        NonDataRegAuto = CBool(Val(Ge.ReadINIfile(db, "DatiDitta", "NonDataRegAuto")))

        SpostaCartContabilizzate = CBool(Val(Ge.ReadINIfile(db, "DatiDitta", "SpostaCartContabilizzate")))

        ' DaNoi decides two panels: the self-invoice XML panel is shown when it is True, and the
        ' receipts import panel is hidden when it is False.
        If Ge.DaNoi() = True Then
            PanelAutofatturaXml.Visible = True
        End If

        ByteFattXmlNelDB = CBool(Val(Ge.ReadINIfile(db, "Varie", "ByteFattXmlNelDB")))

        If Ge.DaNoi = False Then
            pImportazCorrisp.Visible = False
        End If

    End Sub

End Class
