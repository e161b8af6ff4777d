' Loads the company's electronic-invoicing settings from the database-backed key/value store into
' the form's controls, lets the user edit them, checks a few fields and writes every value back.
' On load the form opens its database connection and binds it to the contained controls. It then
' runs the delegation check with the stored partner credentials, which fills the info label, and
' only after that reads the settings into the controls. The HTML/PDF print choice is settled by
' ValutaScelteHtmlPdf both after reading and during save, and that method also stores it. Closing
' releases the connection and clears the shared open-form marker.
Imports GeneralCls.GeneralCls
Imports Extensions
Imports Utility.LOGGERINIT
Imports Database

Public Class ImpostazioniFattElett

    ''' <summary>
    ''' EN and db are passed together to db.Open; db is then shared by every read and write on the
    ''' form until FormClosing calls mClose.
    ''' </summary>
    Private EN As New MdbSQL.Mengine
    Private db As New MdbSQL.Mdb
    Private Ge As New GeneralCls.GeneralCls

    Private Shared classLogger As Logger = myLogger

    Private Sub ImpostazioniFattElettr_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Records this form's caption in the shared marker while it is open; FormClosing resets it
        ' to an empty string.
        FormImpostazioniAperto = Text

        ' Must run before SettaDbSuTuttiGliRt and any ReadINIfile call, because all of them work
        ' through db.
        db.Open(EN, DbDitta.StrConn, My.Forms.Start, Me, Nothing, False, False)

        Ge.SettaDbSuTuttiGliRt(Me, db)

        ' Val followed by CInt turns a missing or non-numeric Partner value into 0, while "10"
        ' becomes 10.
        Dim TipoPartner As Integer = CInt(Val(Ge.ReadINIfile(db, "DatiDitta", "Partner", "")))
        Dim PivaDitta As String = Ge.ReadINIfile(db, "DatiDitta", "piva", "")
        Dim Utente As String = Ge.ReadINIfile(db, "DatiDitta", "Username", "")
        Dim PasswordUtente As String = Ge.ReadINIfile(db, "DatiDitta", "Password", "")

        Dim Scadenza As Date
        Dim ScadenzaTest As Date
        ' Writes its result into the label's zText; the two date variables are not read again in
        ' this method.
        VerificaDelegaNew(TipoPartner, PivaDitta, Utente, PasswordUtente, LabelMultiLineInfoFatXml.zText, Scadenza, ScadenzaTest, Ge.ReadINIfile(db, "DatiDitta", "ClientID", ""))

        ' Runs after the delegation check, so the info label is already filled when the controls
        ' are populated.
        lettura()

    End Sub

    Private Sub ImpostazioniFattElettr_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        db.mClose()
        FormImpostazioniAperto = ""
    End Sub

    ''' <summary>
    ''' Every key is read with an empty default. Flags and numbers go through Val, so a missing key
    ''' shows as 0 rather than failing. Keys come from the DatiDitta, RegFatture and Varie sections.
    ''' </summary>
    Private Sub lettura()

        Piva.Value = Ge.ReadINIfile(db, "DatiDitta", "piva", "")
        CodFisc.Value = Ge.ReadINIfile(db, "DatiDitta", "codfisc", "")
        PaRagSoc.Value = Ge.ReadINIfile(db, "DatiDitta", "PaRagSoc", "")
        PaIndirizzo.Value = Ge.ReadINIfile(db, "DatiDitta", "PaIndirizzo", "")
        PaCap.Value = Ge.ReadINIfile(db, "DatiDitta", "PaCap", "")
        PaLocalita.Value = Ge.ReadINIfile(db, "DatiDitta", "PaLocalita", "")
        PaProv.Value = Ge.ReadINIfile(db, "DatiDitta", "PaProv", "")
        IscrizRea.Value = Ge.ReadINIfile(db, "DatiDitta", "IscrizRea", "")
        RegimeFiscale.Value = Ge.ReadINIfile(db, "DatiDitta", "RegimeFiscale", "")
        CapitaleSociale.Value = Val(Ge.ReadINIfile(db, "DatiDitta", "CapitaleSociale", ""))
        SocioUnico.Value = Ge.ReadINIfile(db, "DatiDitta", "SocioUnico", "")
        DittaInLiquidazione.Value = Val(Ge.ReadINIfile(db, "DatiDitta", "DittaInLiquidazione", ""))
        CodFiscDatiTrasm.Value = Ge.ReadINIfile(db, "DatiDitta", "CodFiscDatiTrasm", "")
        DenominazioneTerzo.Value = Ge.ReadINIfile(db, "DatiDitta", "DenominazioneTerzo", "")
        PivaTerzo.Value = Ge.ReadINIfile(db, "DatiDitta", "PivaTerzo", "")
        CodFiscTerzo.Value = Ge.ReadINIfile(db, "DatiDitta", "CodFiscTerzo", "")
        SoggettoEmittente.Value = Ge.ReadINIfile(db, "DatiDitta", "SoggettoEmittente", "")

        SpostaCartContabilizzate.Value = Val(Ge.ReadINIfile(db, "DatiDitta", "SpostaCartContabilizzate", ""))
        NonDataRegAuto.Value = Val(Ge.ReadINIfile(db, "DatiDitta", "NonDataRegAuto", ""))

        VisualizzoSdi.Value = Val(Ge.ReadINIfile(db, "RegFatture", "VisualizzoSdi", ""))

        OpenSSL.Value = Val(Ge.ReadINIfile(db, "Varie", "OpenSSL", ""))

        Partner.Value = Val(Ge.ReadINIfile(db, "DatiDitta", "Partner", ""))
        ClientID.Value = Ge.ReadINIfile(db, "DatiDitta", "ClientID", "")
        Username.Value = Ge.ReadINIfile(db, "DatiDitta", "Username", "")
        Password.Text = Ge.ReadINIfile(db, "DatiDitta", "Password", "")

        NomenclaturaAe.Value = Val(Ge.ReadINIfile(db, "RegFatture", "NomenclaturaAe", ""))
        NoNumDataNelNomeFile.Value = Val(Ge.ReadINIfile(db, "RegFatture", "NoNumDataNelNomeFile", ""))
        XmlMinuscolo.Value = Val(Ge.ReadINIfile(db, "RegFatture", "XmlMinuscolo", ""))
        EscludoRIgheDescrittive.Value = Val(Ge.ReadINIfile(db, "RegFatture", "EscludoRIgheDescrittive", ""))
        No1310.Value = Val(Ge.ReadINIfile(db, "RegFatture", "No1310", ""))


        Demo.Value = Val(Ge.ReadINIfile(db, "DatiDitta", "Demo", ""))

        EmailMittente.Value = Ge.ReadINIfile(db, "DatiDitta", "EmailMittente", "")
        TelMittente.Value = Ge.ReadINIfile(db, "DatiDitta", "TelMittente", "")

        CodiceTipoPredef.Value = Ge.ReadINIfile(db, "DatiDitta", "CodiceTipoPredef", "")

        ' StampaFE is read through Database_INIFILE instead of Ge. A value of "1" selects HTML and
        ' "2" selects PDF; anything else leaves both options unchecked, and ValutaScelteHtmlPdf
        ' then picks the default.
        Dim StampaFe As Database_INIFILE = Database_INIFILE.readValue("DatiDitta", "StampaFE", Nothing)
        If StampaFe.Valore <> "" Then
            If StampaFe.Valore = "1" Then
                optFattHtml.Checked = True
            End If

            If StampaFe.Valore = "2" Then
                optFattPdf.Checked = True
            End If
        End If

        ' Applies the HTML/PDF rule and stores the result as soon as the form loads, even if the
        ' user does not save.
        ValutaScelteHtmlPdf()


    End Sub

    ''' <summary>
    ''' Settles the print format and stores it. With neither option checked, PDF is chosen when
    ''' isAcrobatReader is true and HTML otherwise. A PDF choice is switched to HTML when
    ''' isAcrobatReader is false. For example, a stored "2" on a machine without the reader becomes
    ''' HTML, and "1" is written back.
    ''' </summary>
    Private Sub ValutaScelteHtmlPdf()

        Dim bHtml As Boolean = optFattHtml.Checked
        Dim bPdf As Boolean = optFattPdf.Checked

        If (Not bHtml) And (Not bPdf) Then
            If EngineXml.XmlUtils.isAcrobatReader = True Then
                optFattPdf.Checked = True
            Else
                optFattHtml.Checked = True
            End If
        ElseIf (bPdf = True) And (EngineXml.XmlUtils.isAcrobatReader() = False) Then
            optFattHtml.Checked = True
        End If

        ' Any state other than HTML checked is stored as "2".
        Dim Html As String = IIf(optFattHtml.Checked = True, "1", "2")
        Database_INIFILE.writeValue("DatiDitta", "StampaFE", Html, Nothing)


    End Sub

    Private Sub Partner_zKeyUp(sender As Object, e As EventArgs) Handles Partner.zKeyUp

    End Sub

    Private Sub McTab1_Load(sender As Object, e As EventArgs)

    End Sub

   
    Private Sub optFattHtml_CheckedChanged(sender As Object, e As EventArgs) Handles optFattHtml.CheckedChanged

    End Sub

    ''' <summary>
    ''' Asks for confirmation if the VAT number has changed, collects missing or invalid fields into
    ''' a single warning, and if the user accepts, writes all settings and closes the form.
    ''' </summary>
    Private Sub PSalvaImpostazioni_Click(sender As Object, e As EventArgs) Handles PSalvaImpostazioni.Click

        ' Compares against the stored value; when none is stored yet, as on first setup, no
        ' confirmation is asked.
        Dim PivaOriginale As String = Ge.ReadINIfile(db, "DatiDitta", "piva", "")

        If PivaOriginale <> "" Then

            If Piva.Value <> PivaOriginale Then

                ' DefaultButton2 makes No the default answer, so pressing Enter cancels the save.
                If MsgBox("La partita iva è stata modificata:" & vbCrLf & _
                       "i precedenti documenti sono stati registrati con la precedente partita iva!" & vbCrLf & _
                       "proseguo ugualmente ?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                    Exit Sub
                End If

            End If

        End If

        ' Errors do not block saving. They are gathered here and shown once, and the user can
        ' still choose to proceed.
        Dim Errori As String = ""
        If PaRagSoc.Value = "" Then Errori &= vbCrLf & "- Manca ragione sociale"
        If PaIndirizzo.Value = "" Then Errori &= vbCrLf & "- Manca indirizzo"
        If PaCap.Value = "" Then Errori &= vbCrLf & "- Manca cap"
        If PaLocalita.Value = "" Then Errori &= vbCrLf & "- Manca Localita"
        If PaProv.Value = "" Then Errori &= vbCrLf & "- Manca provincia"

        If CodFiscDatiTrasm.Value = "" Then
            Errori &= vbCrLf & "- Nella casella: " & vbCrLf & CodFiscDatiTrasm.zCaption & vbCrLf & "bisogna inserire un codice fiscale (quello dell'azienda o, per alcune piattaforme quello indicato dal fornitore del servizio)"
        End If

        ' The first two characters are taken as a province code, which must exist in Province.Cod.
        ' The rest must pass Ge.isAlpha. For example, "RM123456" splits into "RM" and "123456".
        If IscrizRea.Value <> "" Then
            Dim ProvincIscrizRea As String = Mid(IscrizRea.Value.ToString, 1, 2)
            Dim NumeroIscrizRea As String = Mid(IscrizRea.Value.ToString, 3)
            If Not db.Esiste("Province", "Cod", ProvincIscrizRea) Then
                Errori &= vbCrLf & "- " & IscrizRea.zCaption & " provincia errata"
            End If
            If Not Ge.isAlpha(NumeroIscrizRea) Then
                Errori &= vbCrLf & "- " & IscrizRea.zCaption & " numero errato (è necessario inserirlo di seguito alla provincia senza spazi, trattini, ecc.)"
            End If
        End If


        ' OrElse means the message box is shown only when at least one error was collected.
        If Errori = "" OrElse MsgBox(Errori & vbCrLf & vbCrLf & "proseguo ugualmente?", MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Spaces are removed before the value is stored.
            IscrizRea.Value = IscrizRea.Value.ToString.Replace(" ", "")

            Ge.WriteINIfile(db, "DatiDitta", "piva", Piva.Value.ToString)
            Ge.WriteINIfile(db, "DatiDitta", "codfisc", CodFisc.Value.ToString)
            Ge.WriteINIfile(db, "DatiDitta", "PaRagSoc", PaRagSoc.Value)
            Ge.WriteINIfile(db, "DatiDitta", "PaIndirizzo", PaIndirizzo.Value)
            Ge.WriteINIfile(db, "DatiDitta", "PaCap", PaCap.Value)
            Ge.WriteINIfile(db, "DatiDitta", "PaLocalita", PaLocalita.Value)
            Ge.WriteINIfile(db, "DatiDitta", "PaProv", PaProv.Value)
            Ge.WriteINIfile(db, "DatiDitta", "IscrizRea", IscrizRea.Value)
            Ge.WriteINIfile(db, "DatiDitta", "RegimeFiscale", RegimeFiscale.Value)
            ' Booleans and flags go through Val before writing, matching how lettura reads them
            ' back with Val.
            Ge.WriteINIfile(db, "DatiDitta", "CapitaleSociale", CapitaleSociale.Value)
            Ge.WriteINIfile(db, "DatiDitta", "SocioUnico", SocioUnico.Value)
            Ge.WriteINIfile(db, "DatiDitta", "DittaInLiquidazione", Val(DittaInLiquidazione.Value))
            Ge.WriteINIfile(db, "DatiDitta", "CodFiscDatiTrasm", CodFiscDatiTrasm.Value.ToString)
            Ge.WriteINIfile(db, "DatiDitta", "DenominazioneTerzo", DenominazioneTerzo.Value)
            Ge.WriteINIfile(db, "DatiDitta", "PivaTerzo", PivaTerzo.Value)
            Ge.WriteINIfile(db, "DatiDitta", "CodFiscTerzo", CodFiscTerzo.Value)
            Ge.WriteINIfile(db, "DatiDitta", "SoggettoEmittente", SoggettoEmittente.Value)

            Ge.WriteINIfile(db, "DatiDitta", "SpostaCartContabilizzate", Val(SpostaCartContabilizzate.Value))
            Ge.WriteINIfile(db, "DatiDitta", "NonDataRegAuto", Val(NonDataRegAuto.Value))


            Ge.WriteINIfile(db, "RegFatture", "VisualizzoSdi", Val(VisualizzoSdi.Value))

            Ge.WriteINIfile(db, "Varie", "OpenSSL", Val(OpenSSL.Value))

            Ge.WriteINIfile(db, "DatiDitta", "Partner", Val(Partner.Value))
            Ge.WriteINIfile(db, "DatiDitta", "ClientID", ClientID.Value)
            Ge.WriteINIfile(db, "DatiDitta", "Username", Username.Value)
            ' The password is trimmed before storing, so leading or trailing blanks typed in the
            ' box are lost.
            Ge.WriteINIfile(db, "DatiDitta", "Password", Password.Text.Trim)
            Ge.WriteINIfile(db, "DatiDitta", "Demo", Val(Demo.Value))

            Ge.WriteINIfile(db, "RegFatture", "NomenclaturaAe", Val(NomenclaturaAe.Value))
            Ge.WriteINIfile(db, "RegFatture", "NoNumDataNelNomeFile", Val(NoNumDataNelNomeFile.Value))
            Ge.WriteINIfile(db, "RegFatture", "XmlMinuscolo", Val(XmlMinuscolo.Value))
            Ge.WriteINIfile(db, "RegFatture", "EscludoRIgheDescrittive", Val(EscludoRIgheDescrittive.Value))
            Ge.WriteINIfile(db, "RegFatture", "No1310", Val(No1310.Value))

            ' Re-applies the HTML/PDF rule to the current selection and writes StampaFE; the other
            ' settings are written through Ge.WriteINIfile.
            ValutaScelteHtmlPdf()

            Ge.WriteINIfile(db, "DatiDitta", "EmailMittente", EmailMittente.Value.ToString)
            Ge.WriteINIfile(db, "DatiDitta", "TelMittente", TelMittente.Value.ToString)
            Ge.WriteINIfile(db, "DatiDitta", "CodiceTipoPredef", CodiceTipoPredef.Value.ToString)

            MsgBox("impostazioni salvate", MsgBoxStyle.Information)
            ' Close raises FormClosing, which closes db and clears the open-form marker.
            Close()
        End If


    End Sub

    Private Sub Frame1_Load(sender As Object, e As EventArgs) Handles Frame1.Load

    End Sub


    ''' <summary>
    ''' Demo is enabled only when the typed text matches the constant below. Otherwise nothing
    ''' changes and no message is shown.
    ''' </summary>
    Private Sub pAttivaModalitaDemo_Click(sender As Object, e As EventArgs) Handles pAttivaModalitaDemo.Click
        Dim S As String = InputBox("Inserire psw per attivare modalità demo", "", "", -1, -1)
        If S = "<DEMO_PASSWORD>" Then
            Demo.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' NomenclaturaAe depends on NoNumDataNelNomeFile, so clearing this option also clears
    ''' NomenclaturaAe. The paired handler in NomenclaturaAe_zChange only acts when its option is
    ''' turned on, so the two handlers do not keep triggering each other.
    ''' </summary>
    Private Sub NoNumDataNelNomeFile_zChange(Valore As Object, ValorePrec As Object) Handles NoNumDataNelNomeFile.zChange
        If NoNumDataNelNomeFile.Value = False And NomenclaturaAe.Value = True Then
            NomenclaturaAe.Value = False
        End If
    End Sub

    Private Sub NomenclaturaAe_zChange(Valore As Object, ValorePrec As Object) Handles NomenclaturaAe.zChange
        ' Turning NomenclaturaAe on forces NoNumDataNelNomeFile on as well; turning it off leaves
        ' the other option unchanged.
        If NomenclaturaAe.Value = True Then
            NoNumDataNelNomeFile.Value = True
        End If
    End Sub

    Private Sub Piva_zLeave(Valore As Object, ValorePrec As Object) Handles Piva.zLeave

    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click
        VisitaUrl("https://www.gestionale.example/Ordini/")
    End Sub

    Private Sub LabelMultiLineInfoFatXml_McClick() Handles LabelMultiLineInfoFatXml.McClick
        VisitaUrl("https://www.gestionale.example/Prezzi")
    End Sub

    ''' <summary>
    ''' Validates the value on leaving the field and reports problems under the control's caption.
    ''' The same call is used for the third-party fields below.
    ''' </summary>
    Private Sub CodFiscDatiTrasm_zLeave(Valore As Object, ValorePrec As Object) Handles CodFiscDatiTrasm.zLeave
        Ge.CheckPivaOppureCodFisc(CodFiscDatiTrasm.Value, -1, CodFiscDatiTrasm.zCaption, True)
    End Sub

    Private Sub PivaTerzo_zLeave(Valore As Object, ValorePrec As Object) Handles PivaTerzo.zLeave
        Ge.CheckPivaOppureCodFisc(PivaTerzo.Value, -1, PivaTerzo.zCaption, True)
    End Sub

    Private Sub CodFiscTerzo_zLeave(Valore As Object, ValorePrec As Object) Handles CodFiscTerzo.zLeave
        Ge.CheckPivaOppureCodFisc(CodFiscTerzo.Value, -1, CodFiscTerzo.zCaption, True)
    End Sub

    Private Sub Partner_zLeave(Valore As Object, ValorePrec As Object) Handles Partner.zLeave
        ' Partner "2" fills in a fixed transmitter code. Partner "10" keeps whatever the user
        ' typed. Any other partner clears the field, so saving will then warn that it is empty.
        If Partner.Value = "2" Then
            CodFiscDatiTrasm.Value = "01879020517"
        ElseIf Partner.Value <> "10" Then
            CodFiscDatiTrasm.Value = ""
        End If
    End Sub

    Private Sub Username_zLeave(Valore As Object, ValorePrec As Object) Handles Username.zLeave

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A null PasswordChar means the text is shown in plain form. Each click switches between
        ' that and masking with "*".
        If Password.PasswordChar = Convert.ToChar(vbNullChar) Then
            Password.PasswordChar = "*"
        Else
            Password.PasswordChar = Convert.ToChar(vbNullChar)
        End If
    End Sub

    Private Sub McHelp1_Load(sender As Object, e As EventArgs) Handles McHelp1.Load

    End Sub

    Private Sub EscludoRIgheDescrittive_zLeave(Valore As Object, ValorePrec As Object) Handles EscludoRIgheDescrittive.zLeave

    End Sub

    Private Sub NonDataRegAuto_zLeave(Valore As Object, ValorePrec As Object) Handles NonDataRegAuto.zLeave

    End Sub

    Private Sub EmailMittente_zLeave(Valore As Object, ValorePrec As Object) Handles EmailMittente.zLeave

    End Sub

    Private Sub CodiceTipoPredef_zLeave(Valore As Object, ValorePrec As Object) Handles CodiceTipoPredef.zLeave

    End Sub

End Class
