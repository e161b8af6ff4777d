' Exports invoices as a fixed-width text file in one of five layouts chosen by TipoZenvobex (FLC1
' to FLC5). Each DDT that an invoice refers to gets one header record, followed by that DDT's line
' records. PConferma_Click selects the invoices for the chosen document type, CFP, account and
' date range, and gathers the distinct DDT ids referenced by each invoice's rows. For each id it
' calls LeggeDDT_e_creaTestata and then LeggeRigheDDT, and both append to the same two ByRef
' strings: the file text and a report text saved at the end. The Load handler must run first
' because it opens db, which every lookup and settings call uses, and FormClosing closes it again.
Imports BrariZa.Varie
Imports GeneralCls.GeneralCls
Imports Utility.LOGGERINIT
Imports MdbSQL
Imports System.IO
Imports Utility

Public Class ZenvoBex

    Const Tabe As String = "Articoli"

    ''' <summary>
    ''' EN is only handed to db.Open in the Load handler.
    ''' </summary>
    Dim EN As New Mengine
    Dim db As New Mdb

    ''' <summary>
    ''' Ge is a GeneralCls instance; every Riempie..., Cw, ReadINIfile and WriteINIfile call below
    ''' goes through it.
    ''' </summary>
    Dim Ge As New GeneralCls.GeneralCls

    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Private Sub ZenvoBex_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' db must be opened before anything else here, because SettaDbSuTuttiGliRt, RicTabN and
        ' every settings read below depend on it.
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me)
        Ge.SettaDbSuTuttiGliRt(Me, db)

        ' The default year is the anni row whose predef is -1, the value VB uses for True.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)

        TipoZenvobex.Value = Ge.ReadINIfile(db, "Zenvobex", "TipoZenvobex")
        TipoDoc.Value = Ge.ReadINIfile(db, "Zenvobex", "TipoDoc")
        ' Val turns the stored text into a number for the two alignment flags, and the zLeave
        ' handlers save them through Val as well, so the round trip stays numeric.
        AllDXCodArtZenvoBex.Value = Val(Ge.ReadINIfile(db, "Zenvobex", "AllDXCodArtZenvoBex"))
        AllDXPuntoConsZenvoBex.Value = Val(Ge.ReadINIfile(db, "Zenvobex", "AllDXPuntoConsZenvoBex"))

        ' With no saved document type, this falls back to the tipifatture row flagged predef = -1.
        If TipoDoc.Value = "" Then
            TipoDoc.Value = db.RicTabN("tipifatture", "cod", "predef", -1)
        End If


        Cartella.Text = Ge.ReadINIfile(db, "ImpostazioniVarie", "CartellaZenvoBex", "")
        ' An empty saved folder falls back to the user's Documents folder.
        If Cartella.Text = "" Then Cartella.Text = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        InfoLicN1.Visible = False
        ' Without any of these three licences, the panel is handed to FunzioniComuni and the
        ' PacchettoFull check below is skipped.
        If Not Ge.LicenzaValida(TipiLic.Full) And
        Not Ge.LicenzaValida(TipiLic.Fatture) And
        Not Ge.LicenzaValida(TipiLic.FattureMov) Then
            FunzioniComuni.VisualizzInfoLicSeNonCeNessunaLicenza(InfoLicN1)
            Exit Sub
        End If

        ' PConferma_Click refuses to export while InfoLicN1 is visible, so this message also
        ' blocks generation.
        If Not Ge.LicenzaValida(TipiLic.PacchettoFull) Then
            InfoLicN1.zText = "Per utilizzare il ZENVOBEX occorre il pacchetto FULL"
            InfoLicN1.Visible = True
        End If

    End Sub

    Private Sub ZenvoBex_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing


        ' Releases the connection opened in Load.
        db.mClose()

    End Sub
    Private Sub AnnoX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles AnnoX.Trovato

        ' Choosing a year sets the range to the whole calendar year. It then refreshes CFP and the
        ' file name through TipoDoc_Trovato, which ignores its arguments, so empty values are
        ' passed.
        DaData.Value = New Date(AnnoX.Value, 1, 1)
        AaData.Value = New Date(AnnoX.Value, 12, 31)
        TipoDoc_Trovato(0, Nothing, Nothing)
    End Sub
    Private Sub TipoDoc_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles TipoDoc.Trovato


        Dim TLD As String = db.RicTabN("TIPIFATTURE", "TipoLogiaDoc", "COD", TipoDoc.Value)


        Dim lFatt As Boolean = TLD = "c-DDT" Or TLD = "c-ORD" Or TLD = "c-OFF" Or TLD = "f-DDT" Or TLD = "f-ORD" Or TLD = "f-OFF"

        ' The document type's CFP column fills the CFP field, which then restricts the query and
        ' the CodForn lookup in PConferma_Click.
        CFP.Value = db.RicTabN("TIPIFATTURE", "CFP", "COD", TipoDoc.Value)

        ' The file name follows the pattern Zenvobex_<type>_<doc type>_<account>_<yyMMdd
        ' from>_<yyMMdd to>.txt. It is rebuilt only when a type or year is chosen, so keep it in
        ' step with TipoZenvobex_Trovato.
        NomeFile.Value = "Zenvobex_" + TipoZenvobex.Value + "_" + TipoDoc.Value + "_" + Conto.Value _
                        + "_" + DataInAAMMGG(DaData.Value) _
                        + "_" + DataInAAMMGG(AaData.Value) + ".txt"

    End Sub
    Private Sub CFP_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CFP.Trovato

        FunzioniComuni.CFPTrovato(CFP.Value, Conto, True)

    End Sub
    Private Sub Sfoglia_Click(sender As Object, e As EventArgs)

        Dim S As String = Ge.SfogliaCartelle(Cartella.Text)

        ' An empty string from SfogliaCartelle means no folder was picked, so nothing is saved.
        If S = "" Then Exit Sub
        Ge.WriteINIfile(db, "ImpostazioniVarie", "CartellaZenvoBex", Path.GetDirectoryName(S))
    End Sub
    ''' <summary>
    ''' Checks run in order, each stopping with a message: type, document type, account, existing
    ''' folder, licence panel and CodForn. Only then is the file built in memory, and nothing
    ''' reaches the disk until the overwrite question is answered.
    ''' </summary>
    Private Sub PConferma_Click(sender As Object, e As EventArgs) Handles PConferma.Click

        If TipoZenvobex.Value = "" Then
            MsgBox("Selezionare Tipo Zenvobex", MsgBoxStyle.Information)
            Exit Sub

        End If

        If TipoDoc.Value = "" Then
            MsgBox("Selezionare un Tipo documento", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Conto.Value = "" Then
            MsgBox("Selezionare un cliente", MsgBoxStyle.Information)
            Exit Sub
        End If


        ' The folder text can be typed freely and is saved on LostFocus, so its existence is
        ' checked here rather than when it is entered.
        If Not Ge.EsisteCartella(Cartella.Text) Then
            MsgBox("La cartella di destinazione non esiste")
            Exit Sub
        End If


        ' Track is reached once the input checks pass, before the licence and CodForn checks.
        Track("", DbDitta, "ZenvoBex>PConferma_Click", Utility.OperazioneTracciatura.Insert)


        If InfoLicN1.Visible Then
            MsgBox("Per generare il FILECONAD occorre il pacchetto FULL", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The anagrafiche row for this CFP and account must have a CodForn, because
        ' LeggeDDT_e_creaTestata writes that code into every header record.
        If CStr(db.RicTabN("anagrafiche", "CodForn", "CFP", CFP.Value, "COD", Conto.Value)) = "" Then
            MsgBox("In anagrafica cliente manca il codice fornitore", MsgBoxStyle.Information)
            Exit Sub
        End If



        ' StringaFile collects the whole output file and StringaReport the report; both go ByRef
        ' to the two helpers, which append to them.
        Dim StringaFile As String = ""
        Dim StringaReport As String = ""

        CC(StringaReport, "Report creazione ZENVOBEX " + TipoZenvobex.Value)
        CC(StringaReport, "Tipo documento " + TipoDoc.Value)
        CC(StringaReport, "Cliente " + CFP.Value + Conto.Value)
        CC(StringaReport, " fatture dal " & Ge.DtToString(DaData.Value) & " al " & Ge.DtToString(AaData.Value))


        Me.Cursor = Cursors.WaitCursor
        Dim IntProgressivoRecord As Integer = 0
        Dim Sql As String
        Dim lFatture As Boolean = False
        Dim RsFatture As New Recordset


        ' Each result row pairs an Articoli record with its Fatture record. The filters keep the
        ' chosen document type, CFP, account and inclusive date range, and ordering by Nprot then
        ' Est fixes the order of groups in the file.
        Sql = "SELECT Articoli.*, Fatture.* From Articoli INNER Join Fatture ON Articoli.Articolo = Fatture.Articolo Where 1=1 "
        Sql &= " And " & Ge.Cw("Fatture.tipodoc", "=", TipoDoc.Value)
        Sql &= " And " & Ge.Cw("Articoli.cfp", "=", CFP.Value)
        Sql &= " And " & Ge.Cw("Articoli.conto", "=", Conto.Value)
        Sql &= " And " & Ge.Cw("Articoli.dt", ">=", DaData.Value)
        Sql &= " And " & Ge.Cw("Articoli.dt", "<=", AaData.Value)
        Sql &= " Order by Articoli.Nprot,Articoli.Est"

        RsFatture.Open(db, Sql)

        While Not RsFatture.NoMatch
            'ciclo per tutte le fatture


            Dim ContaArticoliDDT As Integer = 0
            ' ElencoArticoliDDT starts with one unused slot 0, and real ids go in slots 1 to
            ' ContaArticoliDDT; that is why both loops below start at 1.
            Dim ElencoArticoliDDT(0) As Long
            Dim ElencoStringaDdtProtEst(0) As String


            ' lFatture records that at least one invoice was visited, for the "none found" line in
            ' the report.
            lFatture = True

            Dim RsRigheFatture As New Recordset

            ' The invoice's rows are read in posi order, so DDT ids are collected in the order
            ' they first appear.
            RsRigheFatture.Open(db, "select * from FATTURE_R where " & Ge.Cw("articolo", "=", RsFatture.Field("Articolo").Value) & " order By posi")

            While Not RsRigheFatture.NoMatch

                ' A nonzero ArtDdtFat names the DDT a row came from, and an id already listed
                ' jumps to nessera431, so each DDT is listed once. Example: rows with 7, 0, 7, 9
                ' give slot 1 = 7, slot 2 = 9 and a count of 2.
                If RsRigheFatture.Field("ArtDdtFat").Value <> 0 Then
                    For x = 1 To ElencoArticoliDDT.Length - 1
                        If ElencoArticoliDDT(x) = RsRigheFatture.Field("ArtDdtFat").Value Then
                            GoTo nessera431
                        End If

                    Next
                    ContaArticoliDDT += 1

                    ' The array grows by one slot per new id, and Preserve keeps the ids already
                    ' stored.
                    ReDim Preserve ElencoArticoliDDT(ContaArticoliDDT)

                    ElencoArticoliDDT(ContaArticoliDDT) = CLng(RsRigheFatture.Field("ArtDdtFat").Value)

                End If
nessera431:

                RsRigheFatture.MoveNext()
            End While

            RsRigheFatture.Dispose()

            If ContaArticoliDDT > 0 Then
                CC(StringaReport, "-----------------------------------------------------------------------------------------")
                CC(StringaReport, "FATTURA n." + RsFatture.Field("Ndoc").Value + " del " + Ge.DtToString(RsFatture.Field("Dtdoc").Value))
                ' FLC1 gives each DDT its own record number, while the other layouts give one
                ' number per invoice that all its DDTs share. Example: an invoice with two DDTs
                ' followed by one with a single DDT is numbered 1, 2, 3 for FLC1 and 1, 1, 2
                ' otherwise.
                If TipoZenvobex.Value <> "FLC1" Then
                    IntProgressivoRecord += 1
                End If
                For I As Integer = 1 To ElencoArticoliDDT.Count - 1
                    If TipoZenvobex.Value = "FLC1" Then
                        IntProgressivoRecord += 1
                    End If


                    ' The header comes first and then the rows of the same DDT, both with the same
                    ' record number, so each group in the file is a header followed by its lines.
                    LeggeDDT_e_creaTestata(RsFatture, ElencoArticoliDDT(I), IntProgressivoRecord, StringaFile, StringaReport)
                    ' The same DDT id is passed twice: once to select its rows and once for the
                    ' trailing reference that FLC5 writes.
                    LeggeRigheDDT(ElencoArticoliDDT(I), IntProgressivoRecord, ElencoArticoliDDT(I), StringaFile, StringaReport)
                Next

            Else
                ' An invoice that references no DDT adds nothing to the file, only this note in
                ' the report.
                CC(StringaReport, "     *** La fattura n." + RsFatture.Field("Ndoc").Value + " del " + Ge.DtToString(RsFatture.Field("Dtdoc").Value) + " non risulta riferita ad alcun DDT")
            End If

            CC(StringaReport, "-----------------------------------------------------------------------------------------")

            RsFatture.MoveNext()
        End While
        RsFatture.Dispose()
        ' With no invoice at all, StringaFile stays empty and an empty file is still written
        ' below.
        If Not lFatture Then CC(StringaReport, "Nessuna fattura trovata")


        ' The local NomeFile hides the form's NomeFile control, hence the Me. qualifier on the
        ' next read.
        Dim NomeFile As String = ""

        NomeFile = Me.NomeFile.Value


        ' The wait cursor is restored before any message box, so the overwrite prompt is answered
        ' with the normal cursor.
        Me.Cursor = Cursors.Default

        Dim NomeCompleto As String = Cartella.Text & "\" & NomeFile

        If Ge.EsisteFile(NomeCompleto) Then
            ' Answering No leaves the existing file untouched and skips the report as well.
            If MsgBox("Il file " & NomeCompleto & " esiste già:" & vbCrLf & "lo sostituisco", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Try
            ' Widths are counted in characters, so the file is written in the Windows code page
            ' 1252, one byte a character: an accented letter keeps every later column in place.
            System.IO.File.WriteAllText(NomeCompleto, StringaFile, System.Text.Encoding.GetEncoding(1252))
        Catch ex As Exception
            ' A write failure is shown and the method stops, so the file is neither opened nor
            ' reported.
            MsgBox("Impossibile scrivere il file " & NomeCompleto _
                      & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub

        End Try

        If AproFile.Value = True Then
            Ge.Execute(NomeCompleto)
        End If

        CC(StringaReport, "")
        CC(StringaReport, "FILECONAD creato in " & vbCrLf & NomeCompleto)
        ' The saved report holds every warning added during the run, such as non-numeric numbers,
        ' overlong values or skipped zero-quantity lines, so problems in the file show up there.
        FunzioniComuni.SalvaReport(StringaReport, "Report Zenvobex", True)



    End Sub

    ''' <summary>
    ''' Appends one header record for the DDT with id ArticoloDDT. The invoice number, date, client
    ''' and account come from the current RsFatture row, and the DDT number, date and CodDest come
    ''' from the DDT's own Articoli/Fatture row. The layout follows TipoZenvobex, NRecord is written
    ''' as the record number, and warnings go only to StringaReport.
    ''' </summary>
    Private Sub LeggeDDT_e_creaTestata(RsFatture As Recordset, ArticoloDDT As Long, NRecord As Integer, ByRef StringaFile As String, ByRef StringaReport As String)

        Dim RsDdt As New Recordset
        Dim Sql As String

        Sql = "SELECT Articoli.*, Fatture.* From Articoli INNER Join Fatture ON Articoli.Articolo = Fatture.Articolo Where " & Ge.Cw("Articoli.Articolo", "=", ArticoloDDT)

        RsDdt.Open(db, Sql)
        ' If the DDT record is missing, the SQL is shown and no header is written, while the
        ' caller still goes on to LeggeRigheDDT for the same id.
        If RsDdt.NoMatch Then
            MsgBox("impossibile trovare il DDT registrazione n." & ArticoloDDT.ToString & vbCrLf & Sql, MsgBoxStyle.Critical)
            RsDdt.Dispose()
            Exit Sub

        End If
        CC(StringaReport, "    DDT n." + RsDdt.Field("Ndoc").Value + " del " + RsDdt.Field("DtDoc").Value)


        ' The supplier code comes from the invoice's client record, not from the DDT, so every
        ' header of one invoice carries the same code.
        Dim CodFornDdt As String = db.RicTabN("anagrafiche", "CodForn", "CFP", RsFatture.Field("CFP").Value, "COD", RsFatture.Field("conto").Value)
        Dim CodDestDdt As String = RsDdt.Field("CodDest").Value


        Dim ContoFat As String = RsFatture.Field("conto").Value
        CC(StringaReport, "    Cod.zenvobex:" & CodFornDdt & "    Destinazione: " & CodDestDdt)

        '*** Preparazione stringhe di testata
        If AllDXPuntoConsZenvoBex.Value = True Then
            ' With the flag set, both codes are right-aligned in 15 characters by leading spaces,
            ' so "A12" becomes 12 spaces followed by "A12". Codes of 15 or more characters stay as
            ' they are.
            If Len(CodFornDdt) < 15 Then CodFornDdt = Space(15 - Len(CodFornDdt)) & CodFornDdt
            If Len(CodDestDdt) < 15 Then CodDestDdt = Space(15 - Len(CodDestDdt)) & CodDestDdt

        End If

        Dim NotaCredito As String = ""
        ' A notavar of "1" gives NotaCredito "N" and CodIvaNumero "A", and any other value gives
        ' "F" for both. FLC1 writes NotaCredito, FLC2 to FLC4 write CodIvaNumero, and FLC5 writes
        ' neither.
        If RsFatture.Field("notavar").Value <> "1" Then
            NotaCredito = "F"
        Else
            NotaCredito = "N"
        End If
        Dim CodIvaNumero As String = ""
        If RsFatture.Field("notavar").Value <> "1" Then
            CodIvaNumero = "F"
        Else
            CodIvaNumero = "A"
        End If

        ' Counting the widths requested, the header is 128 characters for FLC1, FLC4 and FLC5 and
        ' 129 for FLC2 and FLC3. Any field added or resized shifts every later column.
        Select Case TipoZenvobex.Value
            Case "FLC1"

                ' Val reads only leading digits, so "12A" becomes 12 and "A12" becomes 0. The
                ' non-numeric case is reported, but the record is still written with that value.
                Dim NdocFat As Long = Val(RsFatture.Field("NDoc").Value)
                If Not IsNumeric(RsFatture.Field("NDoc").Value) Then
                    CC(StringaReport, "    ***Il numero fattura non può essere alfanumerico")
                End If
                Dim NdocDdt As Long = Val(RsDdt.Field("NDoc").Value)
                If Not IsNumeric(RsDdt.Field("NDoc").Value) Then
                    CC(StringaReport, "    ***Il numero ddt non può essere alfanumerico")
                End If

                ' The FLC1 layout is "01", the record number in 5, the invoice number in 6 and its
                ' yyMMdd date, then the DDT number in 6 and its date. After that come the supplier
                ' code, a space, the account, a blank 15, the destination, a space, the F/N flag,
                ' EUR and 31 spaces.
                StringaFile &= "01"
                StringaFile &= Ge.RiempieDiZeriSx(NRecord, 5)

                StringaFile &= Ge.RiempieDiZeriSx(NdocFat, 6)
                StringaFile &= DataInAAMMGG(RsFatture.Field("DtDoc").Value)

                StringaFile &= Ge.RiempieDiZeriSx(NdocDdt, 6)

                StringaFile &= DataInAAMMGG(RsDdt.Field("DtDoc").Value)


                StringaFile &= Ge.RiempieDiSpaziDxNew(CodFornDdt, 15)
                StringaFile &= " "

                StringaFile &= Ge.RiempieDiSpaziDxNew(ContoFat, 15)

                StringaFile &= Ge.RiempieDiSpaziDxNew("", 15)


                StringaFile &= Ge.RiempieDiSpaziDxNew(CodDestDdt, 15)
                StringaFile &= " "

                StringaFile &= NotaCredito

                StringaFile &= "EUR"
                StringaFile &= Space(25)
                StringaFile &= Space(6)

                StringaFile &= vbCrLf

            Case "FLC2"

                ' FLC2 writes the document numbers as text in 20 characters with four-digit-year
                ' dates, so alphanumeric numbers fit here.
                StringaFile &= "01"
                StringaFile &= Ge.RiempieDiZeriSx(NRecord, 5)

                StringaFile &= Ge.RiempieDiSpaziDxNew(RsFatture.Field("NDoc").Value, 20)
                StringaFile &= DataInAAAAMMGG(RsFatture.Field("DtDoc").Value)

                StringaFile &= Ge.RiempieDiSpaziDxNew(RsDdt.Field("NDoc").Value, 20)
                StringaFile &= DataInAAAAMMGG(RsDdt.Field("DtDoc").Value)

                StringaFile &= Ge.RiempieDiSpaziDxNew(CodFornDdt, 15)
                StringaFile &= " "


                StringaFile &= Ge.RiempieDiSpaziDxNew(ContoFat, 15)

                StringaFile &= Ge.RiempieDiSpaziDxNew("", 15)

                StringaFile &= Ge.RiempieDiSpaziDxNew(CodDestDdt, 15)
                StringaFile &= "1"
                StringaFile &= CodIvaNumero
                StringaFile &= "EUR"
                StringaFile &= vbCrLf

            Case "FLC3"
                ' FLC3 follows FLC2, except that the numbers go through RiempieDiSpaziSxNew, the
                ' account column is blank and the currency slot is 3 spaces.
                StringaFile &= "01"
                StringaFile &= Ge.RiempieDiZeriSx(NRecord, 5)
                StringaFile &= Ge.RiempieDiSpaziSxNew(RsFatture.Field("NDoc").Value, 20)
                StringaFile &= DataInAAAAMMGG(RsFatture.Field("DtDoc").Value)

                StringaFile &= Ge.RiempieDiSpaziSxNew(RsDdt.Field("NDoc").Value, 20)
                StringaFile &= DataInAAAAMMGG(RsDdt.Field("DtDoc").Value)

                StringaFile &= Ge.RiempieDiSpaziDxNew(CodFornDdt, 15)
                StringaFile &= Ge.RiempieDiSpaziDxNew("", 1)

                StringaFile &= Ge.RiempieDiSpaziDxNew("", 15)
                StringaFile &= Ge.RiempieDiSpaziDxNew("", 15)

                StringaFile &= Ge.RiempieDiSpaziDxNew(CodDestDdt, 15)
                StringaFile &= "1"
                StringaFile &= CodIvaNumero
                StringaFile &= Ge.RiempieDiSpaziDxNew("", 3)

                StringaFile &= vbCrLf

            Case "FLC4"

                ' FLC4 keeps the numbers as text in 6 characters; longer ones are reported but not
                ' rejected.
                Dim NdocFat As String = RsFatture.Field("NDoc").Value
                If NdocFat.Length > 6 Then
                    CC(StringaReport, "    N.fattura:" & NdocFat & " troppo lungo per il zenvobex")
                End If
                Dim NdocDdt As String = RsDdt.Field("NDoc").Value
                If NdocDdt.Length > 6 Then
                    CC(StringaReport, "    N.ddt:" & NdocDdt & " troppo lungo per il zenvobex")
                End If

                StringaFile &= "01"
                StringaFile &= Ge.RiempieDiZeriSx(NRecord, 5)

                StringaFile &= Ge.RiempieDiSpaziSxNew(NdocFat, 6)
                StringaFile &= DataInAAAAMMGG(RsFatture.Field("DtDoc").Value)

                StringaFile &= Ge.RiempieDiSpaziSxNew(NdocDdt, 6)
                StringaFile &= DataInAAAAMMGG(RsDdt.Field("DtDoc").Value)

                ' Unlike the other layouts, FLC4 passes the codes to RiempieDiSpaziSxNew and has
                ' no account column.
                StringaFile &= Ge.RiempieDiSpaziSxNew(CodFornDdt, 15)

                StringaFile &= Space(8)
                StringaFile &= Space(23)
                StringaFile &= Ge.RiempieDiSpaziSxNew(CodDestDdt, 15)
                StringaFile &= "1"
                StringaFile &= CodIvaNumero
                StringaFile &= Space(30)

                StringaFile &= vbCrLf


            Case "FLC5"


                Dim NdocFat As Long = Val(RsFatture.Field("NDoc").Value)
                If Not IsNumeric(RsFatture.Field("NDoc").Value) Then
                    CC(StringaReport, "    ***Il numero fattura non può essere alfanumerico")
                End If
                Dim NdocDdt As Long = Val(RsDdt.Field("NDoc").Value)
                If Not IsNumeric(RsDdt.Field("NDoc").Value) Then
                    CC(StringaReport, "    ***Il numero ddt non può essere alfanumerico")
                End If

                ' FLC5 uses record types "10" and "20" instead of "01" and "02". Both its header
                ' and its rows end with the DDT id in 5 digits and a dot, which ties each row to
                ' its header.
                StringaFile &= "10"
                StringaFile &= Ge.RiempieDiZeriSx(NRecord, 5)
                StringaFile &= " "

                StringaFile &= Ge.RiempieDiZeriSx(NdocFat, 6)
                StringaFile &= DataInAAMMGG(RsFatture.Field("DtDoc").Value)

                StringaFile &= Ge.RiempieDiZeriSx(NdocDdt, 6)

                StringaFile &= DataInAAMMGG(RsDdt.Field("DtDoc").Value)


                ' In FLC5 the supplier and destination codes get only 6 characters each.
                StringaFile &= Ge.RiempieDiSpaziDxNew(CodFornDdt, 6)
                StringaFile &= Space(19)

                StringaFile &= Ge.RiempieDiSpaziDxNew(CodDestDdt, 6)

                StringaFile &= Space(59)

                StringaFile &= Ge.RiempieDiZeriSx(ArticoloDDT, 5)
                StringaFile &= "."
                StringaFile &= vbCrLf





        End Select

        RsDdt.Dispose()

    End Sub

    ''' <summary>
    ''' Appends one line record per row of the DDT with id Articolo, in posi order, and a report
    ''' line for each. Quantity, net price after three discounts and their product are written in
    ''' the number format of the current layout. The VAT rate and nature come from codiciiva through
    ''' the row's CodIva, and zero-quantity rows are reported but left out of the file.
    ''' </summary>
    Private Sub LeggeRigheDDT(Articolo As Long, NRecord As Integer, ArticoloDDT As Long, ByRef StringaFile As String, ByRef StringaReport As String)
        Dim Descr As String = ""

        Dim RsRigheDDT As New Recordset

        RsRigheDDT.Open(db, "Select * from Fatture_R where " & Ge.Cw("articolo", "=", Articolo) & " order By posi")
        While Not RsRigheDDT.NoMatch

            Descr = ""
            ' Only the first line of a multi-line description is used. InStr gives the 1-based
            ' position of the first CR LF, so "Bolt" followed by CR LF gives 5, and Mid keeps 4
            ' characters.
            Dim IntLineaDaScrivere As Integer = InStr(RsRigheDDT.Field("Descrizione").Value, vbCrLf)
            If IntLineaDaScrivere <> 0 Then
                Descr = Mid(RsRigheDDT.Field("Descrizione").Value, 1, IntLineaDaScrivere - 1)
            Else
                Descr = RsRigheDDT.Field("Descrizione").Value
            End If


            CC(StringaReport, "        Codice:" + RsRigheDDT.Field("CodiceRiga").Value + " Descrizione:" + Descr + " Quantità:" + RsRigheDDT.Field("Quantita").Value.ToString + " Importo:" + RsRigheDDT.Field("Importo").Value.ToString)

            ' Longer units are reported here; FLC3 and FLC5 cut them to 2 characters, and the
            ' other layouts hand them to the 2-wide padding call.
            Dim um As String = RsRigheDDT.Field("um").Value
            If um.Length > 2 Then
                CC(StringaReport, "            ***unità di misura lunghezza massima 2 caratteri")
            End If



            Dim CodiceArtCliente As String
            ' CodPrCli is used when it is not empty, and CodiceRiga otherwise.
            If RsRigheDDT.Field("CodPrCli").Value <> "" Then
                CodiceArtCliente = RsRigheDDT.Field("CodPrCli").Value
            Else
                CodiceArtCliente = RsRigheDDT.Field("CodiceRiga").Value
            End If
            ' With the flag set, codes shorter than 15 characters are right-aligned by leading
            ' spaces, as for the header codes.
            If AllDXCodArtZenvoBex.Value = True And Len(CodiceArtCliente) < 15 Then
                CodiceArtCliente = Space(15 - Len(CodiceArtCliente)) & CodiceArtCliente
            End If

            If CodiceArtCliente = "" Then
                CC(StringaReport, "            ***codice dell'articolo consegnato (referenza) MANCANTE")

            End If

            Dim Qta As Decimal = RsRigheDDT.Field("Quantita").Value
            ' A zero quantity skips the rest of the row through Prossima, which still moves on to
            ' the next record.
            If Qta = 0 Then
                CC(StringaReport, "        ***la riga viene esclusa in quanto la quantità è uguale a zero")
                GoTo Prossima

            End If

            ' The net price applies the three discounts one after another rather than summing
            ' them.
            Dim PrezzoNetto As String = CalcoloPrezzoNetto(RsRigheDDT.Field("Prezzo").Value, RsRigheDDT.Field("Sc1").Value, RsRigheDDT.Field("Sc2").Value, RsRigheDDT.Field("Sc3").Value)

            ' The line amount is recomputed as quantity times net price, and the stored Importo
            ' appears only in the report. Example: 3 at 85.5 gives 256.5.
            Dim ImportoTotRiga As Decimal = Qta * PrezzoNetto


            Dim PercIva As Decimal = db.RicTabN("codiciiva", "perc", "cod", RsRigheDDT.Field("CodIva").Value)
            Dim Nat As String = db.RicTabN("codiciiva", "natura", "cod", RsRigheDDT.Field("CodIva").Value)
            Dim SogIva As String = ""
            ' SogIva, which FLC4 writes as is, is a space for a taxed row, "1" for a zero rate
            ' with nature N1 and "2" for any other zero-rate nature. FLC5 sets its own value
            ' further down.
            If PercIva <> 0 Then
                SogIva = " "
            Else
                If Nat = "N1" Then
                    SogIva = "1"
                Else
                    SogIva = "2"
                End If

            End If


            Select Case TipoZenvobex.Value
                Case "FLC1"

                    ' FLC1 takes the description in 30 characters and writes numbers as scaled
                    ' integers: quantity with 2 decimals, price and amount with 3. Example:
                    ' quantity 2.5 goes out as 250 in 7 digits, and a net price of 85.5 as 85500
                    ' in 9.
                    If Descr.Length > 30 Then
                        Descr = Descr.Substring(0, 30)
                    End If
                    ' Qta * 100 differs from its integer part when there are more than two
                    ' decimals, so 1.255 gives 125.5; this is reported before Arrotonda is
                    ' applied.
                    If Qta * 100 <> Int(Qta * 100) Then
                        CC(StringaReport, "           ***quantità con troppi decimali: verra arrotondata a 2 decimali")

                    End If
                    Qta = Arrotonda(Qta, 2, 3)
                    PrezzoNetto = Arrotonda(PrezzoNetto, 3, 3)
                    ImportoTotRiga = Arrotonda(ImportoTotRiga, 3, 3)


                    ' The FLC1 row widths add up to 128 characters.
                    StringaFile &= "02"
                    StringaFile &= Ge.RiempieDiZeriSx(NRecord, 5)
                    StringaFile &= Ge.RiempieDiSpaziDxNew(CodiceArtCliente, 15)
                    StringaFile &= Ge.RiempieDiSpaziDxNew(Descr, 30)
                    StringaFile &= Ge.RiempieDiSpaziDxNew(Um, 2)

                    StringaFile &= Ge.RiempieDiZeriSx(Qta * 100, 7)
                    StringaFile &= Ge.RiempieDiZeriSx(PrezzoNetto * 1000, 9)
                    StringaFile &= Ge.RiempieDiZeriSx(ImportoTotRiga * 1000, 9)
                    StringaFile &= Space(4)
                    ' Here the exemption flag is "1" for any zero rate, whatever the nature.
                    If PercIva <> 0 Then
                        StringaFile &= " "
                    Else
                        StringaFile &= "1"
                    End If
                    StringaFile &= Ge.RiempieDiZeriSx(PercIva, 2)
                    StringaFile &= " "
                    StringaFile &= "1"
                    StringaFile &= "000000"


                    StringaFile &= Space(2)

                    StringaFile &= "1"
                    StringaFile &= " "
                    StringaFile &= " "

                    StringaFile &= "00000"
                    StringaFile &= " "
                    StringaFile &= " "

                    StringaFile &= "0000000"

                    StringaFile &= Space(3)
                    StringaFile &= Space(6)
                    StringaFile &= Space(6)


                    StringaFile &= vbCrLf


                Case "FLC2"

                    ' FLC2 writes numbers as text with a decimal point rather than as scaled
                    ' integers, placed in fields of 10, 11 and 9 characters.
                    If Descr.Length > 50 Then
                        Descr = Descr.Substring(0, 50)
                    End If

                    Dim SQty As String = ""
                    Dim SPNet As String = ""
                    Dim SImp As String = ""
                    ' Format uses the current culture's decimal separator, so any comma is
                    ' replaced with a point; a quantity of 2.5 formatted as "2,500" is written as
                    ' "2.500".
                    SQty = Format(Arrotonda(Qta, 3, 3), "0.000")
                    SQty = SQty.Replace(",", ".")
                    SPNet = Format(Arrotonda(PrezzoNetto, 4, 3), "0.0000")
                    SPNet = SPNet.Replace(",", ".")
                    SImp = Format(Arrotonda(ImportoTotRiga, 2, 3), "0.00")
                    SImp = SImp.Replace(",", ".")


                    ' The FLC2 row widths add up to 203 characters.
                    StringaFile &= "02"
                    StringaFile &= Ge.RiempieDiZeriSx(NRecord, 5)
                    StringaFile &= Ge.RiempieDiSpaziDxNew(CodiceArtCliente, 30)
                    StringaFile &= Ge.RiempieDiSpaziDxNew(Descr, 50)
                    StringaFile &= Ge.RiempieDiSpaziDxNew(Um, 2)

                    StringaFile &= Ge.RiempieDiSpaziSxNew(SQty, 10)

                    StringaFile &= Ge.RiempieDiSpaziSxNew(SPNet, 11)
                    StringaFile &= Ge.RiempieDiSpaziSxNew(SImp, 9)
                    StringaFile &= Space(7)
                    StringaFile &= Ge.RiempieDiSpaziSxNew(Nat, 7)


                    StringaFile &= Ge.RiempieDiZeriSx(PercIva, 3)
                    StringaFile &= " "
                    StringaFile &= "1"
                    StringaFile &= "000000000"

                    StringaFile &= "  "
                    StringaFile &= "1"
                    StringaFile &= " "
                    StringaFile &= " "
                    StringaFile &= "000000.0000"
                    StringaFile &= " "
                    StringaFile &= " "
                    StringaFile &= Space(8)
                    StringaFile &= Space(30)


                    StringaFile &= vbCrLf

                Case "FLC3"

                    ' FLC3 scales to integers: quantity ×1000 in 10 digits, price ×10000 in 11,
                    ' amount ×100 in 9 and rate ×10 in 3, so a rate of 22 becomes 220. Its row
                    ' widths total 245 characters.
                    If Descr.Length > 50 Then
                        Descr = Descr.Substring(0, 50)
                    End If
                    If Um.Length > 2 Then
                        Um = Um.Substring(0, 2)
                    End If

                    StringaFile &= "02"
                    StringaFile &= Ge.RiempieDiZeriSx(NRecord, 5)
                    StringaFile &= Ge.RiempieDiSpaziDxNew(CodiceArtCliente, 30)
                    StringaFile &= Ge.RiempieDiSpaziDxNew(Descr, 50)
                    StringaFile &= Ge.RiempieDiSpaziDxNew(Um, 2)

                    StringaFile &= Ge.RiempieDiZeriSx(Qta * 1000, 10)

                    StringaFile &= Ge.RiempieDiZeriSx(PrezzoNetto * 10000, 11)
                    StringaFile &= Ge.RiempieDiZeriSx(ImportoTotRiga * 100, 9)
                    StringaFile &= Space(7)
                    StringaFile &= Ge.RiempieDiSpaziDxNew(Nat, 7)


                    StringaFile &= Ge.RiempieDiZeriSx(PercIva * 10, 3)
                    StringaFile &= " "
                    StringaFile &= "1"
                    StringaFile &= Space(9) 'Aliquota Iva non esente #000000.00
                    StringaFile &= Space(2)
                    StringaFile &= Space(1)
                    StringaFile &= Space(1)
                    StringaFile &= Space(1)
                    StringaFile &= Space(11) 'Codice fiscale Abbuoni
                    StringaFile &= Space(1)
                    StringaFile &= Space(1)
                    StringaFile &= Space(8) 'Data IVA
                    StringaFile &= Space(30) 'Barcode
                    StringaFile &= Space(7) 'Prezzo unitario acquisto
                    StringaFile &= Space(20) 'Codice alternativo
                    StringaFile &= Space(8) 'Data documento
                    StringaFile &= Space(7) 'qta stampa
                    StringaFile &= vbCrLf
                Case "FLC4"

                    ' The FLC4 row widths total 128. Quantity is scaled ×100, price ×10000 and
                    ' amount ×100, and each is zero-padded before being placed in its field.
                    If Descr.Length > 30 Then
                        Descr = Descr.Substring(0, 30)
                    End If

                    Dim PrezzoNetto9_2 As String = ""
                    Dim PrezzoNetto13_4 As String = ""
                    Dim ImportoTot15_2 As String = ""
                    ' PrezzoNetto9_2 holds the scaled quantity and fills the quantity column.
                    PrezzoNetto9_2 = Ge.RiempieDiZeriSx(Qta * 100, 7)
                    PrezzoNetto13_4 = Ge.RiempieDiZeriSx(PrezzoNetto * 10000, 9)
                    ImportoTot15_2 = Ge.RiempieDiZeriSx(ImportoTotRiga * 100, 9)


                    StringaFile &= "02"
                    StringaFile &= Ge.RiempieDiZeriSx(NRecord, 5)
                    StringaFile &= Ge.RiempieDiSpaziDxNew(CodiceArtCliente, 15)

                    StringaFile &= Ge.RiempieDiSpaziDxNew(Descr, 30)
                    StringaFile &= Ge.RiempieDiSpaziDxNew(Um, 2)

                    StringaFile &= Ge.RiempieDiSpaziSxNew(PrezzoNetto9_2, 7)


                    StringaFile &= Ge.RiempieDiSpaziSxNew(PrezzoNetto13_4, 9)
                    StringaFile &= Ge.RiempieDiSpaziSxNew(ImportoTot15_2, 9)
                    StringaFile &= Space(4)
                    StringaFile &= SogIva
                    StringaFile &= Ge.RiempieDiZeriSx(PercIva, 2)
                    StringaFile &= " "
                    StringaFile &= "1"
                    StringaFile &= Space(17)
                    StringaFile &= " "
                    StringaFile &= Space(22)

                    StringaFile &= vbCrLf

                Case "FLC5"

                    If Descr.Length > 30 Then
                        Descr = Descr.Substring(0, 30)
                    End If
                    If Um.Length > 2 Then
                        Um = Um.Substring(0, 2)
                    End If

                    ' In FLC5 a taxed row writes a blank flag and its rate in 2 digits. A
                    ' zero-rate row writes two spaces for the rate and, after the second test
                    ' below, "1" for nature N4 and "2" for any other nature.
                    Dim AliqIvaX As String = ""
                    If PercIva <> 0 Then
                        SogIva = " "
                        AliqIvaX = Ge.RiempieDiZeriSx(PercIva, 2)
                    Else
                        If Nat = "N4" Then
                            SogIva = "1"
                            AliqIvaX = "  "
                        ElseIf Nat = "N2" Then
                            SogIva = "2"
                            AliqIvaX = "  "
                        Else
                            SogIva = "3"
                            AliqIvaX = "  "
                        End If

                        If Nat = "N4" Then
                            SogIva = "1"
                        Else
                            SogIva = "2"
                        End If

                    End If


                    ' The FLC5 row widths total 128, ending with the DDT id and a dot as in its
                    ' header.
                    StringaFile &= "20"
                    StringaFile &= Ge.RiempieDiZeriSx(NRecord, 5)

                    StringaFile &= Ge.RiempieDiSpaziDxNew(CodiceArtCliente, 15)
                    StringaFile &= Ge.RiempieDiSpaziDxNew(Descr, 30)
                    StringaFile &= Ge.RiempieDiSpaziDxNew(Um, 2)

                    ' Quantity ×1000, price ×1000 and amount ×100, each in 9 digits.
                    StringaFile &= Ge.RiempieDiZeriSx(Qta * 1000, 9)

                    StringaFile &= Ge.RiempieDiZeriSx(PrezzoNetto * 1000, 9)

                    StringaFile &= Ge.RiempieDiZeriSx(ImportoTotRiga * 100, 9)

                    StringaFile &= "0000"
                    StringaFile &= SogIva
                    StringaFile &= AliqIvaX
                    StringaFile &= "1"
                    StringaFile &= " "
                    StringaFile &= Space(13)
                    StringaFile &= " "
                    StringaFile &= "00000"
                    StringaFile &= "00000"
                    StringaFile &= Space(8)
                    StringaFile &= Ge.RiempieDiZeriSx(ArticoloDDT, 5)
                    StringaFile &= "."
                    StringaFile &= vbCrLf
            End Select
Prossima:


            RsRigheDDT.MoveNext()
        End While

        RsRigheDDT.Dispose()
    End Sub

    ''' <summary>
    ''' Builds a two-digit year by subtracting 2000, so 2031 gives 31, then adds month and day, each
    ''' passed to RiempieDiZeriSx with width 2. FLC1, FLC5 and the file name use it.
    ''' </summary>
    Private Function DataInAAMMGG(Dt As Date) As String
        Return Ge.RiempieDiZeriSx(Dt.Year - 2000, 2) & Ge.RiempieDiZeriSx(Dt.Month, 2) & Ge.RiempieDiZeriSx(Dt.Day, 2)
    End Function

    ''' <summary>
    ''' Same as DataInAAMMGG but with the full year in 4 digits, for FLC2, FLC3 and FLC4.
    ''' </summary>
    Private Function DataInAAAAMMGG(Dt As Date) As String
        Dim Data As String
        Data = Ge.RiempieDiZeriSx(Dt.Year, 4) & Ge.RiempieDiZeriSx(Dt.Month, 2) & Ge.RiempieDiZeriSx(Dt.Day, 2)
        Return Ge.RiempieDiZeriSx(Dt.Year, 4) & Ge.RiempieDiZeriSx(Dt.Month, 2) & Ge.RiempieDiZeriSx(Dt.Day, 2)
    End Function

    ''' <summary>
    ''' Each discount is a percentage of the already discounted price. Example: 100 with 10, 5 and 0
    ''' gives 90, then 85.5, then 85.5, rather than the 85 a summed 15% would give.
    ''' </summary>
    Private Function CalcoloPrezzoNetto(Prezzo As Decimal, sc1 As Decimal, sc2 As Decimal, sc3 As Decimal) As Decimal
        Dim PrezzoScontato As Decimal
        PrezzoScontato = Prezzo - (Prezzo * sc1 / 100)
        PrezzoScontato = PrezzoScontato - (PrezzoScontato * sc2 / 100)
        PrezzoScontato = PrezzoScontato - (PrezzoScontato * sc3 / 100)
        Return PrezzoScontato
    End Function
    Private Sub Cartella_TextChanged(sender As Object, e As EventArgs) Handles Cartella.TextChanged

    End Sub
    ''' <summary>
    ''' Browsing starts at C:\ whatever the current folder is, and a chosen folder is shown and
    ''' saved at once.
    ''' </summary>
    Private Sub SfogliaCart_Click(sender As Object, e As EventArgs) Handles SfogliaCart.Click


        Dim S As String = Ge.SfogliaCartelle("C:\")

        If S = "" Then Exit Sub
        Cartella.Text = S
        Ge.WriteINIfile(db, "ImpostazioniVarie", "CartellaZenvoBex", Cartella.Text)
    End Sub
    ''' <summary>
    ''' Whatever is typed is saved on leaving the field, even a folder that does not exist;
    ''' PConferma_Click checks existence.
    ''' </summary>
    Private Sub Cartella_LostFocus(sender As Object, e As EventArgs) Handles Cartella.LostFocus

        Ge.WriteINIfile(db, "ImpostazioniVarie", "CartellaZenvoBex", Cartella.Text)
    End Sub
    ''' <summary>
    ''' Builds the same name as TipoDoc_Trovato, so both places must change together.
    ''' </summary>
    Private Sub TipoZenvobex_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles TipoZenvobex.Trovato

        NomeFile.Value = "Zenvobex_" + TipoZenvobex.Value + "_" + TipoDoc.Value + "_" + Conto.Value _
                        + "_" + DataInAAMMGG(DaData.Value) _
                        + "_" + DataInAAMMGG(AaData.Value) + ".txt"


    End Sub


    ''' <summary>
    ''' When the flag has changed on leaving the field, the user may store it as the default that
    ''' Load reads back, and Val keeps it numeric.
    ''' </summary>
    Private Sub AllDXCodArtZenvoBex_zLeave(Valore As Object, ValorePrec As Object) Handles AllDXCodArtZenvoBex.zLeave
        If ValorePrec <> Valore Then
            If MsgBox("Salvo AllDXCodArtZenvoBex = " & Valore.ToString() & " come valore preimpostato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then
                Ge.WriteINIfile(db, "ZenvoBex", "AllDXCodArtZenvoBex", Val(Valore))

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the handler above, for the flag that right-aligns the supplier and destination codes
    ''' in headers.
    ''' </summary>
    Private Sub AllDXPuntoConsZenvoBex_zLeave(Valore As Object, ValorePrec As Object) Handles AllDXPuntoConsZenvoBex.zLeave
        If ValorePrec <> Valore Then
            If MsgBox("Salvo AllDXPuntoConsZenvoBex = " & Valore.ToString() & " come valore preimpostato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then
                Ge.WriteINIfile(db, "ZenvoBex", "AllDXPuntoConsZenvoBex", Val(Valore))

            End If
        End If
    End Sub
End Class
