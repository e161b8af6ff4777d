' Shows a summary for one product in grid G2: stock, per-warehouse stock, quantities ordered by
' customers and from suppliers, availability, and last and average cost and price. Load opens the
' database connection and reads the decimal and warehouse settings, and FormClosing closes it;
' every handler in between uses that same db. PAggiorna_Click gets the figures from the Situaz*
' helper classes, rebuilds the grid with GrigliaNewInizializza, then adds one row per figure with
' GrigliaNewAggiungiRiga, whose number formats come from MascDec. Choosing a product through
' Prodotto.Trovato starts the refresh, and the detail buttons open other forms filtered on the
' same product.
Imports MdbSQL

Public Class VisualizzaGiacenza
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Number of decimals for quantity rows. It is read on Load and turned into a format mask by
    ''' MascDec on each refresh. DecP plays the same role for the cost and price rows.
    ''' </summary>
    Dim DecQ As Integer
    Dim DecP As Integer
    ''' <summary>
    ''' When True, the refresh adds one stock row per warehouse under the total.
    ''' </summary>
    Dim Magazzini As Boolean

    Private Sub VisualizzaGiacenza_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        ' The connection stays open for the life of the form and is shared by every handler, so it
        ' must be open before any refresh and is closed only in FormClosing.
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)

        ' The helper returns dates through its arguments, as PAggiorna_Click also relies on. Here
        ' it fills the start-of-movements date and the default from/to range of the date controls.
        Call FunzioniComuni.RestPrimaEdUltimaDataMovMag(Me.DataInizioMovMag.Value, Me.DaData.Value, Me.AaData.Value, "CS", db)

        ' Val turns the setting text into a number. Magazzini below is True for any non-zero
        ' value.
        DecQ = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecQ", ""))
        DecP = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecP", ""))
        Magazzini = Val(Ge.ReadINIfile(db, "Varie", "Magazzini", "")) <> 0
    End Sub

    Private Sub VisualizzaGiacenza_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub

    Private Sub AaData_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles AaData.zLeave

    End Sub

    ''' <summary>
    ''' Re-runs the whole refresh by simulating a click on PAggiorna.
    ''' </summary>
    Private Sub EscludoChiusure_zChange(ByVal Valore As Object, ByVal ValorePrec As Object)
        Me.PAggiorna.PerformClick()
    End Sub

    Private Sub AaData_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles AaData.zChange

    End Sub

    Private Sub PAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PAggiorna.Click
        ' Products for which RicTabN returns True on the NoMovMag field of CodiciRiga are shown in
        ' light grey text. The colour is reset to black otherwise, because the grid is reused
        ' across refreshes.
        If db.RicTabN("CodiciRiga", "NoMovMag", "Cod", Me.Prodotto.Value) = True Then
            Me.G2.DefaultCellStyle.ForeColor = Color.LightGray
        Else
            Me.G2.DefaultCellStyle.ForeColor = Color.Black
        End If

        Dim DataFineMovMag As Date
        Dim DataIniMovMag As Date
        ' Only DataFineMovMag is used afterwards, to decide whether the order and availability
        ' rows are shown.
        Call FunzioniComuni.RestPrimaEdUltimaDataMovMag(Me.DataInizioMovMag.Value, DataIniMovMag, DataFineMovMag, "CS", db)

        Me.Cursor = Cursors.WaitCursor

        ' Every helper gets the same open db and product code. Stock and cost figures cover the
        ' range from DataInizioMovMag to the AaData end date.
        Dim obj As New SituazMagCls(db, Me.Prodotto.Value, Me.DataInizioMovMag.Value, Me.AaData.Value, "")
        Dim lo_sitMag As SituazMagCls.SituazMagStruct = obj.LeggeSituazMag(Me.Prodotto.Value)

        ' The "C" result feeds the "Ordinato clienti" row and the "F" result below feeds "Ordinato
        ' fornitori".
        Dim objOrd As New SituazOrdinatoCls(db, Me.Prodotto.Value, "C")
        Dim lo_sitOrd_Cli As Decimal = objOrd.LeggeSituazOrdinato(Me.Prodotto.Value).Ordinato

        Dim objOrd_F As New SituazOrdinatoCls(db, Me.Prodotto.Value, "F")
        Dim lo_sitOrd_For As Decimal = objOrd_F.LeggeSituazOrdinato(Me.Prodotto.Value).Ordinato

        Dim obj3 As New SituazCostiCls(db, Me.Prodotto.Value, Me.DataInizioMovMag.Value, Me.AaData.Value)
        Dim lo_sitCosti As SituazCostiCls.SituazCostiStruct = obj3.LeggeSituazCosti(Me.Prodotto.Value)
        ' The grid has three columns: description 120 wide, quantity 100 wide and right-aligned,
        ' and note 150 wide in an 8-point font. Each row added below must therefore pass three
        ' value, format and separator triples.
        Call GrigliaNewInizializza(Me.G2, New ColonnaDef("Descrizione", 120), New ColonnaDef("Quantita", 100, Nothing, "DX"), New ColonnaDef("Note", 150, New Font("Microsoft Sans Serif", 8, FontStyle.Regular)))
        Dim separatore As String = "|"
        ' The quantity mask depends on DecQ: with DecQ = 2, MascDec(2, "#,##0") gives "#,##0.00",
        ' so 1234.5 is shown with two decimals and thousands grouping.
        Call GrigliaNewAggiungiRiga(Me.G2, "Giacenza", "", separatore, lo_sitMag.Giacenza, MascDec(DecQ, "#,##0"), separatore, "", "", separatore)
        If Magazzini Then
            For Each kvp As KeyValuePair(Of String, Decimal) In lo_sitMag.GiacenzaPerMag
                Dim cod As String = kvp.Key
                ' An empty warehouse code is shown as a single double-quote character, so the row
                ' label never ends in a bare space.
                If cod = "" Then
                    cod = """"
                End If
                Dim giacenza As Decimal = kvp.Value
                Call GrigliaNewAggiungiRiga(Me.G2, "Giac. mag. " & cod, "", separatore, giacenza, MascDec(DecQ, "#,##0"), separatore, "", "", separatore)
            Next
        End If

        ' Order and availability rows appear only when the end date is at or after the last
        ' movement date. Availability is stock plus supplier orders minus customer orders: stock
        ' 10, supplier 5 and customer 3 give 12.
        If Me.AaData.Value >= DataFineMovMag Then
            Call GrigliaNewAggiungiRiga(Me.G2, "Ordinato fornitori", "", separatore, lo_sitOrd_For, MascDec(DecQ, "#,##0"), separatore, "", "", separatore)
            Call GrigliaNewAggiungiRiga(Me.G2, "Ordinato clienti", "", separatore, lo_sitOrd_Cli, MascDec(DecQ, "#,##0"), separatore, "", "", separatore)
            Call GrigliaNewAggiungiRiga(Me.G2, "Disponibile", "", separatore, lo_sitMag.Giacenza + lo_sitOrd_For - lo_sitOrd_Cli, MascDec(DecQ, "#,##0"), separatore, "", "", separatore)
        End If

        Dim hint As String

        hint = ""
        ' The note cell holds the date of the last cost, unless it equals Ge.Dt010180, then the
        ' discount text on a new line. With no date but with discount text, the note starts with a
        ' line break.
        If lo_sitCosti.DataCostoUltimo <> Ge.Dt010180 Then hint = Ge.DtToString(lo_sitCosti.DataCostoUltimo)
        If lo_sitCosti.CostoUltimoConSconti <> "" Then hint &= vbNewLine & lo_sitCosti.CostoUltimoConSconti
        Call GrigliaNewAggiungiRiga(Me.G2, "Costo ultimo", "", separatore, lo_sitCosti.CostoUltimo, MascDec(DecP, "#,##0"), separatore, hint, "", separatore)
        Call GrigliaNewAggiungiRiga(Me.G2, "Costo medio", "", separatore, lo_sitCosti.CostoMedio, MascDec(DecP, "#,##0"), separatore, "", "", separatore)

        ' The hint is cleared so the price note does not inherit the cost note.
        hint = ""
        If lo_sitCosti.DataPrezzoUltimo <> Ge.Dt010180 Then hint = Ge.DtToString(lo_sitCosti.DataPrezzoUltimo)
        If lo_sitCosti.PrezzoUltimoConSconti <> "" Then hint &= vbNewLine & lo_sitCosti.PrezzoUltimoConSconti
        Call GrigliaNewAggiungiRiga(Me.G2, "Prezzo ultimo", "", separatore, lo_sitCosti.PrezzoUltimo, MascDec(DecP, "#,##0"), separatore, hint, "", separatore)
        Call GrigliaNewAggiungiRiga(Me.G2, "Prezzo medio", "", separatore, lo_sitCosti.PrezzoMedio, MascDec(DecP, "#,##0"), separatore, "", "", separatore)



        ' The helper objects are disposed only after every row has been built from their results.
        obj.Dispose()
        objOrd.Dispose()
        objOrd_F.Dispose()
        obj3.Dispose()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub VisualizzaGiacenza_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' When the form appears, the keyboard focus goes to the movements detail button.
        Me.PDettaglioMovimenti.Focus()
    End Sub

    Private Sub PDettaglioMovimenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDettaglioMovimenti.Click
        ' The target form is opened first so its controls exist before the product filter is set.
        ' An empty AaProdotto is passed, and its display button is then clicked to load the grid
        ' immediately.
        Call FunzioniComuni.ApreForm(MovimentiPerProdotto, Start, True, True)
        MovimentiPerProdotto.DaProdotto.Value = Me.Prodotto.Value
        MovimentiPerProdotto.AaProdotto.Value = ""
        MovimentiPerProdotto.pVisualizzaSuGriglia.PerformClick()
    End Sub

    Private Sub PDettaglioLotti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDettaglioLotti.Click
        ' The lot form opens only for products whose GestLotti field makes RicTabN return True.
        ' Other products get an information message instead.
        If db.RicTabN("CodiciRiga", "GestLotti", "Cod", Me.Prodotto.Value) = True Then
            Call FunzioniComuni.ApreForm(MovimentiPerLottoNew, Start, True, True)
            MovimentiPerLottoNew.CodiceProdotto.Value = Me.Prodotto.Value
        Else
            MsgBox("Non si tratta di un prodotto movimentato a lotti", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub Prodotto_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Prodotto.Trovato
        ' Selecting a product refreshes the summary at once, under a wait cursor.
        Me.Cursor = Cursors.WaitCursor
        Me.PAggiorna.PerformClick()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub pDettaglioOrdiniClienti_Click(sender As Object, e As EventArgs) Handles pDettaglioOrdiniClienti.Click
        Call FunzioniComuni.ApreForm(StuazioneOrdini, Start, True, True)
        ' Opens the same orders form as the supplier handler below and differs only in the
        ' TipoDocX value. It is then filtered on this product and displayed.
        StuazioneOrdini.TipoDocX.Value = "C40"
        StuazioneOrdini.DaProdotto.Value = Me.Prodotto.Value
        StuazioneOrdini.AaProdotto.Value = ""
        StuazioneOrdini.pVisualizzaSuGriglia.PerformClick()
    End Sub

    Private Sub pDettaglioOrdiniFornitori_Click(sender As Object, e As EventArgs) Handles pDettaglioOrdiniFornitori.Click
        Call FunzioniComuni.ApreForm(StuazioneOrdini, Start, True, True)
        StuazioneOrdini.TipoDocX.Value = "F40"
        StuazioneOrdini.DaProdotto.Value = Me.Prodotto.Value
        StuazioneOrdini.AaProdotto.Value = ""
        StuazioneOrdini.pVisualizzaSuGriglia.PerformClick()
    End Sub

    ''' <summary>
    ''' Rebuilds G as a read-only, header-less grid with one row selected at a time, using the
    ''' columns described by the ColonnaDef items. Existing rows and columns are discarded, so it
    ''' must run before any GrigliaNewAggiungiRiga call on a fresh refresh. Columns without their
    ''' own font use the 10-point default.
    ''' </summary>
    Public Sub GrigliaNewInizializza(ByVal G As DataGridView, ByVal ParamArray colonne() As VisualizzaGiacenza.ColonnaDef)

        ' Font di default se non specificato nella colonna
        Dim defaultFont As New Font("Microsoft Sans Serif", 10, FontStyle.Regular)

        With G
            ' Resetta completamente la griglia (rimuove colonne e righe)
            .Columns.Clear()
            .Rows.Clear()

            ' Configurazioni base
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            .ReadOnly = True
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            ' Redimensiona automaticamente righe e colonne
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            ' Columns are not auto-sized, so the Width from ColonnaDef is kept, while rows grow in
            ' height to fit wrapped note text.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None ' Evitiamo interferenze con larghezze fisse

            ' Font e stile generale delle celle
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True ' Abilita il testo su più righe
            .DefaultCellStyle.Font = defaultFont
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            ' Stile della griglia (linee orizzontali per separare le righe)
            .GridColor = Color.LightGray
            .CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal

            ' Disabilita gli effetti visivi predefiniti di Windows
            .EnableHeadersVisualStyles = False

            ' Aggiunge colonne definite da parametro
            For Each col In colonne
                ' The column name also serves as its header text and as the key used to configure
                ' it just below.
                G.Columns.Add(col.Nome, col.Nome)

                With G.Columns(col.Nome)
                    .Width = col.Larghezza
                    ' The binary If falls back to defaultFont when the ColonnaDef has no font.
                    .DefaultCellStyle.Font = If(col.Font, defaultFont) ' Usa il font passato per parametro o quello di default

                    ' Imposta l'allineamento in base al valore passato
                    Select Case col.Allineamento
                        Case "DX" ' Destra
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Case "CX" ' Centro
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Case Else ' SX (default)
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    End Select
                End With
            Next
        End With
    End Sub

    ''' <summary>
    ''' Expects exactly three arguments per grid column, in order value, format and separator. With
    ''' 3 columns that is 9; any other count throws ArgumentException. The separator text is only
    ''' checked to be non-blank. The check runs before the null check, so a Nothing value still
    ''' needs one. Every cell is stored as already formatted text.
    ''' </summary>
    Public Sub GrigliaNewAggiungiRiga(ByVal G As DataGridView, ByVal ParamArray valori() As Object)
        If G Is Nothing Then Throw New ArgumentNullException(NameOf(G))

        Dim numColonne As Integer = G.Columns.Count
        Dim attesi As Integer = numColonne * 3
        If valori.Length <> attesi Then
            Throw New ArgumentException($"Numero parametri non corretto: attesi {attesi}, ricevuti {valori.Length}. " &
                                    "Ogni colonna richiede Valore, Formato e Separatore finale.")
        End If

        Dim riga As New List(Of Object)()
        Dim idx As Integer = 0
        For col As Integer = 0 To numColonne - 1
            Dim oValore As Object = valori(idx)
            Dim sFormato As String = If(valori(idx + 1) Is Nothing, "", valori(idx + 1).ToString())
            Dim sSep As String = If(valori(idx + 2) Is Nothing, "", valori(idx + 2).ToString())
            idx += 3

            If String.IsNullOrWhiteSpace(sSep) Then
                Throw New ArgumentException($"Separatore mancante dopo la colonna {col + 1}. Inserisci un separatore (es. ""|"").")
            End If

            Dim testoVisualizzazione As String = String.Empty

            If oValore Is Nothing Then
                riga.Add(String.Empty)
                ' A Nothing value becomes an empty cell, and its format is ignored.
                Continue For
            End If

            Select Case True
                ' Integer, Long, Single, Double and Decimal are all converted to Double, then
                ' formatted with the given mask or "N2" under the current culture. For example, 3
                ' with no mask becomes the text for 3.00.
                Case TypeOf oValore Is Decimal OrElse TypeOf oValore Is Double OrElse TypeOf oValore Is Single OrElse TypeOf oValore Is Integer OrElse TypeOf oValore Is Long
                    Dim n As Double = Convert.ToDouble(oValore)
                    testoVisualizzazione = If(Not String.IsNullOrWhiteSpace(sFormato), n.ToString(sFormato), n.ToString("N2"))

                Case TypeOf oValore Is Boolean
                    ' True shows a check mark and False an empty cell.
                    testoVisualizzazione = If(DirectCast(oValore, Boolean), "✔", "")

                Case TypeOf oValore Is Date
                    Dim d As Date = DirectCast(oValore, Date)
                    ' Dates without a mask use day/month/year with a four-digit year.
                    testoVisualizzazione = If(Not String.IsNullOrWhiteSpace(sFormato), d.ToString(sFormato), d.ToString("dd/MM/yyyy"))

                Case Else
                    testoVisualizzazione = oValore.ToString()
            End Select

            riga.Add(testoVisualizzazione)

        Next

        ' Cells are added in column order, one per triple.
        G.Rows.Add(riga.ToArray())
    End Sub


    '________________
    ' Overload 1 colonna
    <ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Always)>
    Public Sub GrigliaNewAggiungiRiga(ByVal G As DataGridView, ByVal valoreCol1 As Object, ByVal formatoCol1 As String, ByVal sep1 As String)
        ' The fixed-count overloads only pack their arguments into an array and delegate to the
        ' ParamArray version. That version still checks the count against the grid, so using the
        ' one-column overload on a three-column grid throws.
        GrigliaNewAggiungiRiga(G, New Object() {valoreCol1, formatoCol1, sep1})
    End Sub

    ' Overload 2 colonne
    <ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Always)>
    Public Sub GrigliaNewAggiungiRiga(ByVal G As DataGridView,
                                  ByVal valoreCol1 As Object, ByVal formatoCol1 As String, ByVal sep1 As String,
                                  ByVal valoreCol2 As Object, ByVal formatoCol2 As String, ByVal sep2 As String)
        GrigliaNewAggiungiRiga(G, New Object() {valoreCol1, formatoCol1, sep1, valoreCol2, formatoCol2, sep2})
    End Sub

    ' Overload 3 colonne
    <ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Always)>
    Public Sub GrigliaNewAggiungiRiga(ByVal G As DataGridView,
                                  ByVal valoreCol1 As Object, ByVal formatoCol1 As String, ByVal sep1 As String,
                                  ByVal valoreCol2 As Object, ByVal formatoCol2 As String, ByVal sep2 As String,
                                  ByVal valoreCol3 As Object, ByVal formatoCol3 As String, ByVal sep3 As String)
        GrigliaNewAggiungiRiga(G, New Object() {valoreCol1, formatoCol1, sep1, valoreCol2, formatoCol2, sep2, valoreCol3, formatoCol3, sep3})
    End Sub
    '_________________

    Public Function MascDec(ByVal Ndec As Integer, ByVal mascheraBase As String) As String
        ' Builds a .NET custom numeric mask. A decimal point is appended when the base has none,
        ' then Ndec zeros are added. MascDec(3, "#,##0") gives "#,##0.000". Zero or negative Ndec
        ' adds no zeros and leaves "#,##0.". A base already containing a point only gets the zeros
        ' appended: "0.0" with 2 gives "0.000".
        Dim risultato As String = mascheraBase

        ' Se la maschera non contiene un punto, aggiungilo
        If Not risultato.Contains(".") Then
            risultato &= "."
        End If

        ' Costruisce la parte decimale con il numero esatto di decimali richiesti
        Dim decimali As String = ""
        If Ndec > 0 Then
            decimali = New String("0"c, Ndec)
        End If

        risultato &= decimali

        Return risultato
    End Function

    ' Classe per la definizione delle colonne
    Public Class ColonnaDef
        Public Property Nome As String
        Public Property Larghezza As Integer
        Public Property Font As Font
        Public Property Allineamento As String ' "SX", "DX", "CX"

        Public Sub New(ByVal nome As String, ByVal larghezza As Integer, Optional ByVal font As Font = Nothing, Optional ByVal allineamento As String = "SX")
            Me.Nome = nome
            Me.Larghezza = larghezza
            Me.Font = font
            Me.Allineamento = allineamento.ToUpper()
        End Sub
    End Class

    ''' <summary>
    ''' Pairs any value with a decimal count, keeping both exactly as given to the constructor.
    ''' </summary>
    Public Class ValoreConDecimali
        Public Property Valore As Object ' Può essere numero, data, stringa, ecc.
        Public Property Decimali As Integer

        Public Sub New(ByVal valore As Object, ByVal decimali As Integer)
            Me.Valore = valore
            Me.Decimali = decimali
        End Sub
    End Class

End Class
