Imports System.IO
Imports System.Windows.Forms
Imports Utility

Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form

#Region "DICHIARAZIONI"

    'Nel caso di stampe separate tipo cliente a cui non serve la fattura in formato xml ne il controllo formale

#End Region


    'Vecchia Procedura basata sulla trasmissione via Invio file al SDI senza collegamento API SDI ma poi si passerà alla procedura senza file collegandosi tramite api al web service AD con la stessa procedura che verrà implementata nel programma diUploadPA
    '1)la prima funzione che si occupa della creazione xml è in comuneAgr -> CreaFileXmlFatturaElettronica
    '2)Poi in questa pagina si richiama questa funzione CreaXML che richiama poi il controllo formale con le funzioni di finesti diUploadPa con le stesse funzionio che verrano richiamate dopo aver abbandonato la trasmissione via File e 
    '3)la trasmissione  via WebService richiede piu lavoro per cui ogni versione transitoria cosi  contemplata verrà modificata completamente per l'utilizzo del codice api ufficiale richiamabile direttamente dai programmi in vb.netì
    '4)Dopo di che dal RegFatture si genera il file lo si accoglie con lo stato 0000 e quando si effettua il cambio stato da 0000 a 7000 (creata) dal gestore inviofiesfatture si aggiornano tutti i programmi di fatturazione come è stato fatto nella transizione del 2006 (nel 2005 fu fatta un'invio a parte alcuni gestionali in esercizio)
    Private Sub CreaXML()
        If TipoLogiaDoc <> "c-FF" And TipoLogiaDoc <> "c-FA" Then Exit Sub
        If NoFatXml = True Then Exit Sub

        ''Verifico se l'utente ha la licenza principale per avere accesso alla funzionalita di fatturazione elettronica e l'ha attivata
        If Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.FattureXml) = False And Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Limitata) Then 'Metolo Vecchio abbandonato..cmq prosegue con la funzione gratuita: Crea fattura Elettronica
            'Se ha la licenza principale ma non ha attivato la funzionalita di controllo file ottenuto
            MsgBox("Per generare il file della fattura elettronica ed effettuare il controllo formale occorre la licenza 'opzionale FattureXml'" & vbCrLf & _
                   "senza tale licenza puoi ancora utilizzare la 'funzione gratuita: Crea fattura elettronica'", MsgBoxStyle.Information, "Creazione file GetXmlNamespace e controllo formale AdE")
            Exit Sub
        End If
        ' The file is generated only when CkXmlSubito is ticked and the status is blank, 0000,
        ' 7000 or 2000. Any other status returns here and leaves the existing file untouched.
        If CkXmlSubito.Value = True Then
            If StatoXml.Value <> "" And StatoXml.Value <> "0000" And StatoXml.Value <> "7000" And StatoXml.Value <> "2000" Then Exit Sub 'Invio sol stati Zero
            ' Statuses 7000 and 2000 are regenerated after an information message. The message
            ' tells the user the invoice goes back to 0000 and can be sent again.
            If StatoXml.Value = "7000" Or StatoXml.Value = "2000" Then
                MsgBox("Si tratta di fattura in  stato " + StatoXml.Value + ":" + vbCrLf + "Il file xml viene nuovamente generato, la fattura viene passata in stato 0000 ed è pronta per essere nuovamente trasmessa", MsgBoxStyle.Information)
            End If
        Else
            Exit Sub
        End If
        'Prima crea i granux poi il file che è piu costoso
        Dim timer1 As Stopwatch = Stopwatch.StartNew
        Dim MyFile As String = CreaFileXmlFatturaElettronica(False, True)
        Dim Durata As Decimal = timer1.ElapsedMilliseconds / 1000.0 ' Secondi che occorrono per generare i granux (spunto utile successivamente x i progress bar), mentre qui diminuisce il tempo di attesa per gli utenti che senza la barra non hanno profitto da questa durata

        ' During automatic mass operations (OperazAutomInCorso non-zero) the file is still
        ' generated but never shown, so no window stops the batch.
        If OperazAutomInCorso <> 0 Then Exit Sub 'Siamo nella stampa documenti massiva non faccio altro, stampo e basta

        Dim b As Byte() = New Byte() {}
        Dim mo As New EngineXml.MAPIobjects

        Dim OpenSSL As Boolean = (Val(Ge.ReadINIfile(db, "Varie", "OpenSSL", "")) <> 0)
        Dim stampaFat As String = Database.Database_INIFILE.readValue("DatiDitta", "StampaFE", Nothing).Valore ' Condizione per tutte le fatture emesse in formato elettronico

        ' An empty name from CreaFileXmlFatturaElettronica means no file was produced, and nothing
        ' is displayed.
        If MyFile <> "" Then VisualizzaXml(Me.Name, Articolo.Value, IO.Path.GetFileName(MyFile), "   " + CFPInte.Value + " " + ContoInte.Value, TipoRiva, ByteFattXmlNelDB, False, db)

    End Sub


#Region "Elimina"

    ''' <summary>
    '''10/6/2014 disattivati alcuni controlli x rendere piu veloce
    ''' </summary>
    Private Sub PElimina_Click(sender As Object, e As EventArgs) Handles PElimina.Click

        'PRIMA DI OGNI COSA CONTROLLO
        If Not NuovoDoc Then

            Dim Msg As String
            ' A non-empty message means the current XML status forbids changes, so deletion is
            ' refused before any other check.
            Msg = VerificaSeStatoConsenteModifica(StatoXml.Value, db)
            If Msg <> "" Then
                MsgBox(Msg & ":" & vbCrLf & "L'ELIMINAZIONE NON E' CONSENTITA", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Once a file name is stored, deletion needs an explicit Yes. DefaultButton2 makes No
            ' the default, so Enter cancels.
            If NomeFileXml.Value <> "" Then
                If MsgBox("Il file della fattura elettronica è già stato generato:" & vbCrLf & _
                          "- Se non ancora effettuato invio a SDI si può eliminare la fattura" & vbCrLf & _
                          "- Se già inviato a SDI è opportuno non eliminare la fattura" & vbCrLf & _
                          vbCrLf & _
                          "Proseguo con l'eliminazione", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then Exit Sub
            End If
        End If
        ' CONTROLLO NON RIUSCITO PORTATA ALLA FORM DOVE C'è IL BOTTONE ELIMINAZIONE/ANNULLA
        FunzElimina()
    End Sub


    ''' <summary>
    ''' Returns True only when the document was removed, or a new one discarded, and the form reset.
    ''' Returns False when any check or confirmation stops it. In automatic mode (OperazAutomInCorso
    ''' non-zero) the open-row checks, the new-document prompt, tracking and commit/rollback are
    ''' skipped, so the caller owns the transaction.
    ''' </summary>
    Friend Function FunzElimina() As Boolean
        If OperazAutomInCorso = 0 Then
            ' An unsaved row open in any of the three frames blocks deletion.
            If RigaAperta(FrameRigaCorpo, TaRigheCorpo, "con prodotti r servizi", True) Then
                Return False
            End If
            If RigaAperta(FrameRigaIva, TaRigheIva, "con imponibile, Iva e contropartite", True) Then
                Return False
            End If
            If RigaAperta(FrameRigaScad, TaRigheScad, "scadenza", True) Then
                Return False
            End If
        End If

        If Not NuovoDoc Then

            'Caso di una fattura emessa a fronte di ddt precedenti, va avvisato che si elimina anche il ddt collegato
            TaRigheCorpo.Refresh()
            ' Refresh restarts from the first row. The loop leaves on the first row linked to a
            ' DDT, so this prompt appears at most once.
            While Not TaRigheCorpo.NoMatch
                If TaRigheCorpo("ArtDdtFat").Value <> 0 Then
                    If MsgBox("Sicuro di voler eliminare una fattura con righe automatiche da ddt emessi ?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                        Return False
                    End If
                    Exit While
                End If
                TaRigheCorpo.MoveNext()
            End While
            ' The scan restarts because the previous loop left the cursor on the matching row or
            ' past the last one.
            TaRigheCorpo.Refresh()
            While Not TaRigheCorpo.NoMatch
                If TaRigheCorpo("ArtOrdFat").Value <> 0 Then
                    If MsgBox("Sicuro di voler eliminare un documento con righe riferite ad ordini ?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, MsgBoxStyle)) <> MsgBoxResult.Yes Then
                        Return False
                    End If
                    Exit While
                End If
                TaRigheCorpo.MoveNext()
            End While

            'Controllo se il documento è fatturato 5 è gia imm senza elim, salta il controllo
            Dim Gia As Integer = VerficaSeDocumentoFatturato(TaInte("articolo").Value, TipoLogiaDoc, db, False)
            ' Results 0 and 5 skip this prompt. Later, any non-zero result, including 5, clears
            ' the DDT links that point to this document.
            If Gia <> 5 AndAlso Gia <> 0 Then
                If MsgBox("Sicuro di voler eliminare un documento già fatturato ?" & vbLf & "(verra eliminato il collegamento tra la fattura ed il documento)", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                    Return False
                End If
            End If

            ' Both register checks run before the final confirmation, so a refusal here leaves
            ' every record in place.
            If ControllaSeGiaStampSuRegistri(CDate(TaInte("Dt").Value), AnnoX.Value, db) Then
                Return False
            End If

            If GiaStampSuGiornale(CDate(TaInte("Dt").Value), AnnoX.Value, False, Me.Text, db) Then
                Return False
            End If

            Dim MsgRegCorr As String = String.Empty
            If LabelRegCorrelate.zText <> "" Then
                MsgRegCorr = vbLf & "INCLUSE LE REGISTRAZIONI CORRELATE"
            End If
            ' The protocol is shown as NProt followed by the suffix Est, e.g. 125 and "B" give
            ' "125B".
            If MsgBox("CONFERMA ELIMINAZIONE N.PROTOCOLLO " + NProt.Value.ToString + Est.Value + MsgRegCorr, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then
                Return False
            End If


            If OperazAutomInCorso = 0 Then Track("", DbDitta, "RegFatture>Elimina TipoDoc=" + TipoDocX.Value + " nprot." + NProt.Value.ToString + Est.Value, OperazioneTracciatura.Eliminazione)
            ' If the XML file cannot be deleted, only the error is shown; the database deletion
            ' still goes ahead.
            If NomeFileXml.Value <> "" Then
                ' 3/9/2013 elimino file Xml della fattura elettronica già generato
                Try
                    Kill(Ge.CartFattElettrAttive(DbDitta.DirDittaCorrente) + "\" + NomeFileXml.Value)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)

                End Try
            End If
            ' The header goes first, then every child table keyed by the same Articolo, including
            ' the stored XML bytes in ByteFattXml.
            TaInte.Delete()
            TaInteFatt.Delete()
            db.Delete("fatture_r", "Articolo", ArticoloX.Value)
            db.Delete("ADG_r", "Articolo", ArticoloX.Value)
            db.Delete("moviva", "Articolo", ArticoloX.Value)
            db.Delete("movimenti", "Articolo", ArticoloX.Value)
            db.Delete("scadenze", "Articolo", ArticoloX.Value)
            db.Delete("ByteFattXml", "Articolo", ArticoloX.Value)

            'ELIMINO EVENTUALI REGISTRAZIONI CORRELATE
            EliminaRgistrazioniCorrelate()
            EliminaDtIncasso_e_PercPag(ArticoloX.Value, db)

            If TipoRiva <> "" Then
                ' Runs only when TipoRiva is set. Advances tied to this invoice are flagged as not
                ' invoiced in the temporary table before ScaricaAnticipi runs for the same
                ' document.
                db.Execute("UPDATE #TmpAnticipi SET ANTFATT=FALSE where " & Ge.Cw("Articolo", "=", ArticoloX.Value), True)
                ScaricaAnticipi(Articolo.Value, db)
            End If

            ArcDoc1.Elimina()

            If OperazAutomInCorso = 0 Then Track("", DbDitta, "RegFatture> FunzElimina tipodoc/ndoc " + TipoDocX.Value + "/" + NProt.Value.ToString, OperazioneTracciatura.Eliminazione)

            If Gia <> 0 Then
                ' Rows of other documents that pointed here through ArtDdtFat get both ArtDdtFat
                ' and NLDdtFat set to 0.
                db.Execute("Update Fatture_r set ArtDdtFat=0, NLDdtFat=0 where " & Ge.Cw("ArtDdtFat", ArticoloX.Value), True)
            End If
            'Alcuni ordini possono essere rimasti chiusi
            For Each xOrdFat As Long In ListaArtOrdFat
                ' After the rows are gone, each referenced order has its TuttoSaldato flag
                ' recomputed, so an order closed by this invoice can reopen.
                Dim TuttoSaldatoX As Boolean = FunzioniComuni.VerficaSeDocumentoTuttoSaldato(xOrdFat, "ORD", db)
                db.UpDtTabN("Fatture", "TuttoSaldato", TuttoSaldatoX, "Articolo", xOrdFat)
            Next
            For Each xDdt As Long In ListaArtDdtFat
                ' Same recomputation for each referenced DDT.
                Dim TuttoSaldatoX As Boolean = FunzioniComuni.VerficaSeDocumentoTuttoSaldato(xDdt, "DDT", db)
                db.UpDtTabN("Fatture", "TuttoSaldato", TuttoSaldatoX, "Articolo", xDdt)
            Next
            ' Row recordsets are released before the commit; the header recordsets are released
            ' after either branch.
            TaRigheCorpo.Dispose()
            TaRigheADG.Dispose()
            TaRigheIva.Dispose()
            TaRigheMov.Dispose()
            TaRigheScad.Dispose()
            If OperazAutomInCorso = 0 Then db.TransactionCommit()
        Else
            If OperazAutomInCorso = 0 Then
                If MsgBox("Conferma eliminazione nuova registrazione", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then
                    Return False
                End If
            End If
            TaRigheCorpo.Dispose()
            TaRigheADG.Dispose()
            TaRigheIva.Dispose()
            TaRigheMov.Dispose()
            TaRigheScad.Dispose()
            ' A new document is discarded by rolling back the open transaction, which undoes
            ' anything written for it.
            If OperazAutomInCorso = 0 Then db.TransactionRollback()
        End If

        TaInte.Dispose()
        TaInteFatt.Dispose()

        NprotEst.Value = ""
        NprotX.Value = ""
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""
        VideataIniziale(1)
        Return True
    End Function
    ''' <summary>
    ''' Does nothing for a new document. Otherwise it removes the movements, article and payment
    ''' records keyed by ArticoloPagamento.
    ''' </summary>
    Private Sub EliminaRgistrazioniCorrelate()
        If Not NuovoDoc Then
            db.Delete("movimenti", "articolo", ArticoloPagamento.Value)
            db.Delete("articoli", "articolo", ArticoloPagamento.Value)
            db.Delete("pagamenti", "articolo", ArticoloPagamento.Value)
        End If
    End Sub

#End Region

#Region "StampaDocumento"
    Private Sub P_StampaDocumento_Click(sender As Object, e As EventArgs) Handles P_StampaDocumento.Click
        ' Every setting comes from the TIPIFATTURE row whose COD is the current document type.
        Dim NumCopie As Integer = db.RicTabN("TIPIFATTURE", "COPIE", "COD", TipoDocX.Value)
        Dim TipoStampa As String = db.RicTabN("TIPIFATTURE", "TIPOSTAMPA", "COD", TipoDocX.Value)
        Dim ModelloStampa As String = db.RicTabN("TIPIFATTURE", "MODELLOSTAMPA", "COD", TipoDocX.Value)
        Dim ImmaginePR As String = db.RicTabN("TIPIFATTURE", "ImmagineIntestazione", "COD", TipoDocX.Value) & ""
        ' Layout 2 and 3 values are joined with "" and trimmed, so a null reads as empty and that
        ' layout is skipped.
        Dim TipoStampa2 As String = Trim(db.RicTabN("TIPIFATTURE", "TipoStampa2", "COD", TipoDocX.Value) & "")
        Dim ModelloStampa2 As String = Trim(db.RicTabN("TIPIFATTURE", "ModelloStampa2", "COD", TipoDocX.Value) & "")
        Dim ImmaginePR2 As String = Trim(db.RicTabN("TIPIFATTURE", "ImmagineIntestazione2", "COD", TipoDocX.Value) & "")
        Dim TipoStampa3 As String = Trim(db.RicTabN("TIPIFATTURE", "TipoStampa3", "COD", TipoDocX.Value) & "")
        Dim ModelloStampa3 As String = Trim(db.RicTabN("TIPIFATTURE", "ModelloStampa3", "COD", TipoDocX.Value) & "")
        Dim ImmaginePR3 As String = Trim(db.RicTabN("TIPIFATTURE", "ImmagineIntestazione3", "COD", TipoDocX.Value) & "")
        Dim DescrTipoDoc As String = db.RicTabN("TIPIFATTURE", "descrizione", "COD", TipoDocX.Value)

        ' The first layout is mandatory; without both its type and model nothing prints.
        If TipoStampa = "" Or ModelloStampa = "" Then
            MsgBox("Il documento non può essere stampato in quanto nelle impostazioni del tipo documento non è inserito 'tipo stampa' e 'modello' ", vbInformation)
            Exit Sub
        End If
        If NumCopie = 0 Then
            MsgBox("Il documento non può essere stampato in quanto nelle impostazioni del tipo documento il n.copie è zero", vbInformation)
            Exit Sub
        End If
        ' The button stays disabled until all layouts are sent, so a second click cannot start
        ' another run.
        P_StampaDocumento.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ' Layouts 2 and 3 print only if the first returns True, and each only when both its type
        ' and model are set. They pass ChiediCopieDdt False, so the copy prompts appear once.
        ' NumCopie is ByRef, so a count raised to 2 or 3 by the first call carries into the
        ' others.
        If EseguiStampaDocumento(TipoStampa, ModelloStampa, ImmaginePR, DescrTipoDoc, NumCopie, True) Then
            ' 16:57 03/06/2006 se il campo è vuoto viene considerato un errore ( esempio tditta '' ), devo controllare che sia diverso da 0
            If TipoStampa2 <> "" AndAlso ModelloStampa2 <> "" Then
                EseguiStampaDocumento(TipoStampa2, ModelloStampa2, ImmaginePR2, DescrTipoDoc, NumCopie, False)
            End If
            If TipoStampa3 <> "" AndAlso ModelloStampa3 <> "" Then
                EseguiStampaDocumento(TipoStampa3, ModelloStampa3, ImmaginePR3, DescrTipoDoc, NumCopie, False)
            End If
        End If
        P_StampaDocumento.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Returns False only when the header image is missing from ByteFiles on the first layout;
    ''' later layouts print without the image. The DDT prompts may raise copie, and the caller sees
    ''' the new value.
    ''' </summary>
    Private Function EseguiStampaDocumento(ByVal TipoStampaX As String, ByVal ModelloStampaX As String, ByVal ImmagineIntestazioneX As String, ByVal DescrTipoDoc As String, ByRef copie As Integer, ByVal ChiediCopieDdt As Boolean) As Boolean
        Dim rs As New MdbSQL.Recordset
        Dim Testa As New MdbSQL.Recordset
        Dim Immagine As String = If(ImmagineIntestazioneX Is Nothing, "", ImmagineIntestazioneX)
        '******************************************************************************
        If Immagine <> "" Then
            ' With images kept as files, the name is relative to the company folder. Otherwise the
            ' stored bytes are written to the temp folder under the same name, and
            ' File.WriteAllBytes overwrites any earlier copy.
            If ByteFilesImmaginiNelDb = False Then
                Immagine = FunzioniComuni.DbDitta.DirDittaCorrente & "\" & Immagine
            Else
                Dim RsImm As New MdbSQL.Recordset
                RsImm.Open(db, "Select * from ByteFiles where TipoFile='INTE' and " & Ge.Cw("NomeFile", "=", Immagine), False, "", Nothing, False, False, Nothing, 30)
                If RsImm.NoMatch Then
                    MsgBox("Non trovo ImmagineIntestazione=" & Immagine, MsgBoxStyle.Critical)
                    RsImm.Dispose()
                    If ChiediCopieDdt Then Return False 'Torno l'errore della stampa
                    Immagine = ""
                Else
                    Dim Bt As Byte() = RsImm.Field("Bytex").Value
                    RsImm.Dispose()
                    Immagine = System.IO.Path.GetTempPath() & "\" & Immagine
                    Try
                        File.WriteAllBytes(Immagine, Bt)
                    Catch ex As Exception
                        MsgBox(Immagine & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
                        ' A write failure prints without the image instead of stopping.
                        Immagine = ""
                    End Try
                End If
            End If
        Else
            Immagine = "" 'Metto Stringa vuota al posto di null
        End If
        '******************************************************************************
        Dim st As New MpuRe2.Mpu
        st.Apri(DbDitta, TipoStampaX, ModelloStampaX, False, 1, DescrTipoDoc, copie, False, True, False, False)

        st.NuovaRiga()
        st.StCampo("ImmagineIntestazione", Immagine, "", True)

        ' The filter includes Articolo, and only the first returned header is printed.
        Testa.Open(db, "Select * from FATTURE where " & Ge.Cw("tipodoc", "=", TipoDocX.Value) & " and " & Ge.Cw("anno", "=", AnnoX.Value) & " and " & Ge.Cw("Articolo", "=", ArticoloX.Value) & " Order by Nprot,Est", False, "", Nothing, False, False, Nothing, 30)
        If Not Testa.NoMatch Then
            rs.Open(db, "Select * from articoli where " & Ge.Cw("Articolo", "=", Testa.Field("Articolo").Value), False, "", Nothing, False, False, Nothing, 30)
            '*********************
            Dim emailTo As String = ""
            Dim OggettoMail As String = ""
            Dim CorpoMailX As String = ""
            '*********************
            Dim StampaDdt As Boolean = False
            If Not rs.NoMatch Then
                ' Recipient, subject and body come back through ByRef arguments and are set on the job
                ' before any row.
                SettaDatiEmailDestinatario(Testa.Field("TipoDoc").Value, rs.Field("Ndoc").Value, rs.Field("DtDoc").Value, rs.Field("CFP").Value, rs.Field("Conto").Value, db, emailTo, OggettoMail, CorpoMailX)
                st.Email(emailTo, OggettoMail, CorpoMailX)
                ' Copy prompts apply only to DDT typology with a transport code, when
                ' StampoMittDestVett is set, and only on the first layout. Carrier "V" offers 3
                ' copies, any code other than "V" and "Z" offers 2, and "Z" never prompts. The
                ' count is only raised, never lowered.
                If TipoLogiaDoc = "c-DDT" And Testa.Field("TRASPORTO").Value <> "" Then
                    StampaDdt = db.RicTabN("TIPIFATTURE", "StampoMittDestVett", "COD", Testa.Field("TIPODOC").Value)
                    If ChiediCopieDdt And StampaDdt Then
                        '6-11-2002
                        If Testa.Field("TRASPORTO").Value = "V" And copie < 3 Then
                            If MsgBox("è stato indicato il trasporto a mezzo vettore, stampo tre copie", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                copie = 3
                            End If
                        End If
                        If Testa.Field("TRASPORTO").Value <> "V" And Testa.Field("TRASPORTO").Value <> "Z" And copie < 2 Then
                            If MsgBox("è stato indicato il trasporto a mezzo mittente o destinatario, stampo due copie ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                copie = 2
                            End If
                        End If
                    End If
                End If
                ' One pass per copy, numbered from 1, e.g. copie = 3 gives passes 1, 2 and 3.
                For I As Integer = 1 To copie
                    '****************************************************************
                    StampaDocumento_Nuovo(I, StampaDdt, Testa, rs, st)
                    '****************************************************************
                Next

            Else
                MsgBox("La registrazione non esiste", MsgBoxStyle.OkOnly)
            End If
            rs.Dispose()

            Testa.MoveNext()
        End If
        Testa.Dispose()
        ' FineRiga and FineStampa run even when no header was found, closing the job opened by
        ' Apri.
        st.FineRiga()
        st.FineStampa(False, "", "", "", False)
        Return True
    End Function
#End Region

End Class
