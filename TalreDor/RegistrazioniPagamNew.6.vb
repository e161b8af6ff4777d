Imports MdbSQL
Imports GeneralCls
Imports BrariZa

Partial Public Class RegistrazioniPagamNew
    Inherits System.Windows.Forms.Form

    Public Sub CreaMovimentiDaScadenzeSelezionateConRaggrupp(Elimina As Boolean)
        Cursor = Cursors.WaitCursor
        'In questa sub andiamo a depositare i mov di origine (cioè senza considerare l'anagrafica.
        'L'anagrafica ha al suo interno scritto Raggruppaper (N.	A random	A Cliente-Fornitore). 
        '                                      Se questo è in A.R. viene dato il consenso se raggruppare alcune scadenze, 
        'scelte per lo stesso CFP, ecc.. (nel qual caso bisogna raggruppare queste righe in una, individuando il numero e le 
        'date doc delle fatture relative
        'Invece se questo Raggruppa è in N, allora non verrà fatto nessun raggruppamento.
        'Invece se questo Raggruppa è in CF, allora tutte i pagamenti relativi allo stesso cliente andranno in un'unica 
        'riga anche se non sono relativi alla stessa fattura.
        'Come distinguo se il cliente è LO STESSO (nella CF)? 
        '        Se è lo stesso, allora il CFP della TABELLA TEMPORANEA di appoggio della scadenza, 
        ' che è derivuto dal subform della GrigliaRighePagElenco proveniente dalla SELEZIONE DELLE TUTTE O ALCUNE SCADENZE O PAGAMENTI 
        'fatta e visualizzata all'interno di questa griglia
        'Possono essercene n.... -> verranno accorpate info e importi in una riga aggregata, la cui descrizione
        'avrà le info dei movimenti originali: quindi vanno generati dal calcolo della descrizione
        '

        'N.B. QUESTA SUB DOVRÀ ESSERE ESEGUITA PER OGNI ARTICOLO, QUINDI: CONSIDERARE L'ARTICOLO!!!!!!!!

        'N.B. mov di Provenienza: le cassetta mc1 fa uno scorrimento esauriente delle registrazioni originali tra Data1 e DataA 
        '     Quì comunque in ingresso abbiamo una tabellina all'intento della griglia confermata, che ripercorre le registrazioni che 
        '     andranno a generare nuove registrazioni, quanti quante? In base a come verrà raggruppate e che ad ogni gruppo di raggruppamento 
        '     corrisponderà una nuova registrazione.
        Dim rit As String
        rit = ""
        Dim appo As String
        Dim imDare As Decimal
        Dim imAvere As Decimal
        Dim pos As Integer
        Dim impodareTOT As Decimal
        Dim arrotTOT As Decimal
        Dim TaSommaArrot As MdbSQL.Recordset
        Dim sql As String
        Dim CFP As String
        Dim CONTO As String
        Dim DOToAnno As Integer
        Dim NRgArti As Integer 'servirà x ricavare l'articolo ed estremi di retro fatture: MOLTO IMPORTANTE: SUL MAGGIORE
        'NRG DELL'ARTICOLO DELLE SCADENZE ORIGINALE
        db.Execute("delete from movimenti where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value), True)
        ' pos is raised by 10 again before every insert. With a last value L, the first new row
        ' gets L + 20 and the following rows are spaced by 10.
        pos = db.UltimoValore("movimenti", "Posi", New Object() {"Articolo", TaInte.Field("Articolo").Value}, False) + 10
        impodareTOT = 0

        ' With Elimina True the rows are only deleted, and nothing is added. The automatic
        ' counterparts and the grid refresh at the end still run.
        If Elimina = True Then

        Else
            'SELEZIONO PER POTER DUPLICARE LE RIGHE MOV: DEVO CONSIDERARE ANCHE SOLO LE SCADENZE DEL CLIENTE / FORNITORE PICCK
            'ECC

            sql = "Select Sum(Pagamenti.ImportoPagato) As SommaDiImportoPagato, Sum(Pagamenti.Arrot) As SommaDiArrot, scadenze.CFP, Scadenze.Conto"
            sql = sql & " from Pagamenti INNER JOIN Scadenze On Pagamenti.nlScadenza = Scadenze.nl"
            sql = sql & " Where " & Ge.Cw("Pagamenti.Articolo", "=", TaInte.Field("Articolo").Value)
            sql = sql & " GROUP BY Scadenze.CFP, Scadenze.Conto"

            TaSommaArrot = New MdbSQL.Recordset(sql)
            TaSommaArrot.Open(db, sql, False, "", Nothing, False, False, Nothing, 30)

            While TaSommaArrot.NoMatch = False
                appo = ""
                ' The inner loop consumes TaRighePag, so it is restarted for each group. Only rows
                ' whose scadenza has the group's CFP and Conto add to the description.
                TaRighePag.Refresh()
                While TaRighePag.NoMatch = False
                    CFP = db.RicTabN("scadenze", "cfp", New Object() {"NL", (TaRighePag.Field("NLscadenza").Value)})
                    CONTO = db.RicTabN("scadenze", "CONTO", New Object() {"NL", (TaRighePag.Field("NLscadenza").Value)})
                    If (TaSommaArrot.Field("cfp").Value = CFP) And (TaSommaArrot.Field("conto").Value = CONTO) Then
                        If appo <> "" Then appo += vbNewLine
                        Dim NscNdi As Integer
                        Dim nscadenze As Integer
                        Dim DescrScad As String = ""
                        NscNdi = db.RicTabN("scadenze", "nsc", New Object() {"NL", TaRighePag.Field("NLscadenza").Value})
                        nscadenze = db.RicTabN("scadenze", "disc", New Object() {"NL", TaRighePag.Field("NLscadenza").Value})

                        ' The instalment tag is added only when both values are non-zero and not 1
                        ' of 1. For example, nsc 2 and disc 3 give "scad.2di3".
                        If NscNdi <> 0 And nscadenze <> 0 Then
                            If NscNdi = 1 And nscadenze = 1 Then
                                DescrScad = ""
                            Else
                                DescrScad = "scad." & NscNdi.ToString & "di" & nscadenze.ToString
                            End If
                        End If
                        DOToAnno = db.RicTabN("scadenze", "anno", New Object() {"NL", TaRighePag.Field("NLscadenza").Value})
                        NRgArti = db.RicTabN("scadenze", "articolo", New Object() {"NL", TaRighePag.Field("NLscadenza").Value})
                        ' saldo False marks a payment on account ("In conto"), and True a settling
                        ' one ("a saldo").
                        If TaRighePag.Field("saldo").Value = False Then
                            appo += "In conto "
                        Else
                            appo += "a saldo "
                        End If
                        appo += DescrScad
                        appo += FunzioniComuni.Fat_NC(DOToAnno, NRgArti, db)
                        appo += db.RicTabN("articoli", "NDoc", New Object() {"anno", DOToAnno, "articolo", NRgArti})
                        appo += " del "
                        appo += db.RicTabN("articoli", "DtDoc", New Object() {"anno", DOToAnno, "articolo", NRgArti})
                        appo += " "
                        '25.09.20 andava bene se alla fine di mb ci passavamo le fatture, oggi 25.09.20 in mb
                        'passiamo complessivamente le fatture/corrispettivi/acquisti, ecc.. 
                        '(per i soli pagamenti/incassi) incassi-pagamenti: estremi delle scadenze
                        'che sono state saldate
                        appo += db.RicTabN("scadenze", "descrizione", New Object() {"NL", TaRighePag.Field("NLscadenza").Value})
                        ' 248 characters plus " ECC..." (7) give exactly 255. The cut runs after
                        ' each payment, so later payments are appended to a text that was already
                        ' cut, and it is cut again.
                        If Len(appo) > 255 Then
                            appo = Mid(appo, 1, 248) + " ECC..."
                        End If

                    End If
                    TaRighePag.MoveNext()
                End While

                If rit <> "" Then rit += vbNewLine
                rit = rit + appo

                ' The total excludes rounding. It feeds the single cash/bank row shared by all
                ' groups.
                impodareTOT = impodareTOT + TaSommaArrot.Field("SommaDiImportoPagato").Value  'quella in DARE è cliente/fornitore, che poi verrà dato come conto di carico in contropartita
                arrotTOT = arrotTOT + TaSommaArrot.Field("SommaDiArrot").Value
                pos += 10
                TaRigheMov.AddNew()
                TaRigheMov.Field("Posi").Value = pos '
                TaRigheMov.Field("posirigaiva").Value = 0 'in questo caso è al più 0, in quanto non trattasi di registraz iva
                TaRigheMov.Field("CFP").Value = TaSommaArrot.Field("cfp").Value
                TaRigheMov.Field("CONTO").Value = TaSommaArrot.Field("conto").Value
                ' The customer/supplier row carries payment plus rounding, the cash/bank row
                ' carries the payments only, and the rounding row the rounding only. Example with
                ' DaScadAP "A", paid 100 and rounding 0.50: this row gets avere 100.50, the
                ' rounding row dare 0.50, the cash/bank row dare 100, so dare and avere both total
                ' 100.50.
                DareAverePagamentiDaScad("CLIFOR", TaSommaArrot.Field("SommaDiImportoPagato").Value + TaSommaArrot.Field("SommaDiArrot").Value,
                                         DaScadAP.Value, imDare, imAvere)
                TaRigheMov.Field("impodare").Value = imDare
                TaRigheMov.Field("impoavere").Value = imAvere
                TaRigheMov.Field("Rit").Value = "" 'per ora non visionata
                TaRigheMov.Field("tiporiga").Value = 0  'tipo riga riseravato per causali mov, presenta info su contropartita, eventual accredito prima nota ecc..
                TaRigheMov.Field("descrizione").Value = appo
                TaRigheMov.Field("CFPControp").Value = "" 'verrà creata nella nc aperta alla fine
                TaRigheMov.Field("ContoControp").Value = "" 'verrà creata nella nc aperta alla fine
                TaRigheMov.Field("DiversiControp").Value = True  'verrà creata nella nc aperta alla fine
                TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value

                TaRigheMov.Update()
                ' The rounding row goes on ContoArrot as "CONTROP", on the side opposite the
                ' customer/supplier row. It repeats the group's description.
                If TaSommaArrot.Field("SommaDiArrot").Value <> 0 Then
                    pos += 10

                    TaRigheMov.AddNew()
                    TaRigheMov.Field("Posi").Value = pos '
                    TaRigheMov.Field("posirigaiva").Value = 0 'in questo caso è al più 0, in quanto non trattasi di registraz iva
                    TaRigheMov.Field("CFP").Value = "P" 'poi verrà eventualm.scelto dall'utente in ogni riga mov nella GrigliaRigheXX e verrà aperta
                    TaRigheMov.Field("Conto").Value = ContoArrot.Value
                    DareAverePagamentiDaScad("CONTROP", TaSommaArrot.Field("SommaDiArrot").Value, DaScadAP.Value, imDare, imAvere)
                    TaRigheMov.Field("impodare").Value = imDare
                    TaRigheMov.Field("impoavere").Value = imAvere
                    TaRigheMov.Field("tiporiga").Value = 0  'tipo riga riseravato per causali mov, presenta info su contropartita, eventual accredito prima nota ecc..
                    TaRigheMov.Field("descrizione").Value = appo
                    TaRigheMov.Field("CFPControp").Value = "" 'verrà creata nella nc aperta alla fine
                    TaRigheMov.Field("ContoControp").Value = "" 'verrà creata nella nc aperta alla fine
                    TaRigheMov.Field("DiversiControp").Value = True  'verrà creata nella nc aperta alla fine
                    TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value
                    TaRigheMov.Update()
                End If
                TaSommaArrot.MoveNext()
            End While
            TaSommaArrot.Dispose()
            ' The cash/bank description joins the descriptions of all groups and gets the same
            ' 255-character cut.
            If Len(rit) > 255 Then
                rit = Mid(rit, 1, 248) + " ECC..."
            End If

            ' No cash/bank row is written when the payments of all groups add up to zero, for
            ' example a payment of 50 and one of -50.
            If impodareTOT <> 0 Then
                pos += 10
                TaRigheMov.AddNew()
                TaRigheMov.Field("Posi").Value = pos '
                TaRigheMov.Field("CFP").Value = "P" 'poi verrà eventualm.scelto dall'utente in ogni riga mov nella GrigliaRigheXX e verrà aperta
                TaRigheMov.Field("Conto").Value = ContoCassaBanca.Value
                DareAverePagamentiDaScad("CONTROP", impodareTOT, DaScadAP.Value, imDare, imAvere)
                TaRigheMov.Field("impodare").Value = imDare
                TaRigheMov.Field("impoavere").Value = imAvere
                TaRigheMov.Field("tiporiga").Value = 10  'tipo riga riservato per causali mov, presenta info su contropartita, eventual accredito prima nota ecc..
                TaRigheMov.Field("descrizione").Value = rit
                TaRigheMov.Field("CFPControp").Value = "" 'verrà creata nella nc aperta alla fine
                TaRigheMov.Field("ContoControp").Value = "" 'verrà creata nella nc aperta alla fine
                TaRigheMov.Field("DiversiControp").Value = True  'verrà creata nella nc aperta alla fine
                TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value
                TaRigheMov.Update()
            End If

            ' The expenses form a balanced pair of their own: dare on ContoSpese and avere on
            ' ContoCassaBanca. ImportoSpese is used as entered, whatever DaScadAP is and whatever
            ' its sign.
            If ImportoSpese.Value <> 0 Then
                pos += 10
                TaRigheMov.AddNew()
                TaRigheMov.Field("Posi").Value = pos '
                TaRigheMov.Field("CFP").Value = "P" 'poi verrà eventualm.scelto dall'utente in ogni riga mov nella GrigliaRigheXX e verrà aperta
                TaRigheMov.Field("Conto").Value = ContoSpese.Value
                TaRigheMov.Field("impodare").Value = ImportoSpese.Value
                TaRigheMov.Field("impoavere").Value = 0
                TaRigheMov.Field("tiporiga").Value = 0  'tipo riga riservato per causali mov, presenta info su contropartita, eventual accredito prima nota ecc..
                TaRigheMov.Field("descrizione").Value = ""
                TaRigheMov.Field("CFPControp").Value = "" 'verrà creata nella nc aperta alla fine
                TaRigheMov.Field("ContoControp").Value = "" 'verrà creata nella nc aperta alla fine
                TaRigheMov.Field("DiversiControp").Value = True  'verrà creata nella nc aperta alla fine
                TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value

                TaRigheMov.Update()

                pos += 10
                TaRigheMov.AddNew()
                TaRigheMov.Field("Posi").Value = pos '
                TaRigheMov.Field("CFP").Value = "P" 'poi verrà eventualm.scelto dall'utente in ogni riga mov nella GrigliaRigheXX e verrà aperta
                TaRigheMov.Field("Conto").Value = ContoCassaBanca.Value
                TaRigheMov.Field("impodare").Value = 0
                TaRigheMov.Field("impoavere").Value = ImportoSpese.Value
                ' tiporiga 15 sets this cash/bank row apart from the payment cash/bank row, which
                ' uses 10.
                TaRigheMov.Field("tiporiga").Value = 15  'tipo riga riservato per causali mov, presenta info su contropartita, eventual accredito prima nota ecc..
                TaRigheMov.Field("descrizione").Value = ""
                TaRigheMov.Field("CFPControp").Value = "" 'verrà creata nella nc aperta alla fine
                TaRigheMov.Field("ContoControp").Value = "" 'verrà creata nella nc aperta alla fine
                TaRigheMov.Field("DiversiControp").Value = True  'verrà creata nella nc aperta alla fine
                TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value
                TaRigheMov.Update()

            End If
        End If


        ''  SALDO   '  SALDO   '  SALDO   '  SALDO   '  SALDO 


        FunzioniComuni.CreaContropAutomaticheNuovo(TaRigheMov, True)
        ' The grid is refreshed only after the automatic counterparts have been written to
        ' TaRigheMov, so it shows the complete entry.
        GrigliaRigheMov.McRefresh1(False)

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Lists every row of TaRighePag without grouping, one per line. It applies the same
    ''' 255-character cut as the journal rows.
    ''' </summary>
    Public Function CreaDescrizioneArticolo() As String
        'TaRighePag è la tabella di appoggio che contiene TS pezzi di pagamento.
        'Se è un materasso di pagamenti aggregati, con N.Dare e % N.scad. ecc.. tanto importo.
        'Se è un gloppolo di % perchè ci sono fatture neg e pos, beh..chi se ne frega, a posto così
        Dim appoDescr As String
        appoDescr = ""
        TaRighePag.Refresh()
        While TaRighePag.NoMatch = False
            If appoDescr <> "" Then appoDescr += vbNewLine
            If TaRighePag.Field("saldo").Value = False Then
                appoDescr += "In conto N."
            Else
                appoDescr += "a saldo N."
            End If
            Dim NRgArti As Integer
            Dim AnnoA As Integer
            NRgArti = db.RicTabN("scadenze", "articolo", New Object() {"NL", TaRighePag.Field("NLscadenza").Value})
            AnnoA = db.RicTabN("scadenze", "anno", New Object() {"NL", TaRighePag.Field("NLscadenza").Value})
            appoDescr += db.RicTabN("articoli", "NDoc", New Object() {"anno", AnnoA, "articolo", NRgArti})
            appoDescr += " "
            appoDescr += db.RicTabN("scadenze", "descrizione", New Object() {"NL", TaRighePag.Field("NLscadenza").Value})

            TaRighePag.MoveNext()
        End While
        If Len(appoDescr) > 255 Then
            'il massimo della capienza del campo descrizione: ritagliatelo!
            appoDescr = Mid(appoDescr, 1, 248) + " ECC..."
        End If
        Return appoDescr
    End Function

    ''' <summary>
    ''' Turns a signed amount into a dare/avere pair. For "CLIFOR", "A" puts a positive amount in
    ''' avere and "P" puts it in dare. "CONTROP" and "ARROT" do the opposite, so a CLIFOR row and
    ''' its counterpart land on opposite sides. A negative amount moves to the other side as a
    ''' positive value: CLIFOR, "A", -30 gives dare 30, avere 0.
    ''' </summary>
    Public Sub DareAverePagamentiDaScad(CLIFOR_CONTROP As String, Importo As Decimal, AP As String,
                                        ByRef impodare As Decimal, ByRef impoavere As Decimal)

        ' If the kind or AP matches none of the branches, impodare and impoavere are left as they
        ' were. The caller reuses the same variables for every row, so they would keep the
        ' previous row's values.
        If CLIFOR_CONTROP = "CLIFOR" Then
            If AP = "A" Then
                If Importo >= 0 Then
                    impoavere = Importo
                    impodare = 0
                Else
                    impoavere = 0
                    impodare = Importo * -1
                End If
            End If
            If AP = "P" Then
                If Importo >= 0 Then
                    impoavere = 0
                    impodare = Importo
                Else
                    impoavere = Importo * -1
                    impodare = 0
                End If
            End If
        End If
        If CLIFOR_CONTROP = "CONTROP" Or CLIFOR_CONTROP = "ARROT" Then
            If AP = "A" Then
                If Importo >= 0 Then
                    impodare = Importo
                    impoavere = 0
                Else
                    impodare = 0
                    impoavere = Importo * -1
                End If
            End If
            If AP = "P" Then
                If Importo >= 0 Then
                    impodare = 0
                    impoavere = Importo
                Else
                    impodare = Importo * -1
                    impoavere = 0
                End If
            End If
        End If
    End Sub

    Private Sub CausaleArt_zTrePtPremuto() Handles CausaleArt.zTrePtPremuto
        FunzioniComuni.ApreCausaliArt(CausaleArt.Value, MdiParent)
    End Sub

    Private Sub ContoCassaBanca_zBinocolo() Handles ContoCassaBanca.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoCassaBanca, True)
    End Sub

    Private Sub ContoCassaBanca_zTrePtPremuto() Handles ContoCassaBanca.zTrePtPremuto
        ' The rounding, cash/bank and expense accounts are opened with "P", the same CFP value
        ' that the generated rows give these accounts.
        FunzioniComuni.ApreAnagrafiche("P", ContoCassaBanca.Value, MdiParent)
    End Sub

    Private Sub ContoArrot_zBinocolo() Handles ContoArrot.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoArrot, True)
    End Sub

    Private Sub ContoArrot_zTrePtPremuto() Handles ContoArrot.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche("P", ContoArrot.Value, MdiParent)
    End Sub

    Private Sub ContoSpese_zBinocolo() Handles ContoSpese.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoSpese, True)
    End Sub

    Private Sub ContoSpese_zTrePtPremuto() Handles ContoSpese.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche("P", ContoSpese.Value, MdiParent)
    End Sub

    Private Sub ContoControp_zBinocolo() Handles ContoControp.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoControp, True)
    End Sub

    Private Sub ContoInte_zBinocolo() Handles ContoInte.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoInte, True)
    End Sub

    Private Sub ContoR1_zBinocolo() Handles ContoR1.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoR1, True)
    End Sub

    Private Sub ContoCassaBanca_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles ContoCassaBanca.Trovato
    End Sub

    ''' <summary>
    ''' This only warns, and the selection is not blocked here.
    ''' </summary>
    Private Sub GrigliaRigheXXX_Trovato(ID As Long) Handles GrigliaRigheXXX.Trovato
        If NuovoDoc = False Then
            MsgBox("si tratta di una registrazione già confermata: non è possibile modificare le scadenze selezionate")
        End If

    End Sub

    Private Sub RegistrazioniPagamNew_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub

End Class
