' Bill-of-materials and price-list handlers for the item form. The processing sheet and the
' valuation fill the scratch table TmpGrDB through their own connection: they empty it, add a
' header row, add one row per component read from db_r in posi order, and add a closing row, then
' open a grid window on that table. The valuation walks the component tree through a recursive
' routine that shares a per-level quantity array and a running cost total. Duplication starts a
' new record, then copies the selected item's fields and bill rows into it. The other routines
' handle open edit rows, repeated positions and switching the price-list grid between sales and
' purchase lists.
Imports MdbSQL
Imports TalreDor.FunzioniComuni
Imports BrariZa
Imports BrariZa.GrigliaX

Partial Public Class zCodiciRiga
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a one-level processing sheet for the current item. Each direct component gets its
    ''' need, which is the quantity to produce times its quantity per unit.
    ''' </summary>
    Private Sub pSchedaLavorazione_Click(sender As Object, e As EventArgs) Handles pSchedaLavorazione.Click
        Dim TmpMdb As Mdb, Tmp As Recordset
        Dim RsDb As Recordset

        Dim CodRiga As String, DescrRiga As String, UmRiga As String

        TmpMdb = New Mdb
        Tmp = New Recordset


        Cursor = Cursors.WaitCursor

        ' TmpGrDB is written through this separate connection on the company connection string,
        ' while the bill and item lookups go through db.
        TmpMdb.Open(EN, DbDitta.StrConn, Start, Me)

        ' Clears rows left by the previous run, so the grid shows only this item's sheet.
        TmpMdb.Execute("delete from TmpGrDB where 1=1", True)

        ' The 1=0 filter opens an empty recordset whose only job is to take AddNew rows.
        Tmp.Open(TmpMdb, "select * from TmpGrdb where 1=0", False, "", Nothing, False, False, Nothing, 30)

        DescrRiga = db.RicTabN("Codiciriga", "descrizione", "COD", TaInte.Field("cod").Value)
        UmRiga = db.RicTabN("Codiciriga", "um", "COD", TaInte.Field("cod").Value)
        Tmp.AddNew()

        Tmp.Field("Liv").Value = 0 'postecipare causa errore
        Tmp.Field("DB").Value = ""
        Tmp.Field("CodiceRiga").Value = TaInte.Field("cod").Value
        ' The header description puts the quantity to produce on a second line, with four
        ' decimals.
        Tmp.Field("Descrizione").Value = DescrRiga & vbNewLine & "Quamtità da produrre " & Format(QuantitaDaProdurre.Value, "0.0000")
        Tmp.Field("UM").Value = UmRiga
        Tmp.Field("QuantitaDB").Value = 0
        ' AspRiga 2 marks header and total rows. Component rows get 1, and the grid query selects
        ' the column.
        Tmp.Field("AspRiga").Value = 2 'postecipare causa errore
        Tmp.Update()

        ' An empty record acts as a blank spacer row between the header and the components.
        Tmp.AddNew()

        Tmp.Update()


        Dim DbOLnull As String

        DbOLnull = ""
        'Sostituisce la funzione ValorizzazioneDbRecursive

        RsDb = New MdbSQL.Recordset
        RsDb.Open(db, "select * from db_r where " & Ge.Cw("CodPadre", "=", TaInte.Field("cod").Value) & " order by posi", False, "", Nothing, False, False, Nothing, 30)

        ' Reads only the direct children of the item. Sub-assemblies are flagged but not expanded
        ' here.
        While Not RsDb.NoMatch

            ' DB is SI when the child code is itself found as a CodPadre in db_r, meaning it has
            ' its own bill, and NO otherwise.
            If Not db.Esiste("db_r", "CodPadre", RsDb.Field("CodFiglio").Value) Then
                DbOLnull = "NO"
            Else
                DbOLnull = "SI"
            End If

            DescrRiga = db.RicTabN("Codiciriga", "descrizione", "COD", RsDb.Field("CodFiglio").Value)
            UmRiga = db.RicTabN("Codiciriga", "um", "COD", RsDb.Field("CodFiglio").Value)


            Tmp.AddNew()

            Tmp.Field("DB").Value = DbOLnull
            Tmp.Field("CodiceRiga").Value = RsDb.Field("CodFiglio").Value
            Tmp.Field("Descrizione").Value = DescrRiga
            Tmp.Field("UM").Value = UmRiga
            Tmp.Field("QuantitaDB").Value = RsDb.Field("quantitaDB").Value
            ' Example: quantity to produce 5 and quantity per unit 0.25 give a need of 1.25.
            Tmp.Field("QuantitaDBxQ").Value = QuantitaDaProdurre.Value * RsDb.Field("quantitaDB").Value

            Tmp.Field("AspRiga").Value = 1

            Tmp.Update()

            RsDb.MoveNext()
        End While
        RsDb.Dispose()

        ' A trailing blank record closes the list.
        Tmp.AddNew()

        Tmp.Update()

        Tmp.Dispose()


        TmpMdb.mClose()

        Cursor = Cursors.Default


        ApreVisGriglia("Scheda lavorazione con esplosione a primo livello")

        VisGriglia.GrigliaMov.Db = db
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrDB"


        ' QuantitaDBxQ is shown under the alias Fabbisogno. id and aspriga are selected as well,
        ' for the grid's own use.
        VisGriglia.GrigliaMov.ZRecordSource = "Select CodiceRiga,Descrizione,UM,QuantitaDB,QuantitaDBxQ as Fabbisogno,id,aspriga from TmpGrDB"	'ordine iniziale
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        ' Each Colonne entry sets the decimals of a numeric column to the DecQ setting.
        ' QuantitaDBxQ and its alias Fabbisogno are both registered.
        VisGriglia.GrigliaMov.zColonne.Add(New Colonne("QuantitaDB", DecQ.Value))
        VisGriglia.GrigliaMov.zColonne.Add(New Colonne("QuantitaDBxQ", DecQ.Value))
        VisGriglia.GrigliaMov.zColonne.Add(New Colonne("Fabbisogno", DecQ.Value))

        VisGriglia.GrigliaMov.McRefresh1()


        VisGriglia.GrigliaMov.Visible = True


    End Sub


    ''' <summary>
    ''' Values the bill of materials, either one level down or across all levels when
    ''' CkEsplodoLivelli is checked. Each component also gets stock, ordered and available
    ''' quantities for the movement date range.
    ''' </summary>
    Private Sub pValorizzazione2_Click(sender As Object, e As EventArgs) Handles pValorizzazione2.Click
        Dim TmpMdb As Mdb, Tmp As Recordset
        Dim RsDb As Recordset

        Dim ContoRiga As Integer
        Dim QuantitaDB() As Decimal
        Dim DescrRiga As String, UmRiga As String, DbOLnull As String
        Dim CodRiga As String, CodRiga1 As String
        Dim TotCosto As Decimal
        Dim TitoloStampa As String, AppoQdB As Decimal
        Dim CampoValore As String, CampoGiacenze As String
        Dim DescrValore() As String
        Dim LivDB As Integer
        Dim App_d1, App_d2, App_d3 As Date


        App_d1 = DataInizioMovMag.Value
        App_d2 = DataInizioMovMag.Value
        App_d3 = AaData.Value


        ' The three dates go through this call and are then copied back to the date controls. The
        ' recursion later reads those controls for the stock and cost period.
        RestPrimaEdUltimaDataMovMag(App_d1, App_d2, App_d3, "CS", db)

        AaData.Value = App_d3
        DataInizioMovMag.Value = App_d2
        DataInizioMovMag.Value = App_d1

        TmpMdb = New Mdb
        Tmp = New Recordset

        Cursor = Cursors.WaitCursor
        TmpMdb.Open(EN, DbDitta.StrConn, Start, Me)

        TmpMdb.Execute("delete from TmpGrDB where 1=1", True)

        Tmp.Open(TmpMdb, "select * from TmpGrdb where 1=0", False, "", Nothing, False, False, Nothing, 30)

        ' ReDim 20 gives indices 0 to 20. Index 0 holds the quantity to produce, and each deeper
        ' level stores its cumulative quantity at its own index.
        ReDim QuantitaDB(20)
        ReDim DescrValore(20)

        TotCosto = 0
        LivDB = 0
        For c = 0 To 20
            QuantitaDB(c) = 0
            DescrValore(c) = ""
        Next


        ' Seeds the cumulative chain: every level multiplies the value stored one level above it.
        QuantitaDB(0) = QdaProd.Value
        DescrRiga = db.RicTabN("Codiciriga", "descrizione", "COD", TaInte.Field("cod").Value)
        UmRiga = db.RicTabN("Codiciriga", "um", "COD", TaInte.Field("cod").Value)
        DbOLnull = ""

        If Not db.Esiste("db_r", "CodPadre", TaInte.Field("cod").Value) Then
            DbOLnull = "NO"
        Else
            DbOLnull = "SI"
        End If

        Tmp.AddNew()
        Tmp.Field("Liv").Value = 0 'postecipare causa errore
        Tmp.Field("DB").Value = DbOLnull
        Tmp.Field("CodiceRiga").Value = TaInte.Field("cod").Value
        Tmp.Field("Descrizione").Value = DescrRiga
        Tmp.Field("UM").Value = UmRiga
        Tmp.Field("QuantitaDB").Value = QuantitaDB(0)
        Tmp.Field("QuantitaDBxQ").Value = 0
        Tmp.Field("Costo").Value = 0
        Tmp.Field("AspRiga").Value = 2 'postecipare causa errore
        Tmp.Update()

        ' Component rows start at level 1. Level 0 is the header row just written.
        ContoRiga = 1

        ' TotCosto is passed ByRef, so the recursion adds each counted row's cost into it.
        ValorizzazioneDbRecursive2(TaInte.Field("cod").Value, ContoRiga, QuantitaDB, TotCosto, Tmp)
        ' The TOTAL row carries the accumulated cost in Costo, and its other quantity fields are
        ' left unset.
        Tmp.AddNew()

        Tmp.Field("Liv").Value = 0 'postecipare causa errore
        Tmp.Field("DB").Value = ""
        Tmp.Field("Descrizione").Value = "TOTALE"
        Tmp.Field("Costo").Value = TotCosto
        Tmp.Field("AspRiga").Value = 2 'postecipare causa errore
        Tmp.Update()

        Tmp.Dispose()

        TmpMdb.mClose()

        Cursor = Cursors.Default

        TitoloStampa = "Valorizzazzione Distinta Base"

        If Not CkEsplodoLivelli.Checked Then
            TitoloStampa = TitoloStampa & " a livello 1"
        Else
            TitoloStampa = TitoloStampa & " con esplosione a tutti i livelli"
        End If
        ApreVisGriglia(TitoloStampa)

        VisGriglia.GrigliaMov.Db = db
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrDB"


        CampoValore = ""
        ' The Costo and stock columns are added to the grid query only when their check boxes are
        ' set, so the grid can hide them. The rows always hold the values.
        If CheckValorizzo.Checked Then CampoValore = ",Costo"

        CampoGiacenze = ""
        If CheckGiacenza.Checked Then
            CampoGiacenze = ",Giacenza,OrdinatoFor,OrdinatoCli,Disponibile"
        End If


        VisGriglia.GrigliaMov.ZRecordSource = "Select Liv,CodiceRiga as Codice,Db, Descrizione,um,QuantitaDB,QuantitaDBxQ" & CampoValore & CampoGiacenze & ",id,AspRiga from TmpGrDB"	'ordine iniziale
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        VisGriglia.GrigliaMov.zColonne.Add(New Colonne("QuantitaDB", DecQ.Value))
        ' CostoUnit and Valore get price decimals even though this query does not select them.
        VisGriglia.GrigliaMov.zColonne.Add(New Colonne("CostoUnit", DecP.Value))
        VisGriglia.GrigliaMov.zColonne.Add(New Colonne("Valore", DecP.Value))
        VisGriglia.GrigliaMov.zColonne.Add(New Colonne("QuantitaDBxQ", DecQ.Value))
        VisGriglia.GrigliaMov.zColonne.Add(New Colonne("Costo", DecP.Value))

        VisGriglia.GrigliaMov.McRefresh1()


        VisGriglia.GrigliaMov.Visible = True

    End Sub

    ''' <summary>
    ''' Writes one TmpGrDB row per child of cod and recurses into children that have their own bill.
    ''' QDb is shared across all levels, and livello is the level of the rows being written.
    ''' </summary>
    Private Sub ValorizzazioneDbRecursive2(ByVal cod As String, ByVal livello As Integer, ByVal QDb() As Decimal, ByRef Totcosto As Decimal, ByVal RsTmpGrDB As Recordset)
        Dim codf As String
        Dim Costo, Costo1 As Decimal
        Dim QuantitaDB As Decimal, DescrRiga As String, UmRiga As String, DbOLnull As String
        Dim RsDb As Recordset
        Dim CodRiga As String, CodRiga1 As String
        Dim Liv As Integer
        Costo = 0
        Costo1 = 0
        DbOLnull = ""


        RsDb = New MdbSQL.Recordset
        RsDb.Open(db, "Select * from db_r where " & Ge.Cw("CodPadre", "=", cod) & " order by posi", False, "", Nothing, False, False, Nothing, 30)

        While Not RsDb.NoMatch

            codf = RsDb.Field("CodFiglio").Value
            QuantitaDB = RsDb.Field("quantitaDB").Value


            'giacenze


            Try
                ' Example: QDb(0)=10 and a child quantity of 2 give QDb(1)=20. A grandchild
                ' quantity of 3 then gives QDb(2)=60.
                QDb(livello) = QDb(livello - 1) * QuantitaDB
            Catch ex As Exception
                QDb(livello) = 0
            End Try

            If Not db.Esiste("db_r", "CodPadre", codf) Then
                DbOLnull = "NO"
            Else
                DbOLnull = "SI"
            End If

            ' New readers are built for every child and disposed once the values they need have
            ' been read.
            Dim SituazGiacenza As New SituazMagCls(db, "", DataInizioMovMag.Value, AaData.Value, "")

            Dim RisultSituazMag As SituazMagCls.SituazMagStruct
            Dim SituazOrd As SituazOrdinatoCls, RisultOrd As SituazOrdinatoCls.SituazOrdinatoStruct
            Dim SituazOrdF As SituazOrdinatoCls, RisultOrdF As SituazOrdinatoCls.SituazOrdinatoStruct
            Dim Giacenza, OrdCli, OrdForn, Disponibili As Decimal
            Const Cfp As String = "C"
            Const CfpF As String = "F"
            ' The reader built with "C" gives the quantity that is subtracted from availability,
            ' and the one built with "F" gives the quantity that is added.
            SituazOrd = New SituazOrdinatoCls(db, "", Cfp)
            SituazOrdF = New SituazOrdinatoCls(db, "", CfpF)


            Dim SituazCosto As SituazCostiCls, Risult3 As SituazCostiCls.SituazCostiStruct

            SituazCosto = New SituazCostiCls(db, codf, DataInizioMovMag.Value, AaData.Value)

            RisultSituazMag = SituazGiacenza.LeggeSituazMag(codf) 'Leggo i totali
            Giacenza = RisultSituazMag.Giacenza

            RisultOrd = SituazOrd.LeggeSituazOrdinato(codf) 'Leggo i totali
            OrdCli = RisultOrd.Ordinato

            RisultOrdF = SituazOrdF.LeggeSituazOrdinato(codf) 'Leggo i totali
            OrdForn = RisultOrdF.Ordinato
            ' Example: stock 100, F ordered 30 and C ordered 50 give 80 available.
            Disponibili = Giacenza + OrdForn - OrdCli

            Dim CostoUnitMedio, CostoUnitUlt As Decimal
            Dim PrezzoUnitMedio, PrezzoUnitUlt As Decimal

            Risult3 = SituazCosto.LeggeSituazCosti(codf) 'Leggo i totali
            CostoUnitUlt = Risult3.CostoUltimo
            CostoUnitMedio = Risult3.CostoMedio
            PrezzoUnitUlt = Risult3.PrezzoUltimo
            PrezzoUnitMedio = Risult3.PrezzoMedio


            Dim GiacCostoMedio As Decimal, GiacCostoUlt As Decimal

            ' The stock value uses the unit prices from the cost reader, rounded by Arrotonda with
            ' arguments 2 and 3.
            GiacCostoUlt = Arrotonda(Giacenza * PrezzoUnitUlt, 2, 3)
            GiacCostoMedio = Arrotonda(Giacenza * PrezzoUnitMedio, 2, 3)
            Risult3 = SituazCosto.LeggeSituazCosti(codf) 'Leggo i totali


            SituazGiacenza.Dispose()
            SituazOrdF.Dispose()
            SituazOrd.Dispose()
            SituazCosto.Dispose()


            'Costi
            If OptValPrezzoAcqAnagrafica.Checked Then Costo = db.RicTabN("Codiciriga", "AcqPrezzo", "COD", codf)
            ' The option buttons choose the unit cost source: the master AcqPrezzo, the average
            ' cost or the last cost.
            If OptValPrezzoMedioAcq.Checked Then Costo = CostoUnitMedio
            If OptValPrezzoUltimoAcq.Checked Then Costo = CostoUnitUlt


            ' Example: a cumulative quantity of 60 at a unit cost of 1.5 gives a row cost of 90.
            Costo1 = QDb(livello) * Costo

            ' At one level every child's cost counts. When exploding, only rows without their own
            ' bill count, and sub-assembly rows show 0. Otherwise an assembly and its parts would
            ' both be added.
            If Not CkEsplodoLivelli.Checked Then
                Totcosto = Totcosto + Costo1
            Else
                If DbOLnull = "NO" Then
                    Totcosto = Totcosto + Costo1
                Else
                    Costo1 = 0
                End If

            End If


            'inserimento nuova riga in TmpGrDB


            DescrRiga = db.RicTabN("Codiciriga", "descrizione", "COD", codf)
            UmRiga = db.RicTabN("Codiciriga", "um", "COD", codf)

            ' Indents the code three spaces per level. Example: level 2 becomes six spaces
            ' followed by the code.
            CodRiga1 = Space(livello * 3) & codf


            RsTmpGrDB.AddNew()


            RsTmpGrDB.Field("Liv").Value = livello
            RsTmpGrDB.Field("DB").Value = DbOLnull
            RsTmpGrDB.Field("CodiceRiga").Value = CodRiga1
            RsTmpGrDB.Field("Descrizione").Value = DescrRiga
            RsTmpGrDB.Field("UM").Value = UmRiga
            RsTmpGrDB.Field("QuantitaDB").Value = QuantitaDB
            RsTmpGrDB.Field("QuantitaDBxQ").Value = QDb(livello)
            RsTmpGrDB.Field("Costo").Value = Costo1
            RsTmpGrDB.Field("Giacenza").Value = RisultSituazMag.Giacenza
            RsTmpGrDB.Field("OrdinatoCli").Value = RisultOrd.Ordinato
            RsTmpGrDB.Field("OrdinatoFor").Value = RisultOrdF.Ordinato
            RsTmpGrDB.Field("Disponibile").Value = Disponibili
            RsTmpGrDB.Field("AspRiga").Value = 1

            RsTmpGrDB.Update()

            ' Descends only when exploding and the child has its own bill. livello is restored
            ' after the call, so the next sibling stays on the same level.
            If DbOLnull = "SI" AndAlso CkEsplodoLivelli.Checked Then
                livello = livello + 1
                ' Stops at 20, since the array ends at index 20. A code that contains itself would
                ' otherwise recurse without end, so the deepest rows written are at level 19.
                If livello = 20 Then
                    MsgBox("troppi livelli di DB (potrebbe esitere un prodotto che contiene se stesso)")
                    livello = livello - 1
                Else
                    ValorizzazioneDbRecursive2(codf, livello, QDb, Totcosto, RsTmpGrDB)
                    livello = livello - 1
                End If

            End If

            RsDb.MoveNext()

        End While

        RsDb.Dispose()

    End Sub


    ''' <summary>
    ''' Duplicates the selected item. A new record is started first, and the source fields and bill
    ''' lines are then copied into it.
    ''' </summary>
    Private Sub pDuplica_Click(sender As Object, e As EventArgs) Handles pDuplica.Click
        Dim Rs1 As Recordset, Rs2 As Recordset, Res As Integer

        ' Needs a selected code in Rt1. Without one it does nothing except show the message.
        If Rt1.Value = "" Then
            MsgBox("Selezionare un codice", vbInformation)
            Exit Sub
        End If

        ' The new record has to be started before the fields are filled, or the values would land
        ' on the record being shown.
        Me.PNuovo.PerformClick()
        TabInserimentoDati.zText = "Duplicazione " + Rt1.Value

        Rs1 = New Recordset

        Rs1.Open(db, "Select * from CodiciRiga where " & Ge.Cw("Cod", "=", Rt1.Value), True, "", Nothing, False, False, Nothing, 30)

        Cod.Value = Rs1.Field("COD").Value
        Descrizione.Value = Rs1.Field("DESCRIZIONE").Value
        Um.Value = Rs1.Field("UM").Value

        Barcode.Value = Rs1.Field("BARCODE").Value

        CodIvaFatture.Value = Rs1.Field("CodIvaFatture").Value

        CategoriaMag.Value = Rs1.Field("CategoriaMag").Value
        ' Fills the category tree for the copied category, so it matches the copied value.
        RiempieTVCategoriaMag(CategoriaMag.Value)

        Prezzo.Value = Rs1.Field("Prezzo").Value
        Sc1.Value = Rs1.Field("SC1").Value

        ContropFatture.Value = Rs1.Field("ContropFatture").Value
        Provv.Value = Rs1.Field("Provv").Value
        Fornitore.Value = Rs1.Field("Fornitore").Value
        AcqPrezzo.Value = Rs1.Field("AcqPrezzo").Value
        AcqSc1.Value = Rs1.Field("AcqSc1").Value

        AcqCfpFatture.Value = Rs1.Field("AcqCfpFatture").Value
        AcqContropFatture.Value = Rs1.Field("AcqContropFatture").Value

        GestLotti.Value = Rs1.Field("GestLotti").Value
        NoMovMag.Value = Rs1.Field("NoMovMag").Value

        PrezzoCalcolatoInPerc.Value = Rs1.Field("PrezzoCalcolatoInPerc").Value

        TipoCassa.Value = Rs1.Field("TipoCassa").Value
        CodValore.Value = Rs1.Field("CodValore").Value
        CodTipo.Value = Rs1.Field("CodTipo").Value
        TipoSpesaSanitaria.Value = Rs1.Field("TipoSpesaSanitaria").Value

        Rs1.Dispose()

        Rs2 = New Recordset
        Rs2.Open(db, "Select * from DB_R  where " & Ge.Cw("CodPadre", "=", Rt1.Value) & " order by posi", False, "", Nothing, False, False, Nothing, 30)

        ' The message only informs the user. The bill lines are copied either way.
        If Not Rs2.NoMatch Then
            Res = MsgBox("Viene duplicata anche la distinta base", vbInformation)
        End If


        While Not Rs2.NoMatch

            TaRigheDB.AddNew()

            ' The copied bill lines are created with an empty parent code.
            TaRigheDB.Field("CodPadre").Value = ""
            TaRigheDB.Field("CodFiglio").Value = Rs2.Field("CodFiglio").Value
            TaRigheDB.Field("QuantitaDb").Value = Rs2.Field("QuantitaDb").Value
            TaRigheDB.Field("Fabbisogno").Value = Rs2.Field("Fabbisogno").Value
            TaRigheDB.Field("NoteDb").Value = Rs2.Field("NoteDb").Value
            TaRigheDB.Field("Posi").Value = Rs2.Field("Posi").Value
            TaRigheDB.Update()

            Rs2.MoveNext()

        End While

        Rs2.Dispose()

        ' Redraws the bill grid so the copied lines are shown.
        GrigliaRigheDB.McRefresh1()

    End Sub

    Private Sub CodFiglio_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CodFiglio.Trovato
        ' Shows the unit of measure of the chosen child code, looked up in the Tabe table.
        LblUnitaMisura.Text = db.RicTabN(Tabe, "um", "Cod", CodFiglio.Value)
    End Sub

    ''' <summary>
    ''' Returns -1 when an edit row is open and the action must not go ahead. It returns 0 when no
    ''' row is open, since the result is never set, or when the user agrees to close it.
    ''' </summary>
    Public Function RigaAperta(ByVal FrameRiga As Object, ByVal TaRighe As Recordset, Optional ByVal Descrizione As String = "", Optional ByVal ChiedoProseguo As Boolean = True) As Integer
        If FrameRiga.VISIBLE = True Then
            If ChiedoProseguo Then
                ' No is the default button, so pressing Enter keeps the open row.
                If MsgBox("RIGA " & Descrizione & " APERTA : proseguo ?", vbQuestion + vbYesNo + vbDefaultButton2) = vbYes Then
                    ' On a yes answer it moves back to the first record, hides the frame and tags
                    ' it "Not Visible".
                    TaRighe.MoveFirst()
                    FrameRiga.Visible = False
                    FrameRiga.tag = "Not Visible"
                    RigaAperta = 0
                Else
                    RigaAperta = -1
                End If
            Else
                MsgBox("RIGA " & Descrizione & " APERTA", vbInformation)
                RigaAperta = -1
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns True only when Posi differs from the previous value and is already used by a record.
    ''' Keeping the same position never counts as a duplicate.
    ''' </summary>
    Public Function VerificaPosiDoppia(ByVal Posi As Integer, ByVal PosiPrec As Integer) As Boolean
        Dim Rs As Recordset, P1 As Boolean
        Rs = New Recordset
        P1 = False
        If Posi = PosiPrec Then
            VerificaPosiDoppia = False
            Exit Function
        End If
        ' The recordset is opened on mMdb with the form's name as its source.
        Rs.Open(mMdb, Me.Name, False, "", Nothing, False, False, Nothing, 30)

        Rs.MoveFirst()
        While Rs.NoMatch = False
            If Posi = Rs.Field("Posi").Value Then
                MsgBox("attenzione: posi gia' esistente")
                P1 = True
                ' Stops at the first match, after the warning has been shown once.
                Exit While
            End If
            Rs.MoveNext()

        End While
        Rs.Dispose()
        VerificaPosiDoppia = P1
    End Function

    Private Sub OptListinoVendita_Click(sender As Object, e As EventArgs) Handles OptListiniVendita.Click
        SettaGrigliaListini_rZRecordSource()
    End Sub

    Private Sub OptListinoAcquisto_Click(sender As Object, e As EventArgs) Handles OptListiniAcquisto.Click
        SettaGrigliaListini_rZRecordSource()
    End Sub

    ''' <summary>
    ''' Switches the price-list grid and its related controls between sales lists (cfp C) and
    ''' purchase lists (cfp F) for the current item.
    ''' </summary>
    Private Sub SettaGrigliaListini_rZRecordSource()
        Dim WsSql As String

        FrameRigaList.Visible = False

        If OptListiniVendita.Checked = True Then
            ' CFpListini also filters the list picker below, so codes from the other side cannot
            ' be chosen.
            CFpListini = "C"
            FrameList.zCaption = "Listini VENDITA"

            WsSql = "select dbo.Listini_r.Cod As Listino, dbo.Listini.Descrizione As DescrListino,PrPerQ as Prezzi_Quantita, " _
                  & "dbo.Listini_r.Prezzo, dbo.Listini_r.sc1, dbo.Listini_r.sc2, dbo.Listini_r.sc3, dbo.Listini_r.PrPrec, dbo.Listini_r.CodPrCli As RifCliente, "
            WsSql = WsSql + " dbo.Listini_r.Descrizione, dbo.Listini_r.Provv, dbo.Listini_r.Posi, dbo.Listini_r.ID, dbo.Listini_r.CFP "

            ProvvList.Visible = True
            Label3.Visible = True
            Label6.Text = "Rif.cliente"

        Else
            CFpListini = "F"
            FrameList.zCaption = "Listini ACQUISTO"

            WsSql = "select dbo.Listini_r.Cod As Listino, dbo.Listini.Descrizione As DescrListino,PrPerQ as Prezzi_Quantita, " _
                  & "dbo.Listini_r.Prezzo, dbo.Listini_r.sc1, dbo.Listini_r.sc2, dbo.Listini_r.sc3, dbo.Listini_r.PrPrec, dbo.Listini_r.CodPrCli As RifFornitore, "
            ' The purchase column list leaves out Provv, so the commission control and its label
            ' are hidden.
            WsSql = WsSql + " dbo.Listini_r.Descrizione,  dbo.Listini_r.Posi, dbo.Listini_r.ID, dbo.Listini_r.CFP "

            ProvvList.Visible = False
            Label3.Visible = False
            Label6.Text = "Rif.fornitore"


        End If

        CodList.zRecordSource = "Select * from zListini where " & Ge.Cw("cfp", CFpListini)


        ' The LEFT OUTER JOIN keeps price rows even when no Listini header matches on both CFP and
        ' Cod. Their DescrListino is then empty.
        WsSql = WsSql + " From dbo.Listini_r LEFT OUTER Join "
        WsSql = WsSql + " dbo.Listini ON dbo.Listini_r.CFP = dbo.Listini.Cfp And dbo.Listini_r.Cod = dbo.Listini.Cod "

        ' Shows only the rows for the current item and the selected side.
        WsSql = WsSql + " where " & Ge.Cw("Listini_r.Codiceriga", "=", TaInte.Field("Cod").Value)
        WsSql = WsSql + " And " & Ge.Cw("Listini_r.cfp", "=", CFpListini)

        GrigliaListini_r.ZRecordSource = WsSql
        GrigliaListini_r.ZOrderBy = "Posi"
        GrigliaListini_r.McRefresh1()
        GrigliaListini_r.ZOrderBy = "Posi"
        GrigliaListini_r.McRefresh1()

    End Sub


End Class
