' Imports records from a source Access database, whose path is StrCon & NomeFileCont32, into the
' matching tables of the current database db. Each import follows the same steps: delete the
' target rows it will rebuild, load the source table with EN.ConverteInDataTable, and sort it on
' COD through a DataView. It then appends rows through a recordset opened on an empty query, shows
' progress in Label1, logs through MemLog, and disposes everything. PreparaMdbOrigineAccess2000
' checks that the source files are in Access 2000 format and may change the file names the imports
' read.
Imports Extensions
Imports MdbSQL.SqlBuilder
Imports MdbSQL
Imports System.IO
Imports System.Data.OleDb
Imports Selnora.Ws.Coincassi
Imports System.Security.Cryptography.X509Certificates
Imports Comunicazioni
Imports WincogeXml
Imports ServiziTs
Imports Utility
Imports System.Web.Script.Serialization
Imports System.Data.SqlClient
Imports BrariZa.McControl
Imports CertificazioneUnica
Imports ConfrontoDB.ConfrDb

Partial Public Class zImportazioni
    Inherits Form

    Private Sub Prodotti()
        ' Only rows with Fisso=false are removed, so fixed codes survive and make the matching
        ' source rows fall into the "già esistente" skip below instead of being overwritten.
        db.Execute("delete from CodiciRiga where Fisso=false", True)

        Dim StrXls As String = StrCon & NomeFileCont32
        Dim TavXls As Object = "CodiciRiga"

        ' The whole source table is loaded into memory, and the view sorted on COD sets the order
        ' in which rows are inserted and logged.
        Dim dt As DataTable = EN.ConverteInDataTable(StrXls, "CodiciRiga")

        Dim dv = New DataView(dt)
        dv.RowFilter = ""
        dv.Sort = "COD"

        Dim cicli As Integer = 0
        Dim rs As New Recordset
        ' "where 1=0" returns no rows, so the recordset carries only the table's columns and
        ' serves as an append buffer for AddNew and Update.
        rs.Open(db, "select * from " + TavXls + " where 1=0", False, "", Nothing, False, False, Nothing, 30)

        MemLog("Importazione PRODOTTI", 0, "", 0)
        For I = 0 To dv.Count - 1
            ' The check runs against the target table. A code repeated in the source is inserted
            ' once, and the later occurrence finds the first one already saved and is logged as
            ' not imported.
            If db.Esiste(TavXls, "cod", dv(I)("Cod")) Then
                MemLog("***   NON IMPORTATO codice " + dv(I)("Cod") + ": già esistente", 0, "", 0)
                Continue For
            End If

            rs.AddNew()

            ' New rows are marked neither fixed nor default, so the delete at the start of the
            ' next run clears them again.
            rs.Field("Fisso").Value = False
            rs.Field("Predef").Value = False

            rs.Field("Cod").Value = dv(I)("Cod")
            rs.Field("Descrizione").Value = dv(I)("Descrizione")
            rs.Field("Um").Value = dv(I)("Um")
            rs.Field("Prezzo").Value = dv(I)("Prezzo")

            rs.Field("Sc1").Value = dv(I)("Sc")
            rs.Field("Sc1").Value = dv(I)("Sc")
            rs.Field("CategoriaMag").Value = dv(I)("CategoriaDB")

            ' The counterpart type is always "P", and the counterpart starts empty; it is filled
            ' only if the account passes the check below.
            rs.Field("CfpFatture").Value = "P"
            rs.Field("ContropFatture").Value = ""

            ' Any exception while testing the account is handled like a missing account: it is
            ' logged, ContropFatture stays empty and the row is still saved.
            Try
                ' An empty Conto goes to the Else branch and is written as an empty value. A
                ' non-empty one is kept only if it exists in anagrafiche with cfp "P".
                If dv(I)("Conto") <> "" And db.Esiste("anagrafiche", "cod", dv(I)("Conto"), "cfp", "P") = False Then
                    MemLog("      codice " + dv(I)("Cod") + ": la contropartita " + dv(I)("Conto") + " non esiste e viene ignorata", 0, "", 0)
                Else
                    rs.Field("ContropFatture").Value = dv(I)("Conto")
                End If
            Catch ex As Exception
                MemLog("      codice " + dv(I)("Cod") + ": la contropartita " + dv(I)("Conto") + " non esiste e viene ignorata", 0, "", 0)
            End Try

            rs.Field("CodivaFatture").Value = ""
            ' Same rule for the VAT code, without a Try: an empty code passes through, and an
            ' unknown one is logged and left empty.
            If dv(I)("CodIva") <> "" And db.Esiste("codiciiva", "cod", dv(I)("CodIva")) = False Then
                MemLog("      codice " + dv(I)("Cod") + ": il codice iva " + dv(I)("CodIva") + " non esiste e viene ignorato", 0, "", 0)
            Else
                rs.Field("CodivaFatture").Value = dv(I)("CodIva")
            End If

            rs.Update()

            cicli = cicli + 1
            ' Refresh repaints the label on every row, because the loop runs on the UI thread and
            ' would otherwise show no progress until it ends.
            Label1.Text = "PRODOTTI " & cicli.ToString
            Label1.Refresh()
        Next

        rs.Dispose()

        dv.Dispose()
        dt.Dispose()

        ' The count covers only inserted rows; codes skipped as existing are not included.
        MemLog("PRODOTTI n.rec.importati " & cicli.ToString & "        ", 0, "", 0)
        MemLog("", 0, "", 0)
    End Sub


    Private Sub DistintaBase()
        ' Every bill-of-materials row is deleted, with no Fisso filter, so the table is fully
        ' replaced by the source.
        db.Execute("delete from DB_r WHERE 1=1", True)

        Dim StrXls As String = StrCon & NomeFileCont32
        Dim TavXls As Object = "DB_r"

        Dim dt As DataTable = EN.ConverteInDataTable(StrXls, "DB_r")

        Dim dv = New DataView(dt)
        dv.RowFilter = ""
        dv.Sort = "COD"

        Dim cicli As Integer = 0
        Dim rs As New Recordset
        rs.Open(db, "select * from " + TavXls + " where 1=0", False, "", Nothing, False, False, Nothing, 30)

        MemLog("Importazione DISTINTA BASE", 0, "", 0)
        ' There is no existence check here, so every source row is inserted, including repeated
        ' parent and child pairs.
        For I = 0 To dv.Count - 1


            rs.AddNew()


            rs.Field("CodPadre").Value = dv(I)("Cod")
            rs.Field("CodFiglio").Value = dv(I)("CodiceRiga")
            rs.Field("QuantitaDb").Value = dv(I)("Quantita")
            rs.Field("NoteDb").Value = dv(I)("Note")
            rs.Field("Posi").Value = dv(I)("POSI")
            rs.Field("NUM").Value = dv(I)("NUM")
            ' Fabbisogno starts at 0 on every imported row.
            rs.Field("Fabbisogno").Value = 0

            rs.Update()

            cicli = cicli + 1
            Label1.Text = "DISTINTA BASE " & cicli.ToString
            Label1.Refresh()
        Next


        rs.Dispose()

        dv.Dispose()
        dt.Dispose()

        MemLog("DISTINTA BASE n.rec.importati " & cicli.ToString & "        ", 0, "", 0)
        MemLog("", 0, "", 0)
    End Sub


    Private Sub ListiniClienti()
        ' Only customer price-list headers are removed; supplier headers (CFP 'F') are rebuilt by
        ' ListiniFornitori.
        db.Execute("delete from Listini where CFP='C'", True)

        Dim StrXls As String = StrCon & NomeFileCont32
        Dim rs As New Recordset
        rs.Open(db, "select * from Listini where 1=0", False, "", Nothing, False, False, Nothing, 30)

        Dim dt As DataTable = EN.ConverteInDataTable(StrXls, "Listini")

        Dim dv = New DataView(dt)
        dv.RowFilter = ""
        dv.Sort = "COD"
        Dim cicli As Integer = 0
        MemLog("Importazione LISTINI CLIENTI", 0, "", 0)
        ' Each source row becomes one header with cfp "C", without a duplicate check.
        For I = 0 To dv.Count - 1
            rs.AddNew()
            rs.Field("cfp").Value = "C"
            rs.Field("cod").Value = dv(I)("Cod")
            rs.Field("Descrizione").Value = dv(I)("Descrizione")
            rs.Field("Fisso").Value = False
            rs.Field("Predef").Value = False
            rs.Update()

            Label1.Text = "    Creato listino " + dv(I)("Cod")
            Label1.Refresh()
            ' The label text also serves as the log line for each created list.
            MemLog(Label1.Text, 0, "", 0)

            cicli = cicli + 1
        Next

        rs.Dispose()

        dv.Dispose()
        dt.Dispose()

        MemLog("LISTINO CLIENTI n.rec.importati " & cicli.ToString & "        ", 0, "", 0)
        MemLog("", 0, "", 0)
    End Sub

    Private Sub ListiniClienti_r()

        ' All customer price-list rows are cleared before the import.
        db.Execute("delete from Listini_R where CFP='C'", True)

        Dim StrXls As String = StrCon & NomeFileCont32
        Dim rs As New Recordset
        rs.Open(db, "select * from Listini_r where 1=0", False, "", Nothing, False, False, Nothing, 30)

        Dim dt As DataTable = EN.ConverteInDataTable(StrXls, "Listini_r")

        Dim dv = New DataView(dt)
        dv.RowFilter = ""
        dv.Sort = "COD"
        Dim cicli As Integer = 0
        MemLog("Importazione RIGHE LISTINI CLIENTI", 0, "", 0)
        For I = 0 To dv.Count - 1

            ' The key checked is cfp, Cod and Codiceriga together. The table was just emptied, so
            ' a hit can only come from an earlier row of this import with the same list and
            ' product.
            If db.Esiste("Listini_r", "cfp", "C", "Cod", dv(I)("Cod"), "Codiceriga", dv(I)("Codiceriga")) Then
                Label1.Text = "    Riga listino clienti " + dv(I)("Cod") + " " + dv(I)("Codiceriga") + " Duplicata: non importabile"
                Label1.Refresh()
                MemLog(Label1.Text, 0, "", 0)
                Continue For
            End If

            rs.AddNew()
            rs.Field("cfp").Value = "C"
            rs.Field("cod").Value = dv(I)("Cod")
            rs.Field("Codiceriga").Value = dv(I)("Codiceriga")
            rs.Field("Posi").Value = dv(I)("Posi")
            rs.Field("CodPrCli").Value = dv(I)("CodPrCli")
            ' Rows are stored as VAT-exclusive, with commission 0 and an empty description, and
            ' the source DT column goes to DtAgg.
            rs.Field("IvaInclusa").Value = False
            rs.Field("Prezzo").Value = dv(I)("Prezzo")
            rs.Field("SC1").Value = dv(I)("SC1")
            rs.Field("SC2").Value = dv(I)("SC2")
            rs.Field("SC3").Value = dv(I)("SC3")
            rs.Field("provv").Value = 0
            rs.Field("Descrizione").Value = ""
            rs.Field("DtAgg").Value = dv(I)("DT")
            rs.Update()

            Label1.Text = "    Riga listino clienti " + dv(I)("Cod") + " " + dv(I)("Codiceriga")
            Label1.Refresh()
            MemLog(Label1.Text, 0, "", 0)

            cicli = cicli + 1
        Next

        rs.Dispose()

        dv.Dispose()
        dt.Dispose()

        MemLog("RIGHE LISTINO CLIENTI n.rec.importati " & cicli.ToString & "        ", 0, "", 0)
        MemLog("", 0, "", 0)
    End Sub


    Private Sub ListiniFornitori()

        ' Both supplier headers and supplier rows are cleared, since both are rebuilt from
        ' ProdottiFor_r.
        db.Execute("delete from Listini where CFP='F'", True)
        db.Execute("delete from Listini_R where CFP='F'", True)
        Dim StrXls As String = StrCon & NomeFileCont32



        Dim cicli As Integer = 0


        Dim rsT As New Recordset
        rsT.Open(db, "select * from Listini where 1=0", False, "", Nothing, False, False, Nothing, 30)
        Dim rs As New Recordset
        rs.Open(db, "select * from Listini_r where 1=0", False, "", Nothing, False, False, Nothing, 30)

        ' Each source row is a product with its supplier. It yields one supplier price-list row,
        ' and the headers are derived from the Fornitore column.
        Dim dt As DataTable = EN.ConverteInDataTable(StrXls, "ProdottiFor_r")

        Dim dv = New DataView(dt)
        dv.RowFilter = ""
        dv.Sort = "COD"

        MemLog("Importazione LISTINI FORNITORI", 0, "", 0)
        For I = 0 To dv.Count - 1
            ' A header is created the first time a supplier appears; later rows for the same
            ' supplier find it and skip this block. Its description is the supplier's RagSoc1 from
            ' Anagrafiche.
            If db.Esiste("Listini", "CFP", "F", "cod", dv(I)("Fornitore")) = False Then
                ' Inserisce in tavola Listini
                rsT.AddNew()
                rsT.Field("cfp").Value = "F"
                rsT.Field("cod").Value = dv(I)("Fornitore")
                rsT.Field("Descrizione").Value = db.RicTabN("Anagrafiche", "RagSoc1", "CFP", "F", "cod", dv(I)("Fornitore"))
                rsT.Field("Fisso").Value = False
                rsT.Field("Predef").Value = False
                rsT.Update()

                MemLog("*** Creato listino " + dv(I)("Fornitore"), 0, "", 0)
            End If

            rs.AddNew()
            rs.Field("cfp").Value = "F"
            rs.Field("cod").Value = dv(I)("Fornitore")
            ' The columns are mapped across: Fornitore becomes the list code, the source Cod
            ' becomes the product line, and CodPrFor goes into CodPrCli.
            rs.Field("Codiceriga").Value = dv(I)("Cod")
            ' The position is the highest posi of this supplier's rows, plus 10. For
            ' example, 30 gives 40.
            rs.Field("Posi").Value = db.UltimoValore("Listini_r", "posi", "CFP", "F", "cod", dv(I)("Fornitore")) + 10
            rs.Field("CodPrCli").Value = dv(I)("CodPrFor")
            rs.Field("IvaInclusa").Value = False
            rs.Field("Prezzo").Value = dv(I)("Prezzo")
            rs.Field("SC1").Value = dv(I)("SC1")
            rs.Field("SC2").Value = dv(I)("SC2")
            rs.Field("SC3").Value = dv(I)("SC3")
            rs.Field("provv").Value = 0
            rs.Field("Descrizione").Value = dv(I)("Descrizione")
            rs.Update()

            Label1.Text = "    Riga listino fornitori F " + dv(I)("Fornitore") + " " + dv(I)("Cod")
            Label1.Refresh()
            MemLog(Label1.Text, 0, "", 0)

            cicli = cicli + 1
        Next

        rsT.Dispose()
        rs.Dispose()

        dv.Dispose()
        dt.Dispose()

        MemLog("LISTINO FORNITORI n.rec.importati " & cicli.ToString & "        ", 0, "", 0)
        MemLog("", 0, "", 0)
    End Sub

    Private Sub Vettori()
        ' Only non-fixed carriers are removed.
        db.Execute("delete from WVettori  where fisso=false", True)

        Dim TavXls = "WVettori"
        Dim StrXls As String = StrCon & NomeFileCont32

        Dim dt As DataTable = EN.ConverteInDataTable(StrXls, "Vettori")

        Dim dv = New DataView(dt)
        dv.RowFilter = ""
        dv.Sort = "COD"

        Dim rs As New Recordset
        rs.Open(db, "select * from " & TavXls & " where 1=0", False, "", Nothing, False, False, Nothing, 30)

        MemLog("Importazione VETTORI", 0, "", 0)
        Dim cicli As Integer = 0
        For I = 0 To dv.Count - 1
            If db.Esiste(TavXls, "cod", dv(I)("Cod")) Then
                ' An existing fixed carrier is skipped without a log line; only a non-fixed
                ' duplicate, which comes from an earlier row of this import, is logged.
                If db.RicTabN(TavXls, "Fisso", "cod", dv(I)("Cod")) = False Then MemLog("***   NON IMPORTATO VETTORE " + dv(I)("Cod") + ": già esistente", 0, "", 0)
                Continue For
            End If
            Dim codice = dv(I)("COD")
            rs.AddNew()

            rs.Field("Cod").Value = dv(I)("Cod")
            ' Riga1 and Riga2 are joined with a space, and Riga3 and Riga4 are appended with no
            ' separator. The result is then trimmed: Riga1 "Alfa" with the others empty gives
            ' "Alfa " and then "Alfa".
            rs.Field("Descrizione").Value = dv(I)("Riga1") + " " + dv(I)("Riga2") + dv(I)("Riga3") + dv(I)("Riga4")
            rs.Field("Descrizione").Value = rs.Field("Descrizione").Value.ToString.Trim
            rs.Field("Fisso").Value = False

            rs.Field("Predef").Value = False

            rs.Update()

            cicli = cicli + 1
            Label1.Text = "VETTORI " & cicli.ToString
            Label1.Refresh()
        Next

        rs.Dispose()

        dv.Dispose()
        dt.Dispose()

        MemLog("VETTORI n.rec.importati " & cicli.ToString & "        ", 0, "", 0)
        MemLog("", 0, "", 0)
    End Sub

    ''' <summary>
    ''' Returns False after showing the error if a file cannot be brought to Access 2000 format, and
    ''' True otherwise. The checks can change NomeFileCont32 and NomeFileScad32, which the import
    ''' methods read afterwards.
    ''' </summary>
    Private Function PreparaMdbOrigineAccess2000(includiScadenzario As Boolean) As Boolean
        Dim MsgErr = ""
        Dim conv As New List(Of String)
        ' Cambio firma: devo leggere da file Access2000
        Dim oldCont = NomeFileCont32
        If Not EN.AssicuraMdbFormatoAccess2000(NomeFileCont32, MsgErr) Then
            MsgBox(MsgErr, MsgBoxStyle.Information)
            Return False
        Else
            If NomeFileCont32 <> oldCont Then
                conv.Add(Path.GetFileName(NomeFileCont32))
            End If
            ' The second file is checked only on request. A failure there returns False even if
            ' the main file was already converted.
            If includiScadenzario Then
                Dim oldScad = NomeFileScad32
                If Not EN.AssicuraMdbFormatoAccess2000(NomeFileScad32, MsgErr) Then
                    MsgBox(MsgErr, MsgBoxStyle.Information)
                    Return False
                End If
                If NomeFileScad32 <> oldScad Then
                    conv.Add(Path.GetFileName(NomeFileScad32))
                End If
            End If
            If conv.Count > 0 Then
                ' The label lists only the files whose name changed. For example, it shows just
                ' the main file when the other one was already in the new format.
                Label1.Text = "Convertito Access 97 → Access 2000: " + String.Join(", ", conv.ToArray)
            End If
            Return True
        End If
    End Function

    Private Sub LeggeAnniVecchio()
        Dim StrXls As String = StrCon & NomeFileCont32

        Dim dt As DataTable = EN.ConverteInDataTable(StrXls, "anni")

        Dim dv = New DataView(dt)
        For I = 0 To dv.Count - 1
            Dim anno = dv(I)("anno")
        Next
        dv.Dispose()
        dt.Dispose()
    End Sub

    Private Sub Ritenute()


        ' Only non-fixed withholding codes are removed; fixed ones make the matching source rows
        ' hit the skip below.
        db.Execute("delete from RITENUTE where fisso=false", True)

        Dim TavXls = "Ritenute"
        Dim StrXls As String = StrCon & NomeFileCont32

        Dim dt As DataTable = EN.ConverteInDataTable(StrXls, "Ritenute")

        Dim dv = New DataView(dt)
        dv.RowFilter = ""
        dv.Sort = "COD"

        Dim rs As New Recordset
        rs.Open(db, "select * from " & TavXls & " where 1=0", False, "", Nothing, False, False, Nothing, 30)

        MemLog("Importazione CODICI RITENUTE", 0, "", 0)
        Dim cicli As Integer = 0
        For I = 0 To dv.Count - 1
            ' Any code already present is logged and skipped, whether it is a fixed one or was
            ' imported earlier in this loop.
            If db.Esiste(TavXls, "cod", dv(I)("Cod")) Then
                MemLog("***   NON IMPORTATO codice ritenuta " + dv(I)("Cod") + ": già esistente", 0, "", 0)
                Continue For
            End If
            Dim codice = dv(I)("COD")
            rs.AddNew()

            rs.Field("Cod").Value = dv(I)("Cod")
            rs.Field("Descrizione").Value = dv(I)("Descrizione")

            rs.Field("Perc").Value = dv(I)("Perc")
            rs.Field("Conto").Value = dv(I)("Conto")
            ' The source column Causale is stored in CausaleArt, while TipoRitenuta and
            ' CausalePagamento are copied as they are.
            rs.Field("CausaleArt").Value = dv(I)("Causale")
            rs.Field("CausaleArt").Value = dv(I)("Causale")
            rs.Field("TipoRitenuta").Value = dv(I)("TipoRitenuta")
            rs.Field("CausalePagamento").Value = dv(I)("CausalePagamento")
            rs.Field("Fisso").Value = False


            rs.Update()

            cicli = cicli + 1
            Label1.Text = "RITENUTE " & cicli.ToString
            Label1.Refresh()
        Next

        rs.Dispose()

        dv.Dispose()
        dt.Dispose()

        MemLog("CODICI RITENUTE n.rec.importati " & cicli.ToString & "        ", 0, "", 0)
        MemLog("", 0, "", 0)
    End Sub


End Class
