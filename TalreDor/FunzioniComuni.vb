' Shared helpers for the MDI front end: license limit checks on trial installs, opening child
' forms in a fixed way, cascading them, and checking user permissions. Every Apre* helper closes
' any open instance of its form, opens it through ApreForm with Start as parent, then fills its
' key fields, so the new values land on a freshly created form. ApreForm refuses to run while
' FormImpostazioniAperto names an open settings window, and it calls MdiCascade after each Show.
' The module-level DbDitta and Ge objects are shared by all routines for company data, tracing,
' messages and license queries.
Imports MdbSQL
Imports Utility
Imports System.Web.Script.Serialization
Imports Extensions
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports EngineXml
Imports Newtonsoft.Json
Imports System.Drawing.Printing

Partial Module FunzioniComuni
    Public Const HubSdiBaseUrlDefault As String = "https://api.hubsdi.example"
    Private Const HubSdiApiKeyEmbedded As String = "<API_KEY>"

    ''' <summary>
    ''' The e-invoice service of the company, DatiDitta/Partner in the INI table: 2 Selnora, 10 the
    ''' WinCoge SDI hub (its REST API), 13 Unipol (SFTP).
    ''' </summary>
    Public Enum PartnerSdi
        SelnoraFE = 2
        HubSdiApi = 10
        Unipol = 13
    End Enum

    ''' <summary>
    ''' Module-wide logger taken from the shared LOGGERINIT instance, so every routine here writes
    ''' to the same log.
    ''' </summary>
    Public myLogger As Logger = LOGGERINIT.myLogger

    ''' <summary>
    ''' Current company context shared by the whole module: Track receives it, and the permission
    ''' checks read its user name and TipoUt.
    ''' </summary>
    Public DbDitta As New GeneralCls.DbDitta
    ''' <summary>
    ''' Shared helper used for license validation (LicenzaValida, DaNoi), the SQL condition builder
    ''' Cw and message boxes.
    ''' </summary>
    Private Ge As New GeneralCls.GeneralCls

    ''' <summary> Nome form aperto, per controllo aperture form principali </summary>
    Public FormImpostazioniAperto As String = ""

    ''' <summary>
    ''' Starts from the built-in value and is replaced by TryRefreshHubSdiApiKeyFromRemote when the
    ''' download returns a non-empty text.
    ''' </summary>
    Public HubSdiApiKeyDefault As String = "<API_KEY>"

    ''' <summary>
    ''' Downloads a plain-text key over HTTP GET and stores it in HubSdiApiKeyDefault. Any failure,
    ''' such as a timeout, a network error or an HTTP error status, is swallowed, so the previous
    ''' key stays in use.
    ''' </summary>
    Public Sub TryRefreshHubSdiApiKeyFromRemote()
        Try
            Dim Richiesta As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create("https://download.contabilita.example/APIKEY.TXT"), System.Net.HttpWebRequest)
            Richiesta.Method = "GET"
            ' The timeout is 15000 ms, so a slow server can block the caller for up to 15 seconds.
            Richiesta.Timeout = 15000
            Using Risposta As System.Net.HttpWebResponse = CType(Richiesta.GetResponse(), System.Net.HttpWebResponse)
                Using Lettore As New System.IO.StreamReader(Risposta.GetResponseStream(), System.Text.Encoding.UTF8)
                    ' The text is read as UTF-8 and trimmed, so a trailing newline in the file
                    ' does not become part of the key.
                    Dim Chiave As String = If(Lettore.ReadToEnd(), "").Trim()
                    ' An empty or whitespace-only response is ignored rather than blanking the
                    ' key.
                    If Chiave.Length > 0 Then
                        HubSdiApiKeyDefault = Chiave
                    End If
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills the license info panel with the trial-mode explanation, then shows it.
    ''' </summary>
    Public Sub VisualizzInfoLicSeNonCeNessunaLicenza(ByVal InfoLicN1 As BrariZa.InfoLicN)
        InfoLicN1.zText = "Con il programma in prova sono disponibili tutte le funzioni"
        InfoLicN1.zText = InfoLicN1.zText & vbCrLf & "con alcune limitazioni, ad esempio si può inserire un numero limitato "
        InfoLicN1.zText = InfoLicN1.zText & vbCrLf & "di documenti, scritture contabili, fatture ecc.."
        InfoLicN1.zText = InfoLicN1.zText & vbCrLf & "Per utilizzare le funzionalità di TalreDor occorre la licenza"
        InfoLicN1.zText = InfoLicN1.zText & vbCrLf & "di uno dei pacchetti 'STANDARD', 'SILVER', 'GOLD', o 'FULL'"
        InfoLicN1.zText = InfoLicN1.zText & vbCrLf & "ed eventuali licenze opzionali."
        ' Calls the panel's collapse/expand click handler directly with no sender or arguments, so
        ' it switches to the layout that handler sets before becoming visible.
        InfoLicN1.RiduciEspandiLicenza_Click(Nothing, Nothing)
        InfoLicN1.Visible = True
    End Sub

    ''' <summary>Segnala se non si ha licenza per inserire oltre i 100 record, e Cancella la variabile CodZsoluzione </summary>
    ''' <param name="Msg">Se presente indica il testo del messaggio e non lo visualizza</param>
    ''' <returns>true se si puo andare avanti, false se non si puo</returns>
    Public Function SegnalaOltre100Articoli(ByVal Db As Mdb, ByVal FormName As String, ByVal TipoLic As GeneralCls.GeneralCls.TipiLic, ByVal TipoDoc As String, ByVal Riva As String, ByVal MsgBoxSI As Boolean, Optional ByRef Msg As String = Nothing) As Boolean
        ' Counts the rows that the chosen license type limits, compares the count with a per-type
        ' maximum, and warns when the limit is reached or close. Despite the summary, it returns
        ' True only when the count is at or above Max, meaning the caller should stop. It returns
        ' False when a valid license makes it exit early, when the type is unsupported, and when
        ' still under the limit.
        Dim RecordX As New Recordset
        Dim NumReg As Integer
        Dim Msg1 As String, DescrLic As String, Max As Integer, Perc As Integer

        ' Default result, kept for every early Exit Function: a valid license, or an unsupported
        ' type that leaves Max at 0.
        SegnalaOltre100Articoli = False
        Select Case TipoLic
            Case GeneralCls.GeneralCls.TipiLic.Cespiti
                ' A Cespiti or an all-inclusive license skips the check entirely, with no count
                ' and no Track.
                If Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Cespiti) Or Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.TuttoIncluso) Then Exit Function
                RecordX.Open(Db, "SELECT Count(*) AS Espr1 FROM cespiti;", False)  'se c'è errore di oggetto object is closed qui
                NumReg = RecordX.Field(0).Value
                RecordX.Dispose()
                DescrLic = "TalreDor - Licenza CESPITI oppure Pacchetto FULL"
                Max = 10
                ' The DaNoi branch sets the same value, so the limit is 10 either way.
                If Ge.DaNoi() Then
                    Max = 10
                End If

            Case GeneralCls.GeneralCls.TipiLic.Standard
                If Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Standard) Then Exit Function
                Dim ssql = "Select COUNT(*) As Espr1 From Articoli "
                RecordX.Open(Db, ssql, False)  'se c'è errore di oggetto object is closed qui
                NumReg = RecordX.Field(0).Value
                RecordX.Dispose()
                DescrLic = "TalreDor - Licenza " & TipoLic.ToString
                ' With a document type the Standard limit is 10, and 30 without one; DaNoi lowers
                ' both to 8.
                If TipoDoc <> "" Then
                    Max = 10
                    If Ge.DaNoi() Then
                        Max = 8
                    End If
                Else
                    Max = 30
                    If Ge.DaNoi() Then
                        Max = 8
                    End If
                End If

            Case GeneralCls.GeneralCls.TipiLic.FattureXMl
                If Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.FattureXMl) Then Exit Function
                Dim ssql = "Select COUNT(*) As Espr1 From Articoli "
                ' Only FattureXML counts per Riva, filtering and grouping on that column, so the
                ' limit applies to one Riva value at a time.
                ssql &= " Where " & Ge.Cw("Riva", "=", Riva)
                ssql &= " Group By RIVA"
                RecordX.Open(Db, ssql, False)  'se c'è errore di oggetto object is closed qui
                NumReg = RecordX.Field(0).Value
                RecordX.Dispose()
                DescrLic = "TalreDor - Licenza " & TipoLic.ToString
                Max = 10

            Case GeneralCls.GeneralCls.TipiLic.CentriDiCosto
                If Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.CentriDiCosto) Or Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.TuttoIncluso) Then Exit Function
                Dim ssql = "Select COUNT(*) As Espr1 From CdC "
                RecordX.Open(Db, ssql, False)  'se c'è errore di oggetto object is closed qui
                NumReg = RecordX.Field(0).Value
                RecordX.Dispose()
                DescrLic = "TalreDor - Licenza " & TipoLic.ToString
                Max = 10
            ' Unsupported types only get a message. Max stays 0, so the check below exits
            ' returning False.
            Case Else
                MsgBox("SegnalaOltre100Articoli: solo Standard, FattureXML, CentriDiCosto o Cespiti no " & TipoLic.ToString)
        End Select

        ' aggiornamento 20% su Max
        If Max = 0 Then Exit Function
        ' Size of the warning band below Max. Int drops the fraction, and storing x.99 in an
        ' Integer rounds it up. Max 10 gives Int(2)+0.99 = 2.99, so Perc is 3; Max 30 gives 7; Max
        ' 8 gives Int(1.6)=1, so 2.
        Perc = Int(Max * 20 / 100) + 0.99         'PRECEDENTEMENTE ERA 25% ora 20%

        ' When a document type is given, the message starts with its code and its description read
        ' from tipifatture.
        Msg1 = If(TipoDoc <> "", "Tipo documento " & TipoDoc & " " & Db.RicTabN("tipifatture", "Descrizione", "Cod", TipoDoc), "")
        ' Limit reached: builds the blocking message for the license type and sets the result to
        ' True.
        If NumReg >= Max Then
            Msg1 &= Chr(10)
            Select Case TipoLic
                Case GeneralCls.GeneralCls.TipiLic.Cespiti
                    Msg1 &= "Per inserire nuove operazioni relative ai cespiti"
                Case GeneralCls.GeneralCls.TipiLic.FattureXMl
                    Msg1 &= "Per importare nuove fatture elettroniche"
                Case GeneralCls.GeneralCls.TipiLic.CentriDiCosto
                    Msg1 &= "Per inserire nuovi CentriDiCosto"
                Case GeneralCls.GeneralCls.TipiLic.EsecuzProgrammate
                    Msg1 &= "Per inserire nuove operazioni con indicazione del numero lotto"
                Case Else   'GeneralCls.GeneralCls.TipiLic.Standard
                    Msg1 &= "Per inserire nuove operazioni"
            End Select
            Msg1 &= " è necessario inserire o rinnovare la licenza:" & vbCrLf & DescrLic & " oppure FULL"
            ' MsgBoxSI controls whether the text is shown. Msg is filled only when the caller
            ' passed a non-Nothing string, so passing "" is the way to receive the text.
            If MsgBoxSI Then MsgBox(Msg1, MsgBoxStyle.Information, "TalreDor")
            If Msg IsNot Nothing Then Msg = Msg1
            SegnalaOltre100Articoli = True
        End If
        ' Warning band, Max-Perc <= NumReg < Max. With Max 10 and Perc 3, counts 7, 8 and 9 warn,
        ' reporting 3, 2 and 1 entries left; the result stays False. The two bands do not overlap,
        ' so at most one message is built.
        If NumReg >= (Max - Perc) And NumReg < Max Then         ' 20150422  325>=400-100 
            Msg1 &= Chr(10)
            Select Case TipoLic
                Case GeneralCls.GeneralCls.TipiLic.Cespiti
                    Msg1 &= "Si possono inserire ancora " & Max - NumReg & " cespiti"
                Case GeneralCls.GeneralCls.TipiLic.FattureXMl
                    Msg1 &= "Si possono importare ancora " & Max - NumReg & " fatture elettroniche"
                Case GeneralCls.GeneralCls.TipiLic.CentriDiCosto
                    Msg1 &= "Si possono inserire ancora " & Max - NumReg & " CentriDiCosto"
                Case GeneralCls.GeneralCls.TipiLic.EsecuzProgrammate
                    Msg1 &= "Si possono inserire ancora " & Max - NumReg & " righe con indicazione del numero lotto"
                Case Else   'GeneralCls.GeneralCls.TipiLic.Standard
                    Msg1 &= "Si possono inserire ancora " & Max - NumReg & " operazioni"
            End Select
            Msg1 &= vbCrLf & "poi sarà necessario inserire la licenza:" & vbCrLf & DescrLic & vbCrLf
            If MsgBoxSI Then MsgBox(Msg1, MsgBoxStyle.Information, "TalreDor")
            If Msg IsNot Nothing Then Msg = Msg1
            SegnalaOltre100Articoli = False
        End If

        ' Reached whenever no valid license caused an early exit and Max is not 0. The check is
        ' logged as an update with the form name plus " NOLIC", whether or not a message appeared.
        Track("", DbDitta, FormName & " NOLIC", OperazioneTracciatura.Aggiornamento)
    End Function

    '<1.8.5>
    Public Function VerificaLicenzaFattureXmlxxxxx(ByVal LabelMultiLineInfoFatXml As Object) As Boolean
        ' Clears the label first so a previous message does not linger. Returns False and shows
        ' the explanation when the FattureXml license is not valid, otherwise True. The label is
        ' typed Object, so zText and Visible are resolved late-bound at run time.
        LabelMultiLineInfoFatXml.zText = ""
        If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.FattureXMl) Then              '   = :"R @deve essere attivata la licenza opzionale 'FattureXml'"
            LabelMultiLineInfoFatXml.zText = "La licenza opzionale 'FattureXml' non è presente:"
            LabelMultiLineInfoFatXml.zText += " puoi solamente creare il file Xml delle fatture emesse"
            LabelMultiLineInfoFatXml.zText += " ma le altre funzioni (importazione, invio, ricezione, ecc.) sono limitate o disattivate."
            LabelMultiLineInfoFatXml.zText += " Inoltre con la licenza 'FattureXml' il programma può essere personalizzato per " & vbCrLf & "interfacciarsi con varie piattaforme." & vbCrLf
            LabelMultiLineInfoFatXml.zText += vbCrLf & " Ad esempio, se già ti servi di Selnora, puoi delegare WinCoge ed avrai " & vbCrLf & "a diposizione invio, ricezione e conservazione integrato in TalreDor." & vbCrLf
            LabelMultiLineInfoFatXml.zText += vbCrLf & " Contatta la nostra assistenza per un preventivo ed informazioni:" & vbCrLf & "supporto@assistenza.example" & " oppure 000 0000000 "
            LabelMultiLineInfoFatXml.Visible = True
            VerificaLicenzaFattureXmlxxxxx = False
        Else
            VerificaLicenzaFattureXmlxxxxx = True
        End If
    End Function

    '----------------------  Finestre figlie da Start (Frmprincipale) ----------------Start First Sample---------------------------
    ' indispensabile per evitare multiple finestre per ogni menu- finche in contruzione 
    Private Ti As Int32

    '1.6.18
    Public Sub ApreForm(ByVal Frm As Object, ByVal MdiParentX As Object, Optional ByVal ImpotaBorderstyle1 As Boolean = True, Optional ByVal xAutoSize As Boolean = True)
        ' A non-empty FormImpostazioniAperto means a settings window is open. Everyone gets the
        ' message, but only DaNoi users continue past it.
        If FormImpostazioniAperto <> "" Then
            MsgBox("prima di aprire la finestra """ + Frm.Text() + """"c & vbLf &
                      "è necessario chiudere la finestra " & """" & FormImpostazioniAperto & """", MsgBoxStyle.Information)
            If Not Ge.DaNoi Then
                Exit Sub
            End If
        End If

        ' On a shareware license every form opening is traced, using the form caption plus "
        ' NOLIC".
        If Start.LabelLicenza.Text.Contains("shareware") Then
            Track("", DbDitta, "apre: " + Frm.text + " NOLIC", OperazioneTracciatura.Apertura)
        End If

        ' The wait cursor covers the whole opening sequence and is reset at the end. If any step
        ' throws, the cursor is not restored.
        MdiParentX.Cursor = Cursors.WaitCursor          '11/2/08
        Frm.MdiParent = MdiParentX
        If xAutoSize Then
            Frm.AUTOSIZE = True
        End If
        If ImpotaBorderstyle1 Then
            ' Border style 1 is FormBorderStyle.FixedSingle, a border the user cannot resize.
            Frm.formborderstyle = 1
        End If
        ' END 23/09/07
        Frm.Show()      ' SHOW   
        ' Cascading runs after Show, so the new child is already in MdiChildren and gets a
        ' position together with the others.
        MdiCascade(MdiParentX)
        Frm.visible = True

        Frm.MaximizeBox = False     '20150514   hide BRINGTOFRONT --- visible SENZA focus -----Frm.Visible = True

        Frm.BringToFront()      ' porta al avanti   nella visible   BRINGTOFRONT---visible SENZA focus -----END
        ' Forces the Normal state, so a child that was minimized comes back.
        Frm.WindowState = System.Windows.Forms.FormWindowState.Normal       ' da minimized sopra AL CONTRARIO
        ' Ti is reset just before McTabIndex runs on the new form. Forms tagged "NOTAB" skip that
        ' step.
        Ti = 0
        If Frm.tag <> "NOTAB" Then McTabIndex(Frm)       ' 15/09/10

        MdiParentX.cursor = Cursors.Default      '11/2/08
    End Sub

    ' modalità normale , da cominciare in testa a sx
    Public Sub MdiCascade(ByVal MdiParentX As Object)
        ' Positions start at top 10, left 20, and each repositioned child moves 45 down and 30
        ' right. The third repositioned child lands at top 100, left 80. Children that are skipped
        ' do not advance the offsets.
        Dim Vert As Int32 = 10 : Dim Oriz As Int32 = 20
        For Each Item As Form In MdiParentX.mdichildren
            ' FrmRiconNew and any child whose type name lacks TALREDOR keep their own position.
            If Item.Name <> "FrmRiconNew" Then
                ' The test is case-insensitive, done by upper-casing the full type name.
                If Item.GetType.FullName.ToUpper.Contains("TALREDOR") Then
                    Item.Top = Vert : Vert += 45
                    Item.Left = Oriz : Oriz += 30
                    Item.BringToFront()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Cfp "P" opens the accounts form zzConti; any other value, including empty, opens
    ''' zzAnagrafiche. In both cases the type and the account code are written after the form is
    ''' shown.
    ''' </summary>
    Public Sub ApreAnagrafiche(ByVal Cfp As String, ByVal conto As String, ByVal MdiParent As Object)
        If Cfp <> "P" Then
            ' Closing an existing instance first means the reopened form starts fresh and then
            ' receives the new values.
            If zzAnagrafiche.Created Then zzAnagrafiche.Close()         ' per aggiornare , da provare                  ' \ 18/09/07

            ApreForm(zzAnagrafiche, Start)
            zzAnagrafiche.CFPX.Value = Cfp
            zzAnagrafiche.Rt1.Value = conto
        Else
            If zzConti.Created Then zzConti.Close()         ' per aggiornare , da provare                  ' \ 18/09/07

            ApreForm(zzConti, Start)
            zzConti.CFPX.Value = Cfp
            zzConti.Rt1.Value = conto
        End If

    End Sub
    ''' <summary>
    ''' Opens the ledger form again from scratch and preselects the given Mastro code.
    ''' </summary>
    Public Sub ApreMastri(ByVal Mastro As String, ByVal MdiParent As Object)
        ' 20140319
        If zMastri.Created Then zMastri.Close()         ' per aggiornare , da provare                  ' \ 18/09/07

        ApreForm(zMastri, Start)
        zMastri.Rt1.Value = Mastro
    End Sub

    ''' <summary>
    ''' Same close-reopen-preselect pattern, applied to the VAT code form.
    ''' </summary>
    Public Sub Aprecodiciiva(ByVal Codiva As String, ByVal MdiParent As Object)
        If zCodiciIva.Created Then zCodiciIva.Close()         ' per aggiornare , da provare                  ' \ 18/09/07

        ApreForm(zCodiciIva, Start)                                             ' 22/09/07
        zCodiciIva.Rt1.Value = Codiva

    End Sub


    ''' <summary>
    ''' Same close-reopen-preselect pattern, applied to the payment code form.
    ''' </summary>
    Public Sub ApreCodiciiPagamento(ByVal Cod As String, ByVal MdiParent As Object)
        If zCodiciPagamento.Created Then zCodiciPagamento.Close()         ' per aggiornare , da provare                  ' \ 18/09/07

        ApreForm(zCodiciPagamento, Start)                                             ' 22/09/07
        zCodiciPagamento.Rt1.Value = Cod

    End Sub


    ''' <summary>
    ''' Same close-reopen-preselect pattern, applied to the row code form.
    ''' </summary>
    Public Sub ApreCodiciRiga(ByVal Cod As String, ByVal MdiParent As Object)
        If zCodiciRiga.Created Then zCodiciRiga.Close()         ' per aggiornare , da provare                  ' \ 18/09/07

        ApreForm(zCodiciRiga, Start)                                             ' 22/09/07
        zCodiciRiga.Rt1.Value = Cod

    End Sub

    ''' <summary>
    ''' Same close-reopen-preselect pattern, applied to the item movement reasons form.
    ''' </summary>
    Public Sub ApreCausaliArt(ByVal Cod As String, ByVal MdiParent As Object)
        If zCausaliArticoli.Created Then zCausaliArticoli.Close()         ' per aggiornare , da provare                  ' \ 18/09/07

        ApreForm(zCausaliArticoli, Start)                                             ' 22/09/07
        zCausaliArticoli.Rt1.Value = Cod

    End Sub
    ''' <summary>
    ''' Reopens the warehouse categories form; no code is preselected.
    ''' </summary>
    Public Sub ApreCategorieMag(ByVal Cod As String, ByVal MdiParent As Object)
        If zCategorieMag.Created Then zCategorieMag.Close()

        ApreForm(zCategorieMag, Start)
    End Sub

    '-------------------  ApreRitenute ----------- 1.5.0 ----------------------------------------------------------
    Public Sub ApreRitenute(ByVal CodiceRitenuta As String, ByVal MdiParent As Object)
        If zCodiciRitenute.Created Then zCodiciRitenute.Close()         ' per aggiornare , da provare                  ' \ 18/09/07

        ApreForm(zCodiciRitenute, Start)                                             ' 22/09/07
        zCodiciRitenute.Rt1.Value = CodiceRitenuta

    End Sub

    '-------------------  ApreVisualizzaSaldo  -----------------  1.3.6   ---------------------------------------------
    Public Sub ApreVisualizzaSaldo(ByVal cfp As String, ByVal conto As String, ByVal MdiParent As Object)
        ' 20150420
        If VisualizzaSaldo.Created Then
            ' Closing the old instance means the balance shown is reloaded for the new cfp and
            ' conto.
            VisualizzaSaldo.Close()         ' per aggiornare , da provare                  ' \ 18/09/07
        End If

        ' Cfp and Conto are set after ApreForm, so the form is already visible when they change.
        ApreForm(VisualizzaSaldo, Start)
        VisualizzaSaldo.CFP.Value = cfp      ' " FRECCIA"
        VisualizzaSaldo.Conto.Value = conto
    End Sub

    '-------------------  ApreVisualizzaGiacenza  -----------------  18/07/14   ---------------------------------------------
    Public Sub ApreVisualizzaGiacenza(ByVal Prodotto As String, ByVal MdiParent As Object)
        ' 20150420
        If VisualizzaGiacenza.Created Then VisualizzaGiacenza.Close()         ' per aggiornare , da provare                  ' \ 18/09/07

        ' Reopens the stock form and then sets the product whose stock is shown.
        ApreForm(VisualizzaGiacenza, Start)
        VisualizzaGiacenza.Prodotto.Value = Prodotto      ' " FRECCIA"
    End Sub

    '-------------------  ApreVisualizzaPrezzi    LEGATO AD ARTICOLI E NON ALLE LISTE !!  MODAL
    Public Sub ApreVisualizzaPrezzi(ByVal CodiceRiga As String, ByVal MdiParent As Object, ByVal DaDove As String)
        '18 / 07 / 14()
        VisualizzaPrezzi.ShowDialog()
    End Sub

    '1.7.0
    Public Sub ApreCauTrasp(ByVal CauTrasp As String, ByVal MdiParent As Object)
        ' 20150420
        If zCauTrasp.Created Then
            ' Same close-reopen-preselect pattern, applied to the transport reasons form.
            zCauTrasp.Close()         ' per aggiornare , da provare                  ' \ 18/09/07
        End If

        ApreForm(zCauTrasp, Start)
        zCauTrasp.Rt1.Value = CauTrasp

    End Sub

    '1.7.0
    Public Sub ApreAspetto(ByVal Aspetto As String, ByVal MdiParent As Object)
        ' 20150420
        If zAspetto.Created Then
            ' Same close-reopen-preselect pattern, applied to the goods appearance form.
            zAspetto.Close()         ' per aggiornare , da provare                  ' \ 18/09/07
        End If

        ApreForm(zAspetto, Start)
        zAspetto.Rt1.Value = Aspetto

    End Sub

    '1.7.0
    Public Sub ApreVettori(ByVal Vettori As String, ByVal MdiParent As Object)
        ' 20150420
        If zVettori.Created Then zVettori.Close()         ' per aggiornare , da provare                  ' \ 18/09/07

        ' Same close-reopen-preselect pattern, applied to the carriers form.
        ApreForm(zVettori, Start)
        zVettori.Rt1.Value = Vettori

    End Sub

    ''' <summary>
    ''' Same close-reopen-preselect pattern, applied to the agents form.
    ''' </summary>
    Public Sub ApreAgenti(ByVal Cod As String, ByVal MdiParent As Object)
        ' 20150420
        If zAgenti.Created Then zAgenti.Close()         ' per aggiornare , da provare                  ' \ 18/09/07

        ApreForm(zAgenti, Start)
        zAgenti.Rt1.Value = Cod

    End Sub

    ''' <summary>
    ''' Reopens the price lists form, then sets the account type and the code.
    ''' </summary>
    Public Sub ApreListini(ByVal Cfp As String, ByVal Cod As String, ByVal MdiParent As Object)
        ' 20181107
        If zListini.Created Then zListini.Close()

        ApreForm(zListini, Start)
        zListini.CFPX.Value = Cfp
        zListini.Rt1.Value = Cod

    End Sub
    '-----------------------------------------------End First Sample-----------------------------------------------------------------------------------

    '1.6.10
    Public Function UtenteAbilitatoNonUsato(ByVal TipoUtChePuoAccedere As String, Optional ByVal Frm As Form = Nothing, Optional ByVal Msg As Boolean = True) As Boolean
        ' Access is granted by default. An empty TipoUt passes every check without a message.
        UtenteAbilitatoNonUsato = True

        If DbDitta.TipoUt <> "" Then        ' solo se non demo
            ' The user passes when their type is greater than or equal to the requested level,
            ' using VB's comparison for these operands.
            If DbDitta.TipoUt >= TipoUtChePuoAccedere Then
                Exit Function       ' accede
            End If
            ' The denial message is optional (Msg) and is always followed by a False result.
            If Msg Then Ge.McMsgbox("Non si dipone dei permessi per accedere a questa funzione", Frm, 0, 0)
            UtenteAbilitatoNonUsato = False
        End If
    End Function

    ''' <summary>
    ''' Shows the denial text with the user name, the user type and the extra line. The function
    ''' never assigns its result, so it returns False, the Boolean default.
    ''' </summary>
    Public Function MsgUtenteNonAbilitato(ByVal Frm As Form, ByVal ScrittaAggiuntiva As String) As Boolean
        Ge.McMsgbox("L'utente " & DbDitta.Utente & " (tipo " & DbDitta.TipoUt.ToString & ")  non dispone dei permessi per accedere a questa funzione" & vbCrLf & ScrittaAggiuntiva, Frm, 0, 0)
    End Function

#Region "win 32"

    ''' <summary>
    ''' Win32 import that brings the window with the given handle to the foreground.
    ''' </summary>
    <DllImport("User32.dll")> _
    Private Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean

    End Function

    ''' <summary>
    ''' Win32 import that changes a window's show state according to the nCmdShow code.
    ''' </summary>
    <DllImport("User32.DLL")>
    Private Function ShowWindow(ByVal hWnd As IntPtr, ByVal nCmdShow As Int32) As Boolean

    End Function
#End Region

End Module
