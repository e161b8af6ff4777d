' Builds the Certificazione Unica file from the withholding rows marked in TmpCertifRiten, and
' also handles the form's option, layout and help controls. The confirm handler first scans the
' selected rows for unpaid withholdings. It then fills a CertificazioneUnicaHeader from the DatiCU
' settings read through Ge.ReadINIfile and checks them with ControllaCampo, which works with
' MessaggioErrore. Next it groups the selected rows by account and builds one D and one H record
' per group into a StringBuilder. The count of written groups numbers those records and is passed
' to the header's A, B and Z builders before CreaFileCu writes everything to the chosen path.
Imports MdbSQL
Imports BrariZa
Imports GeneralCls
Imports SelriTix
Imports TalreDor.FunzioniComuni
Imports ComunicazioniAEdll
Imports System.IO
Imports System.Text
Imports Certificazione_Unica

Partial Public Class CertifCU
    Inherits System.Windows.Forms.Form

    Private Sub pConfermaCU_Click(sender As Object, e As EventArgs) Handles pConfermaCU.Click

        ' The first pass only validates: it checks that at least one row is marked 'x' and lets
        ' the user abort on any row that is not flat-rate and has an empty withholding payment
        ' date; it builds no output.
        Dim x As New Recordset
        x.Open(db, "Select * From TmpCertifRiten where Selezionato = 'x'", False, "", Nothing, False, True, Nothing, 30)
        If x.NoMatch Then
            MsgBox("Non è stato selezionato nulla", +MsgBoxStyle.Information)
            x.Dispose()
            Exit Sub
        End If
        While Not x.NoMatch
            If x("Forfettario").Value = False And x("DtpagRit").Value = "" Then
                ' The Yes branch is empty on purpose, so Yes moves on to the next row and No
                ' disposes the recordset and leaves the handler.
                If MsgBox("Fattura " + x("Fornitore").Value + ControlChars.NewLine + "*** la ritenuta non risulta pagata ***" + ControlChars.NewLine + "preseguo ugualmente ?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Nothing) = MsgBoxResult.Yes Then

                Else
                    x.Dispose()
                    Exit Sub
                End If
            End If
            x.MoveNext()
        End While
        x.Dispose()
        If MsgBox("CONFERMA CU" + ControlChars.NewLine + "(il file può essere rigenerato più volte)", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Nothing) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' InfoLicN1 is visible when the optional licence is missing, and that blocks generation;
        ' the check comes after the user confirms and before anything is tracked or written.
        If InfoLicN1.Visible = True Then
            MsgBox("Per generare il file della CU è necessaria a licenza opzionale A3-CU oppure il pacchetto FULL", +MsgBoxStyle.Information)
            Exit Sub
        End If
        Track("", DbDitta, "CertifCU>pConfermaCU_Click", Utility.OperazioneTracciatura.Stampa)

        ' The user picks a target path with the "cur" extension; an empty result means no path was
        ' chosen, and nothing is built.
        Dim NomeFile As String = Ge.SfogliaFile(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "", "cur", False, "")
        If NomeFile = "" Then
            MsgBox("Seleziona un percorso valido")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Dim CertifCU As New Certificazione_Unica.CertificazioneUnicaHeader
        MessaggioErrore = ""
        ControllaCampo("Codice Fiscale Fornitore", Ge.ReadINIfile(db, "DatiCU", "CuCodFiscFornitore", ""), True)
        ' With an intermediary code set, the header's CodFisc comes from the intermediary and cur
        ' gets a year suffix; otherwise CodFisc is the supplier code and cur is not assigned here.
        If Ge.ReadINIfile(db, "DatiCU", "CuCodFiscIntermediario", "") <> "" Then
            CertifCU.CodFisc = Ge.ReadINIfile(db, "DatiCU", "CuCodFiscIntermediario", "")
            Dim Anno As Integer = CType(Year(DaData.Value).ToString, Integer)
            ' Keeps the last two digits of the DaData year and adds one, e.g. 2023 gives 2023 -
            ' 20*100 + 1 = 24, so cur becomes "CUR2410".
            Anno = Anno - (Int(Anno / 100) * 100) + 1
            CertifCU.cur = "CUR" + Anno.ToString + "10"
            CertifCU.CodFiscIntermediario = Ge.ReadINIfile(db, "DatiCU", "CuCodFiscIntermediario", "")
        Else
            CertifCU.CodFisc = Ge.ReadINIfile(db, "DatiCU", "CuCodFiscFornitore", "")
        End If

        CertifCU.CodFiscSostituto = Ge.ReadINIfile(db, "DatiCU", "CuCodFiscSostituto", "")
        ControllaCampo("Denominazione Sostituto", Ge.ReadINIfile(db, "DatiCU", "CuDenominazione", ""), True)
        CertifCU.DenominazioneSostituto = Ge.ReadINIfile(db, "DatiCU", "CuDenominazione", "")
        CertifCU.ProvinciaSostituto = Ge.ReadINIfile(db, "DatiCU", "CuProvSostituto", "")
        CertifCU.ComuneSostituto = Ge.ReadINIfile(db, "DatiCU", "CuComuneSostituto", "")
        CertifCU.CapSostituto = Ge.ReadINIfile(db, "DatiCU", "CuCapSostituto", "")
        CertifCU.CodAttiviaSostituto = Ge.ReadINIfile(db, "DatiCU", "CuCodAttivita", "")
        CertifCU.IndirizzoLocazioneSostituto = Ge.ReadINIfile(db, "DatiCU", "CuIndirizzoSostituto", "")
        CertifCU.ComuneSostituto = Ge.ReadINIfile(db, "DatiCU", "CuComuneSostituto", "")
        CertifCU.DataFirmaSostituto = DataLunga(Now).Replace("/", "")
        ControllaCampo("Codice Fiscale Rappresentate", Ge.ReadINIfile(db, "DatiCU", "CuCodFiscRappresentante", ""), True)
        CertifCU.CodFiscRappresentante = Ge.ReadINIfile(db, "DatiCU", "CuCodFiscRappresentante", "")
        CertifCU.CodCaricaRappresentante = Ge.ReadINIfile(db, "DatiCU", "CuCodiceCarica", "")

        ControllaCampo("Cognome Rappresentate", Ge.ReadINIfile(db, "DatiCU", "CuCognomeRappresentante", ""), True)
        ControllaCampo("Nome Rappresentate", Ge.ReadINIfile(db, "DatiCU", "CuNomeRappresentante", ""), True)
        CertifCU.CognomeRappresentante = Ge.ReadINIfile(db, "DatiCU", "CuCognomeRappresentante", "")
        CertifCU.NomeRappresentante = Ge.ReadINIfile(db, "DatiCU", "CuNomeRappresentante", "")
        ControllaCampo("Codice Fiscale Dichiarante", Ge.ReadINIfile(db, "DatiCU", "CuCodFiscDichiarante", ""), True)
        CertifCU.CodiceFiscaledichiarante = Ge.ReadINIfile(db, "DatiCU", "CuCodFiscDichiarante", "")

        ' The same CuCodiceCarica value also fills CodCaricaRappresentante above; an empty value
        ' closes the whole form rather than only cancelling the action.
        Dim CodCarica As String = Ge.ReadINIfile(db, "DatiCU", "CuCodiceCarica", "")
        CertifCU.CodCaricaSostituto = CodCarica
        If CodCarica = "" Then
            Me.Cursor = Cursors.Default
            MsgBox("E' necessario impostare il campo 'Codice Carica' che si trova nelle impostazioni ditta ---> 'Dati CU''")
            Me.Close()
            Exit Sub
        End If
        ' The comparison is on the text, as in CreaRecordB: only "0" takes this branch, whose record
        ' B leaves out the representative and the declarant; "00" or "1" takes the other.
        If CodCarica = "0" Then

            ' Clearing MessaggioErrore here discards what the earlier ControllaCampo calls
            ' produced, so only the checks in this branch and the fiscal code check that follows
            ' decide whether the file is built.
            MessaggioErrore = ""
            ControllaCampo("Codice Fiscale Dichiarante", Ge.ReadINIfile(db, "DatiCU", "CuCodFiscFornitore", ""), True)
            ControllaCampo("Cognome ", Ge.ReadINIfile(db, "DatiCU", "CuCognomeRappresentante", ""), True)
            ControllaCampo("Nome", Ge.ReadINIfile(db, "DatiCU", "CuNomeRappresentante", ""), True)
        Else

            MessaggioErrore = ""
            ControllaCampo("Codice Fiscale Dichiarante", Ge.ReadINIfile(db, "DatiCU", "CuCodFiscFornitore", ""), True)

            ControllaCampo("Denominazione ", Ge.ReadINIfile(db, "DatiCU", "CuDenominazione", ""), True)
            ControllaCampo("Codice Fiscale Rappresentate", Ge.ReadINIfile(db, "DatiCU", "CuCodFiscRappresentante", ""), True)
            ControllaCampo("Cognome Rappresentate", Ge.ReadINIfile(db, "DatiCU", "CuCognomeRappresentante", ""), True)
            ControllaCampo("Nome Rappresentate", Ge.ReadINIfile(db, "DatiCU", "CuNomeRappresentante", ""), True)
            ControllaCampo("Partita IVA Dichiarante", Ge.ReadINIfile(db, "DatiCU", "CuCodFiscDichiarante", ""), True)
        End If
        ControllaCampo("Codice Fiscale Sostituto", Ge.ReadINIfile(db, "DatiCU", "CuCodFiscSostituto", ""), True)


        ' Any collected message stops generation, and no file is written. The cursor is reset
        ' first because the wait cursor has not been set yet on this path.
        If MessaggioErrore <> "" Then
            Me.Cursor = Cursors.Default
            MessaggioErrore = MessaggioErrore + ControlChars.NewLine + ControlChars.NewLine + "E' necessario impostare il campo 'Codice Carica' che si trova nelle impostazioni ditta ---> 'Dati CU''"
            MsgBox(MessaggioErrore)
            Exit Sub
        Else


            Me.Cursor = Cursors.WaitCursor


            Dim Strsql As String
            ' Grouping by CFP, Conto and Forfettario gives one output group per account and
            ' flat-rate flag, so an account with both kinds of rows yields two D/H pairs; the sums
            ' become the gross, non-subject, taxable and withheld amounts.
            Strsql = "Select CFP,conto,Forfettario,sum(Imponibile) As AmmontareLordo, sum(nosogrit) As SommeNonSoggetteaRitenuta, sum(sogrit) As Imponibile, sum(ImpRit) As ImportoRit" + " From TmpCertifRiten where Selezionato = 'x' Group By CFP, Conto,Forfettario"
            x.Open(db, Strsql, False, "", Nothing, False, True, Nothing, 30)
            Dim StrCU As New StringBuilder
            Dim Contatore As Integer = 0
            Dim StrErrori As String = ""
            While Not x.NoMatch
                Contatore = Contatore + 1
                ' Each group gets a fresh data object tied to the shared header, so per-recipient
                ' fields never carry over from the previous group.
                Dim CUDati As New Certificazione_Unica.CertificazioneUnicaDati(CertifCU)

                Dim PersonaFisica As Object = (db.RicTabN("Anagrafiche", "PersonaFisica", "Cod", x("Conto").Value, "Cfp", x("Cfp").Value))
                Dim CodFisc As String = db.RicTabN("Anagrafiche", "CodFisc", "Cod", x("Conto").Value, "Cfp", x("Cfp").Value)
                Dim Piva As String = db.RicTabN("Anagrafiche", "Piva", "Cod", x("Conto").Value, "Cfp", x("Cfp").Value)
                Dim Escluso As Boolean = False
                ' A 16-character fiscal code forces the natural-person path even when the
                ' PersonaFisica flag in Anagrafiche is false.
                If CodFisc.Length = 16 Then
                    PersonaFisica = True
                End If

                ' Natural persons take surname and first name from RagSoc1 and RagSoc2 and are
                ' identified by the fiscal code. Other recipients use the VAT number and a single
                ' name field that joins both parts.
                If PersonaFisica Then
                    CUDati.CognomePercettore = db.RicTabN("Anagrafiche", "RagSoc1", "Cod", x("Conto").Value, "Cfp", x("Cfp").Value)

                    CUDati.CodFiscPercettore = CodFisc
                    CUDati.NomePercettore = db.RicTabN("Anagrafiche", "RagSoc2", "Cod", x("Conto").Value, "Cfp", x("Cfp").Value)

                    CUDati.SessoPercettore = db.RicTabN("Anagrafiche", "Sesso", "Cod", x("Conto").Value, "Cfp", x("Cfp").Value)

                    ' A missing or invalid birth date leaves DataNascitaPercettore unset and is
                    ' listed in StrErrori.
                    Try
                        Dim dataNascita As Date = db.RicTabN("Anagrafiche", "DataNascita", "Cod", x("Conto").Value, "Cfp", x("Cfp").Value)
                        CUDati.DataNascitaPercettore = DataLunga(dataNascita).Replace("/", "").Replace("/", "")
                    Catch ex As Exception
                        StrErrori = StrErrori + ControlChars.NewLine + " Il conto " + x("conto").Value + " " + CUDati.CognomePercettore + ": Manca la data di nascita oppure non è valida"
                    End Try

                    ' Birthplace and province are copied as stored; they are not validated here.
                    CUDati.ComunePercettore = db.RicTabN("Anagrafiche", "LuogoNascita", "Cod", x("Conto").Value, "Cfp", x("Cfp").Value)
                    CUDati.ProvinciaPercettore = db.RicTabN("Anagrafiche", "ProvNascita", "Cod", x("Conto").Value, "Cfp", x("Cfp").Value)

                    ' These checks add text to StrErrori and mark the account, so its D and H
                    ' records are not written.
                    If CodFisc = "" Then
                        StrErrori = StrErrori + ControlChars.NewLine + " Il conto " + x("conto").Value + " " + CUDati.CognomePercettore + " viene escluso dalla CU: Manca il codice fiscale"
                        Escluso = True
                    End If
                    If CodFisc.Contains(" ") Then
                        StrErrori = StrErrori + ControlChars.NewLine + " Il conto " + x("conto").Value + " " + CUDati.CognomePercettore + " viene escluso dalla CU: Il codice fiscale contiene degli spazi."
                        Escluso = True
                    End If

                Else

                    CUDati.CodFiscPercettore = Piva
                    CUDati.CognomePercettore = db.RicTabN("Anagrafiche", "RagSoc1", "Cod", x("Conto").Value, "Cfp", x("Cfp").Value)
                    ' RagSoc2 is appended with a space only when RagSoc1 is not empty; otherwise
                    ' the name stays as RagSoc1 alone.
                    If db.RicTabN("Anagrafiche", "RagSoc1", "Cod", x("Conto").Value, "Cfp", x("Cfp").Value) <> "" Then
                        CUDati.CognomePercettore = CUDati.CognomePercettore + " " + db.RicTabN("Anagrafiche", "RagSoc2", "Cod", x("Conto").Value, "Cfp", x("Cfp").Value)
                    End If
                    If Piva = "" Then
                        StrErrori = StrErrori + ControlChars.NewLine + " Il conto " + x("conto").Value + " " + CUDati.CognomePercettore + " viene escluso dalla CU: Manca la partita IVA oppure non è selezionato persona fisica"
                        Escluso = True
                    End If


                End If
                ' Sex is assigned again for every recipient, so non-natural persons also get
                ' whatever Sesso holds.
                CUDati.SessoPercettore = db.RicTabN("Anagrafiche", "Sesso", "Cod", x("Conto").Value, "Cfp", x("Cfp").Value)

                ' An account with no CausaleCU set falls back to causale "A".
                If db.RicTabN("Anagrafiche", "CausaleCU", "Cod", x("Conto").Value, "Cfp", x("Cfp").Value) <> "" Then
                    CUDati.Causale = db.RicTabN("Anagrafiche", "CausaleCU", "Cod", x("Conto").Value, "Cfp", x("Cfp").Value)
                Else
                    CUDati.Causale = "A"
                End If


                ' The year is taken from the start date of the selected range, not from the date
                ' of generation.
                CUDati.anno = Year(DaData.Value)
                ' Flat-rate groups always get code "24". Other groups get "22" only when their
                ' non-subject sum is non-zero, and are left without a code here otherwise.
                If x("Forfettario").Value = False Then
                    If Format(x("SommeNonSoggetteaRitenuta").Value, "########0.00") <> 0 Then
                        CUDati.Codice = "22"
                    End If
                Else
                    CUDati.Codice = "24"

                End If


                CUDati.AmmontareLordo = Format(x("AmmontareLordo").Value, "########0.00")
                ' The formatted text is compared with "0,00". A non-zero non-subject sum is
                ' subtracted from the gross, e.g. 1000,00 gross and 200,00 non-subject give a
                ' taxable 800,00; when the two are equal, Imponibile is not assigned.
                If Format(x("SommeNonSoggetteaRitenuta").Value, "########0.00") <> "0,00" Then
                    CUDati.AltreSommeNonRit = Format(x("SommeNonSoggetteaRitenuta").Value, "########0.00")
                    If CUDati.AmmontareLordo - CUDati.AltreSommeNonRit <> 0 Then
                        CUDati.Imponibile = CUDati.AmmontareLordo - CUDati.AltreSommeNonRit
                    End If
                Else
                    CUDati.Imponibile = CUDati.AmmontareLordo
                End If
                ' The withholding is set only when the summed amount is non-zero.
                If Format(x("ImportoRit").Value, "########0.00") <> 0 Then
                    CUDati.Ritenuta = Format(x("ImportoRit").Value, "########0.00")
                End If

                ' An excluded group gives back its number, so the written records stay numbered
                ' without gaps. For example, with three groups and the second excluded, the D/H
                ' pairs are numbered 1 and 2, and Contatore ends at 2.
                If Escluso Then
                    Contatore = Contatore - 1
                    x.MoveNext()
                    Continue While
                End If
                ' D and H share the same progressive number, and each is appended on its own line,
                ' D before H.
                Dim RecordD As String = CUDati.CreaRecordD(Contatore)
                Dim RecordH As String = CUDati.CreaRecordH(Contatore)

                StrCU.AppendLine(RecordD)
                StrCU.AppendLine(RecordH)
                x.MoveNext()

            End While

            ' When every group was excluded, or none were returned, the collected errors are shown
            ' and no file is created.
            If Contatore = 0 Then
                If StrErrori <> "" Then
                    MsgBox(StrErrori)
                End If
                x.Dispose()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' The order matters: A, B and Z are built on the header after the loop because B and Z
            ' need the final count of written recipients, and CreaFileCu then writes them together
            ' with the D/H lines in StrCU to NomeFile.
            CertifCU.CreaRecordA()
            CertifCU.CreaRecordB(Contatore)
            CertifCU.CreaRecordZ(1, Contatore)
            CertifCU.CreaFileCu(StrCU, NomeFile)

            Me.Cursor = Cursors.Default
            ' With exclusions or missing birth dates the file is still written but reported as
            ' having errors. Only a run without errors tries to open the containing folder, and a
            ' failure to open it is ignored.
            If StrErrori <> "" Then
                MsgBox(StrErrori)
                MsgBox("Il file della Certificazione Unica è stato creato con degli errori in " + NomeFile)
            Else
                MsgBox("Il file della Certificazione Unica è stato creato in " + NomeFile)
                Try
                    Utility.Util.ApriConSistema(Path.GetDirectoryName(NomeFile))
                Catch ex As Exception

                End Try
            End If

            x.Dispose()

            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Returns a two-digit day, a two-digit month and a four-digit year joined with "/", padded
    ''' with zeros. Callers strip the slashes to get an eight-digit ddMMyyyy string for the CU
    ''' fields.
    ''' </summary>
    Function DataLunga(ByVal Dt As Date) As String
        Dim Anno As String, Giorno As String, Mese As String
        Giorno = Format(DateAndTime.Day(Dt), "00")
        Mese = Format(Month(Dt), "00")
        Anno = Format(Year(Dt), "0000")
        Return Giorno + "/" + Mese + "/" + Anno
    End Function

    ''' <summary>
    ''' Shows or hides the advanced options panel on each click.
    ''' </summary>
    Private Sub pAvanzate_Click(sender As Object, e As EventArgs) Handles pAvanzate.Click
        If PanelAvanzate.Visible = False Then
            PanelAvanzate.Visible = True
        Else
            PanelAvanzate.Visible = False
        End If
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub OptF24_CheckedChanged(sender As Object, e As EventArgs) Handles OptF24.CheckedChanged
        SettaF24CU()
    End Sub

    Private Sub OptCU_CheckedChanged(sender As Object, e As EventArgs) Handles OptCU.CheckedChanged
        SettaF24CU()
    End Sub

    ''' <summary>
    ''' Both option buttons call this. The checked option selects its tab, enables it and disables
    ''' the other one. Choosing F24 also checks the unpaid-withholding-only filter, and choosing CU
    ''' unchecks it. If neither option is checked, nothing changes.
    ''' </summary>
    Private Sub SettaF24CU()



        If OptF24.Checked = True Then
            OggettoTab.SelectedPage = TabF24
            TabF24.zEnabled = True
            TabCU.zEnabled = False
            OptSoloRitenNONPagata.Checked = True

        End If
        If OptCU.Checked = True Then
            OggettoTab.SelectedPage = TabCU
            TabF24.zEnabled = False
            TabCU.zEnabled = True
            OptSoloRitenNONPagata.Checked = False

        End If
    End Sub

    ''' <summary>
    ''' Entering any filter or option control clears the movement grid through AzzeraGrigliaMov, so
    ''' rows loaded under old filters cannot be selected and confirmed after the filters change.
    ''' </summary>
    Private Sub Conto_Enter(sender As Object, e As EventArgs) Handles Conto.Enter
        AzzeraGrigliaMov()
    End Sub

    Private Sub RIvaX_Enter(sender As Object, e As EventArgs) Handles RIvaX.Enter
        AzzeraGrigliaMov()
    End Sub

    Private Sub AnchePagam_Enter(sender As Object, e As EventArgs) Handles AnchePagam.Enter
        AzzeraGrigliaMov()
    End Sub

    Private Sub CalcoloSoggRitPerDifferenza_Enter(sender As Object, e As EventArgs) Handles CalcoloSoggRitPerDifferenza.Enter
        AzzeraGrigliaMov()
    End Sub

    Private Sub SoloFattureSaldate_Enter(sender As Object, e As EventArgs) Handles SoloFattureSaldate.Enter
        AzzeraGrigliaMov()
    End Sub

    Private Sub AaData_Enter(sender As Object, e As EventArgs) Handles AaData.Enter
        AzzeraGrigliaMov()
    End Sub

    Private Sub DaData_Enter(sender As Object, e As EventArgs) Handles DaData.Enter
        AzzeraGrigliaMov()
    End Sub

    Private Sub OptTutte_Enter(sender As Object, e As EventArgs) Handles OptTutte.Enter
        AzzeraGrigliaMov()
    End Sub

    Private Sub OptSoloDaInserireInCU_Enter(sender As Object, e As EventArgs) Handles OptSoloDaInserireInCU.Enter
        AzzeraGrigliaMov()
    End Sub

    Private Sub OptSoloRitenNONPagata_Enter(sender As Object, e As EventArgs) Handles OptSoloRitenNONPagata.Enter
        AzzeraGrigliaMov()
    End Sub

    Private Sub OptF24_Enter(sender As Object, e As EventArgs) Handles OptF24.Enter
        AzzeraGrigliaMov()
    End Sub

    Private Sub OptCU_Enter(sender As Object, e As EventArgs) Handles OptCU.Enter
        AzzeraGrigliaMov()
    End Sub

    ''' <summary>
    ''' Only shows an information message about checking, printing and sending the file; nothing is
    ''' generated.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim StrApp As String
        StrApp = "Il controllo e la stampa si effettuano tramite la procedura che si scarica dal sito www.agenziaentrate.gov.it" +
                                            ControlChars.NewLine + " L'invio si puo effettuare tramite cassetto fiscale 'FiscoOnLine' o tramite il commercialista 'Entratel'"
        MsgBox(StrApp, +MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Only StartInfo.FileName is used here. The page is opened through
    ''' Utility.Util.ApriConSistema, and the Process object itself is never started.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim PP As New System.Diagnostics.Process
        PP.StartInfo.UseShellExecute = True
        PP.StartInfo.FileName = "https://www.agenziaentrate.gov.it/portale/web/guest/certificazione-unica-2024/procedura-di-controllo-certificazione-unica-2024"
        Utility.Util.ApriConSistema(PP.StartInfo.FileName)
    End Sub

    ''' <summary>
    ''' Maximizes Start and lays out the controls from the bottom up: the tab sits 100 pixels above
    ''' the bottom, the select-all panel 5 pixels above the tab, and the grid fills the space
    ''' between Frame1 and that panel, less 10 pixels.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click


        Start.WindowState = FormWindowState.Maximized
        OggettoTab.Top = Start.Height - OggettoTab.Height - 100
        PanelSelezionaTutto.Top = OggettoTab.Top - PanelSelezionaTutto.Height - 5
        GrigliaMov.Height = PanelSelezionaTutto.Top - Frame1.Height - Frame1.Top - 10
    End Sub

    Private Sub TabF24_Click(sender As Object, e As EventArgs) Handles TabF24.Click

    End Sub

    Private Sub DaData_zLeave(Valore As Object, ValorePrec As Object) Handles DaData.zLeave

    End Sub
End Class
