Partial Public Class zImportazioni
    Inherits System.Windows.Forms.Form

    ' The steps below read the legacy accounting archive, whose tables carry the same names and
    ' columns as this program's ones (as the other steps show): every column that the legacy row and
    ' the new table have in common is copied, the ID excepted, and imported rows are never Fisso.

    Private Sub PianoDeiConti()
        ' Ledgers and accounts (CFP 'P'); the fixed ones stay, and a code matching a fixed one is
        ' skipped.
        db.Execute("delete from MASTRI where fisso=false", True)
        db.Execute("delete from ANAGRAFICHE where cfp='P' and fisso=false", True)
        ImportaTabella("MASTRI", "Mastri", "", "MASTRI")
        ImportaTabella("ANAGRAFICHE", "Anagrafiche", "P", "PIANO DEI CONTI")
    End Sub

    Private Sub RegistriIva()
        db.Execute("delete from REGISTRIIVA where fisso=false", True)
        ImportaTabella("REGISTRIIVA", "RegistriIva", "", "REGISTRI IVA")
    End Sub

    Private Sub CodiciPagamento()
        ' The rows of the removed codes go with them; those of the fixed codes stay.
        db.Execute("delete from PAGAMENTO where fisso=false", True)
        db.Execute("delete from PAGAMENTO_R where Cod not in (select Cod from Pagamento)", True)
        Dim Importati As List(Of String) = ImportaTabella("PAGAMENTO", "Pagamento", "", "CODICI PAGAMENTO")

        ' Rows of the codes just imported, in their order.
        Dim dt As DataTable = EN.ConverteInDataTable(StrCon & NomeFileCont32, "PAGAMENTO_R")
        Dim dv As New DataView(dt)
        dv.Sort = "COD,POSI"
        Dim rs As New MdbSQL.Recordset
        rs.Open(db, "select * from Pagamento_r where 1=0", False, "", Nothing, False, False, Nothing, 30)
        Dim conta As Integer = 0
        For i As Integer = 0 To dv.Count - 1
            If Not Importati.Contains(CStr(dv(i)("Cod"))) Then Continue For
            rs.AddNew()
            CopiaCampiComuni(dv(i), rs)
            rs.Update()
            conta += 1
            Label1.Text = "RIGHE CODICI PAGAMENTO " & conta.ToString
            Label1.Refresh()
        Next
        rs.Dispose()
        dv.Dispose()
        dt.Dispose()
        MemLog("RIGHE CODICI PAGAMENTO n.rec.importati " & conta.ToString & "        ", 0, "", 0)
        MemLog("", 0, "", 0)
    End Sub

    ''' <summary>
    ''' Customers (CF "C") or suppliers ("F"). When only customers, suppliers and products are
    ''' imported, the chart of accounts is not, so each one gets the summary account chosen on the
    ''' form (ContoRiepCli or ContoRiepFor) instead of the legacy one.
    ''' </summary>
    Private Sub Clienti_e_Fornitori(ByVal CF As String)
        db.Execute("delete from ANAGRAFICHE where " & Ge.Cw("cfp", "=", CF) & " and fisso=false", True)
        Dim ContoRiep As String = ""
        If SoloCliForProdotti.Value = True Then
            If CF = "C" Then ContoRiep = ContoRiepCli.Value Else ContoRiep = ContoRiepFor.Value
        End If
        ImportaTabella("ANAGRAFICHE", "Anagrafiche", CF, If(CF = "C", "CLIENTI", "FORNITORI"), ContoRiep)
    End Sub

    ''' <summary>
    ''' Copies the rows of a legacy table (only those of CFP Cfp when given) into Destinazione, in
    ''' code order, and returns the codes imported. A code already present (a fixed row, or a repeat
    ''' in the source) is skipped and logged unless it is fixed. A non-empty ContoRiep replaces the
    ''' summary account (Conto) of every imported row.
    ''' </summary>
    Private Function ImportaTabella(ByVal Origine As String, ByVal Destinazione As String, ByVal Cfp As String, ByVal Titolo As String, Optional ByVal ContoRiep As String = "") As List(Of String)
        Dim Importati As New List(Of String)
        Dim dt As DataTable = EN.ConverteInDataTable(StrCon & NomeFileCont32, Origine)
        Dim dv As New DataView(dt)
        If Cfp <> "" Then dv.RowFilter = Ge.Cw("CFP", "=", Cfp)
        dv.Sort = "COD"
        Dim rs As New MdbSQL.Recordset
        rs.Open(db, "select * from " & Destinazione & " where 1=0", False, "", Nothing, False, False, Nothing, 30)
        MemLog("Importazione " & Titolo, 0, "", 0)
        Dim conta As Integer = 0
        For i As Integer = 0 To dv.Count - 1
            Dim Cod As String = CStr(dv(i)("Cod"))
            Dim Esiste As Boolean
            If Cfp <> "" Then
                Esiste = db.Esiste(Destinazione, "cfp", Cfp, "cod", Cod)
            Else
                Esiste = db.Esiste(Destinazione, "cod", Cod)
            End If
            If Esiste Then
                Dim Fisso As Boolean
                If Cfp <> "" Then
                    Fisso = db.RicTabN(Destinazione, "Fisso", "cfp", Cfp, "cod", Cod)
                Else
                    Fisso = db.RicTabN(Destinazione, "Fisso", "cod", Cod)
                End If
                If Not Fisso Then MemLog("***   NON IMPORTATO " & Titolo & " codice " & Cod & ": già esistente", 0, "", 0)
                Continue For
            End If
            rs.AddNew()
            CopiaCampiComuni(dv(i), rs)
            rs.Field("Fisso").Value = False
            If ContoRiep <> "" Then rs.Field("Conto").Value = ContoRiep
            rs.Update()
            Importati.Add(Cod)
            conta += 1
            Label1.Text = Titolo & " " & conta.ToString
            Label1.Refresh()
        Next
        rs.Dispose()
        dv.Dispose()
        dt.Dispose()
        MemLog(Titolo & " n.rec.importati " & conta.ToString & "        ", 0, "", 0)
        MemLog("", 0, "", 0)
        Return Importati
    End Function

    ''' <summary>
    ''' Sets every field of the new row that the legacy row also has, except ID and empty values.
    ''' </summary>
    Private Sub CopiaCampiComuni(ByVal Riga As DataRowView, ByVal rs As MdbSQL.Recordset)
        Dim Colonne As DataColumnCollection = Riga.Row.Table.Columns
        For i As Integer = 0 To rs.Fields.Count - 1
            Dim Nome As String = rs.Field(i).Name
            If Nome.ToUpper = "ID" OrElse Not Colonne.Contains(Nome) Then Continue For
            If Riga(Nome) Is DBNull.Value Then Continue For
            rs.Field(i).Value = Riga(Nome)
        Next
    End Sub

End Class
