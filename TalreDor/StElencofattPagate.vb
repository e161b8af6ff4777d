' Lists the payments linked to invoices for customers or suppliers, filtered by an account range
' and a payment date range, in a grid with the total paid. Load opens the shared connection and
' sets the defaults. Choosing the account type sets up both account lookups and fills them with
' the full range. The view button builds a title and two queries with the same filter: one loads
' the grid rows and one computes the total.
Imports MdbSQL
Imports MpuRe2
Imports GeneralCls
Imports Extensions

Public Class StElencofattPagate

    Const Tabe As String = "Articoli"
    Private Shared mylogger As Logger = Utility.LOGGERINIT.myLogger


    ''' <summary>
    ''' EN and db are opened in Load and closed in FormClosing; the grid reuses this same db.
    ''' </summary>
    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim TaInte As New Recordset("TaInte")
    Dim TaRigheMov As New Recordset("TaRigheMov")
    Dim SuGriglia As Boolean

    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

    Private Sub StElencofattPagate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection must open before SettaDbSuTuttiGliRt hands db to the form's controls.
        db.Open(EN, DbDitta.StrConn, Start, Me)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        CFP.Value = "C"
        FunzioniComuni.SettaDalAl(DaData.Value, AaData.Value, 0, db)
    End Sub

    'TABELLE AGGANCIATE
    Private Sub CFP_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFP.Trovato
        ' Both lookups are set up for the new type and cleared, and their captions get the "Da
        ' "/"A " prefix.
        FunzioniComuni.CFPTrovato(CFP.Value, DaConto, True)
        DaConto.zCaption = "Da " + DaConto.zCaption
        DaConto.Value = ""
        FunzioniComuni.CFPTrovato(CFP.Value, AaConto, True)
        AaConto.Value = ""
        AaConto.zCaption = "A " + AaConto.zCaption
        ' A programmatic click, so each change of type selects every account of that type.
        Call pTutti.PerformClick()
    End Sub

    Private Sub StElencofattPagate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        db.mClose()
    End Sub

    Private Sub DaConto_zBinocolo() Handles DaConto.zBinocolo
        FunzioniComuni.ContoZbinocolo(DaConto, True)
    End Sub

    Private Sub AaConto_zBinocolo() Handles AaConto.zBinocolo
        FunzioniComuni.ContoZbinocolo(AaConto, True)
    End Sub

    Private Sub pTutti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pTutti.Click
        ' The first and last Cod in Anagrafiche for this CFP give an inclusive range that covers
        ' all of its accounts.
        DaConto.Value = db.PrimoValore("Anagrafiche", "Cod", "CFP", CFP.Value)
        AaConto.Value = db.UltimoValore("Anagrafiche", "Cod", "CFP", CFP.Value)
    End Sub


    Private Sub pVisualizzaSuGrigliaFatturePagate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pVisualizzaSuGrigliaFatturePagate.Click
        Dim mpu As New MpuRe2.Mpu
        Dim mNomeFile As String
        Dim bRit As Boolean
        Me.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.Default
        mNomeFile = "Elenco fatture pagate:"
        mNomeFile = mNomeFile
        ' Only "C" and "F" add a word; any other value leaves just the raw CFP code in the title.
        If CFP.Value = "C" Then mNomeFile = mNomeFile & " Clienti "
        If CFP.Value = "F" Then mNomeFile = mNomeFile & " Fornitori "

        ' An empty AaConto means a single account, so the title also shows its descrizione1, e.g.
        ' "Clienti C 001 <descrizione>".
        If AaConto.Value = "" Then
            mNomeFile = mNomeFile + CFP.Value + " " + DaConto.Value + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", CFP.Value, "cod", DaConto.Value)
        Else
            mNomeFile = mNomeFile + CFP.Value + " da " + DaConto.Value + " a " + AaConto.Value
        End If
        mNomeFile = mNomeFile + " da data " + DaData.Value + " a data " + AaData.Value

        FunzioniComuni.ApreVisGriglia(mNomeFile)

        VisGriglia.GrigliaMov.Db = db


        Dim St As String = "select * from Q_Pagamenti_Collegati_a_Fatture"
        ' Both date bounds are inclusive.
        St = St + " where " + Ge.Cw("DtPagam", ">=", DaData.Value)
        St = St + " and " + Ge.Cw("DtPagam", "<=", AaData.Value)
        St = St + " and " + Ge.Cw("cfp", "=", CFP.Value)
        ' Same single-account or range rule as the title.
        If AaConto.Value = "" Then
            St = St + " And " + Ge.Cw("Conto", "=", DaConto.Value)
        Else
            St = St + " And " + Ge.Cw("Conto", ">=", DaConto.Value) + " And " + Ge.Cw("Conto", "<=", AaConto.Value)
        End If
        VisGriglia.TabellaPerAprireConDoppioClick.Text = St

        VisGriglia.GrigliaMov.ZRecordSource = St

        'Messo la query per calcolare il totale dell'importo pagato
        St = "Select SUM(ImportoPagato) As SumDiImportoPagato "
        St = St + " From dbo.Q_Pagamenti_Collegati_a_Fatture "
        St = St + " where " + Ge.Cw("DtPagam", ">=", DaData.Value)
        St = St + " and " + Ge.Cw("DtPagam", "<=", AaData.Value)
        St = St + " and " + Ge.Cw("cfp", "=", CFP.Value)
        If AaConto.Value = "" Then
            St = St + " And " + Ge.Cw("Conto", "=", DaConto.Value)
        Else
            St = St + " And " + Ge.Cw("Conto", ">=", DaConto.Value) + " And " + Ge.Cw("Conto", "<=", AaConto.Value)
        End If

        Dim rs As New Recordset
        bRit = rs.Open(db, St, False)
        ' Without a row the label keeps its earlier text; the format forces two decimals and at
        ' least one integer digit, e.g. 0.5 shows as 0.50 in a culture whose decimal separator is
        ' a dot.
        If rs.NoMatch = False Then
            VisGriglia.LabelTotali.Text = "Tot. pagato " + Format(rs.Field("SumDiImportoPagato").Value, "###,###,##0.00")
        End If
        rs.Dispose()

        ' Clears the start value, then reloads the rows from ZRecordSource before the grid is
        ' shown.
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        VisGriglia.GrigliaMov.McRefresh1()
        VisGriglia.GrigliaMov.Visible = True

    End Sub

End Class
