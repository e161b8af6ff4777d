' Exports invoice data to a fixed-layout text file in one of five record layouts, FLC1 to FLC5,
' chosen by TipoZenvobex. On load the form opens the database and fills its controls from stored
' settings. The Trovato handlers keep the date range, CFP and output file name in step with the
' chosen year, document type and layout. PConferma_Click checks the selections and queries the
' invoices of the chosen type, customer and date range. For each invoice it collects the distinct
' DDT references found in FATTURE_R, then calls LeggeDDT_e_creaTestata and LeggeRigheDDT for each
' one; these append a header record and one record per line to a single string passed ByRef.
' Report text is passed along with every message to CC and is handed to SalvaReport once the file
' has been written.
Imports MdbSQL.Mdb
Imports MdbSQL.Recordset
Imports MdbSQL.Recordset.Db
Imports System.IO
Imports GeneralCls.GeneralCls
Imports MdbSQL.Mengine
Imports MdbSQL
Imports Extensions
Imports Utility
Public Class EsportaDocumenti
    Const Tabe = "Articoli"
    ''' <summary>
    ''' Passed to db.Open in the Load handler, together with the connection string.
    ''' </summary>
    Dim EN As New Mengine
    Dim db As New MdbSQL.Mdb
    Dim Ge As New GeneralCls.GeneralCls

    ''' <summary>
    ''' The logger is shared by every instance and is taken from LOGGERINIT.myLogger when the class
    ''' is initialised.
    ''' </summary>
    Private Shared mylogger As Extensions.Logger = LOGGERINIT.myLogger

    ''' <summary>
    ''' The connection must be opened first, because every setting read below goes through it.
    ''' </summary>
    Private Sub EsportaDocumenti_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


        db.Open(EN, DbDitta.StrConn, Start, Me)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        ' Selects the year whose predef column is -1. When AnnoX's Trovato event fires, that year
        ' sets the full date range.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        TipoZenvobex.Value = Ge.ReadINIfile(db, "Zenvobex", "TipoZenvobex", "")
        TipoDoc.Value = Ge.ReadINIfile(db, "Zenvobex", "TipoDoc", "")
        ' Val turns a missing setting ("") into 0. Both alignment options therefore start off when
        ' nothing has been saved.
        AllDXCodArtZenvoBex.Value = Val(Ge.ReadINIfile(db, "Zenvobex", "AllDXCodArtZenvoBex", ""))
        AllDXPuntoConsZenvoBex.Value = Val(Ge.ReadINIfile(db, "Zenvobex", "AllDXPuntoConsZenvoBex", ""))

        ' Used only when no document type was saved for this export; it falls back to the document
        ' type marked as default.
        If TipoDoc.Value = "" Then TipoDoc.Value = db.RicTabN("tipifatture", "cod", "predef", -1)

        Cartella.Text = Ge.ReadINIfile(db, "ImpostazioniVarie", "CartellaZenvoBex", "")
        ' When no folder has been saved, the user's Documents folder is used instead.
        If Cartella.Text = "" Then Cartella.Text = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        InfoLicN1.Visible = False
        ' InfoLicN1 is hidden first and shown only on the paths below. PConferma_Click reads its
        ' Visible flag to refuse the export. A Gold, Platinum or Professional licence is required,
        ' and Full is then checked on top of it.
        If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Gold) And Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Platinum) And Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Professional) Then
            VisualizzInfoLicSeNonCeNessunaLicenza(InfoLicN1)
        Else
            If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Full) Then
                InfoLicN1.zText = "Per utilizzare il ZENVOBEX occorre il pacchetto FULL"
                InfoLicN1.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Closes the connection opened in the Load handler.
    ''' </summary>
    Private Sub EsportaDocumenti_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub

    ''' <summary>
    ''' Sets the range to the whole selected year (1 January to 31 December). It then calls
    ''' TipoDoc_Trovato so that CFP and the file name reflect the new dates.
    ''' </summary>
    Private Sub AnnoX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles AnnoX.Trovato
        DaData.Value = New Date(AnnoX.Value, 1, 1)
        AaData.Value = New Date(AnnoX.Value, 12, 31)
        TipoDoc_Trovato(0, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Reads CFP for the selected document type from TIPIFATTURE, then rebuilds NomeFile from the
    ''' type, the document, the account and both dates, each written in six digits.
    ''' </summary>
    Private Sub TipoDoc_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles TipoDoc.Trovato
        Dim L$
        Dim ok As Boolean
        L = db.RicTabN("TIPIFATTURE", "TipoLogiaDoc", "COD", TipoDoc.Value)
        ' True only for the six customer or supplier DDT, order and offer typologies.
        ok = L = "c-DDT" Or L = "c-ORD" Or L = "c-OFF" Or L = "f-DDT" Or L = "f-ORD" Or L = "f-OFF"
        CFP.Value = db.RicTabN("TIPIFATTURE", "CFP", "COD", TipoDoc.Value)
        ' Example: type FLC1, document FT, account C001, year 2024 gives
        ' "Zenvobex_FLC1_FT_C001_240101_241231.txt".
        NomeFile.Value = "Zenvobex_" + TipoZenvobex.Value + "_" + TipoDoc.Value + "_" + Conto.Value + "_" + DataInAAMMGG(CDate(DaData.Value)) + "_" + DataInAAMMGG(CDate(AaData.Value)) + ".txt"

    End Sub

    Private Sub CFP_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CFP.Trovato
        CFPTrovato(CFP.Value, Conto, True)
    End Sub

    Private Sub Sfoglia_Click(sender As System.Object, e As System.EventArgs)
        Dim S$
        S = Ge.SfogliaCartelle(Cartella.Text, "")
        ' Stores the parent directory of the folder that was picked, not the folder itself.
        If S <> "" Then Ge.WriteINIfile(db, "ImpostazioniVarie", "CartellaZenvoBex", IO.Path.GetDirectoryName(S))
    End Sub

    ''' <summary>
    ''' Runs the whole export. It validates the input, builds the file text and the report invoice
    ''' by invoice, asks before overwriting an existing file, writes the file, optionally opens it,
    ''' and finally saves the report.
    ''' </summary>
    Private Sub PConferma_Click(sender As System.Object, e As System.EventArgs) Handles PConferma.Click
        Dim S As String, ConAna As String
        Dim I As Integer
        Dim Nf$, NomeFileS$
        Dim Report As String, nPezzi As Integer, Pezzi() As Long

        ' The checks are nested, so only the first missing selection is reported: format type,
        ' then document type, then customer.
        If TipoZenvobex.Value = "" Then
            MsgBox("Selezionare Tipo Zenvobex", vbInformation)
            Exit Sub
        Else
            If TipoDoc.Value = "" Then
                MsgBox("Selezionare un Tipo documento", vbInformation)
                Exit Sub
            Else
                If Conto.Value = "" Then
                    MsgBox("Selezionare un cliente", vbInformation)
                    Exit Sub
                End If
            End If
        End If

        If Not Ge.EsisteCartella(Cartella.Text) Then
            MsgBox("La cartella di destinazione non esiste", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        Track("", DbDitta, "ZenvoBex>PConferma_Click", OperazioneTracciatura.Uscita)
        ' InfoLicN1 was made visible in the Load handler when the required licence is missing.
        If InfoLicN1.Visible Then
            MsgBox("Per generare il FILECONAD occorre il pacchetto FULL", vbInformation)
            Exit Sub
        End If

        ' The supplier code is looked up in anagrafiche by CFP and account. LeggeDDT_e_creaTestata
        ' repeats the same lookup for each DDT, so an empty value here stops the export before any
        ' record is built.
        ConAna = db.RicTabN("anagrafiche", "CodForn", "CFP", CFP.Value, "COD", Conto.Value)
        If ConAna = "" Then
            MsgBox("In anagrafica cliente manca il codice fornitore", vbInformation)
            Exit Sub
        End If

        ' S collects the exported file text and Report collects the log. Both are filled ByRef by
        ' the helper methods.
        S = ""
        Report = ""
        CC(Report, "Report creazione ZENVOBEX " + TipoZenvobex.Value)
        CC(Report, "Tipo documento " + TipoDoc.Value)
        CC(Report, "Cliente " + CFP.Value + Conto.Value)
        CC(Report, " fatture dal " + Ge.DtToString(DaData.Value) + " al " + Ge.DtToString(AaData.Value))
        Me.Cursor = Cursors.WaitCursor

        I = 0
        Dim TR As String
        Dim TF As Boolean = False
        Dim RsT As New MdbSQL.Recordset
        ' The query starts with Where 1=1 so that every filter can be appended with the same " And
        ' " prefix. Rows are ordered by Nprot and then Est.
        TR = "SELECT Articoli.*, Fatture.* From Articoli INNER Join Fatture ON Articoli.Articolo = Fatture.Articolo Where 1=1 "
        TR = TR + " And " + Ge.Cw("Fatture.tipodoc", "=", TipoDoc.Value)
        TR = TR + " And " + Ge.Cw("Articoli.cfp", "=", CFP.Value)
        TR = TR + " And " + Ge.Cw("Articoli.conto", "=", Conto.Value)
        TR = TR + " And " + Ge.Cw("Articoli.dt", ">=", DaData.Value)
        TR = TR + " And " + Ge.Cw("Articoli.dt", "<=", AaData.Value)
        TR = TR + " Order by Articoli.Nprot,Articoli.Est"
        RsT.Open(db, TR, False,,,, False)
        While Not RsT.NoMatch
            ' Pezzi is rebuilt for each invoice. Index 0 is left unused, and slots 1 to nPezzi
            ' hold the DDT ids in the order they first appear.
            nPezzi = 0
            ReDim Pezzi(0)
            TF = True
            Dim rstDDT As New MdbSQL.Recordset
            ' Reads the lines of the current invoice in posi order and looks only at the DDT each
            ' line refers to.
            rstDDT.Open(db, "select * from FATTURE_R where " + Ge.Cw("articolo", "=", RsT.Field("Articolo").Value) + " order By posi",,,,, False)
            While Not rstDDT.NoMatch
                ' A zero ArtDdtFat means the line has no DDT reference and is ignored.
                If rstDDT.Field("ArtDdtFat").Value <> 0 Then
                    For K As Integer = 1 To Pezzi.Length - 1
                        ' Skips ids already stored, so each DDT is exported once per invoice. For
                        ' example, lines referring to 7, 0, 7 and 9 give Pezzi(1)=7, Pezzi(2)=9
                        ' and nPezzi=2.
                        If Pezzi(K) = rstDDT.Field("ArtDdtFat").Value Then GoTo Avanti
                    Next
                    nPezzi += 1
                    ReDim Preserve Pezzi(nPezzi)
                    Pezzi(nPezzi) = rstDDT.Field("ArtDdtFat").Value
                End If
Avanti:
                ' The GoTo lands here, so MoveNext still runs for duplicates; without it the loop
                ' would not advance.
                rstDDT.MoveNext()
            End While
            rstDDT.Dispose()
            If nPezzi > 0 Then
                CC(Report, "-----------------------------------------------------------------------------------------")
                CC(Report, "FATTURA n." + RsT.Field("Ndoc").Value + " del " + Ge.DtToString(RsT.Field("Dtdoc").Value))

                If TipoZenvobex.Value <> "FLC1" Then I += 1
                For K As Integer = 1 To Pezzi.Count - 1
                    If TipoZenvobex.Value = "FLC1" Then I = I + 1
                    ' The header must be built before the lines: both append to S, and the record
                    ' order in the file follows the call order.
                    LeggeDDT_e_creaTestata(RsT, Pezzi(K), I, S, Report)
                    LeggeRigheDDT(Pezzi(K), I, Pezzi(K), S, Report)
                Next
            Else
                ' An invoice with no DDT references adds nothing to the file; it is only recorded
                ' in the report.
                CC(Report, "     *** La fattura n." + RsT.Field("Ndoc").Value + " del " + Ge.DtToString(RsT.Field("Dtdoc").Value) + " non risulta riferita ad alcun DDT")
            End If
            CC(Report, "-----------------------------------------------------------------------------------------")

            RsT.MoveNext()
        End While
        RsT.Dispose()
        ' TF becomes True as soon as one invoice row is read, so this message appears only when
        ' the query returned nothing.
        If Not TF Then
            CC(Report, "Nessuna fattura trovata")
        End If

        Nf = ""
        Nf = NomeFile.Value

        Me.Cursor = Cursors.Default
        ' The name comes from NomeFile as it stands at this point. It is last rebuilt by
        ' TipoDoc_Trovato or TipoZenvobex_Trovato, not here.
        NomeFileS = Cartella.Text + "\" + Nf
        ' If the user declines the overwrite, the method returns before the report is saved, and
        ' the built text is discarded.
        If Ge.EsisteFile(NomeFileS) Then
            If MsgBox("Il file " + NomeFileS + " esiste già:" + vbCrLf + "lo sostituisco", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If
        Try
            ' WriteAllText without an encoding argument writes UTF-8 with no byte order mark.
            File.WriteAllText(NomeFileS, S)
        Catch ex As Exception
            MsgBox("Impossibile scrivere il file " + NomeFileS + vbCrLf + ex.Message, vbCritical)
            Exit Sub
        End Try
        ' Opens the new file with Execute only when AproFile is checked.
        If AproFile.Value = True Then
            GeneralCls.GeneralCls.Execute(NomeFileS)
        End If
        CC(Report, "")
        CC(Report, "FILECONAD creato in " + vbCrLf + NomeFileS)
        ' Reached only after a successful write. Every earlier exit leaves the report unsaved.
        SalvaReport(Report, "Report Zenvobex", True)
    End Sub


    ''' <summary>
    ''' Writes one header record for the DDT with id ArticoloDDT. The invoice fields come from
    ''' RsFatture, which is the current row of the caller's invoice query. NRecord is the
    ''' progressive chosen by the caller. The layout depends on TipoZenvobex, and warnings are
    ''' passed to CC along with StringaReport.
    ''' </summary>
    Private Sub LeggeDDT_e_creaTestata(RsFatture As MdbSQL.Recordset, ArticoloDDT As Long, NRecord As Integer, ByRef StringaFile As String, ByRef StringaReport As String)
        Dim TR As String
        Dim RsDDT As New MdbSQL.Recordset
        ' The DDT is read again by its own Articolo id so that its Ndoc, DtDoc and CodDest are
        ' available; the invoice row holds only the invoice values.
        TR = "SELECT Articoli.*, Fatture.* From Articoli INNER Join Fatture ON Articoli.Articolo = Fatture.Articolo Where " + Ge.Cw("Articoli.Articolo", "=", ArticoloDDT)
        RsDDT.Open(db, TR,,,,, False)
        ' When the DDT is missing, no header is appended for it, but the caller still goes on to
        ' LeggeRigheDDT for the same id.
        If RsDDT.NoMatch Then
            MsgBox("impossibile trovare il DDT registrazione n." + ArticoloDDT.ToString + vbCrLf + TR, vbCritical)
            RsDDT.Dispose()
            Exit Sub
        End If
        CC(StringaReport, "    DDT n." + RsDDT.Field("Ndoc").Value + " del " + RsDDT.Field("DtDoc").Value)

        ' This is the same anagrafiche lookup as in PConferma_Click, keyed on the invoice's CFP
        ' and account.
        Dim Conad As String = db.RicTabN("anagrafiche", "CodForn", "CFP", RsFatture.Field("CFP").Value, "COD", RsFatture.Field("conto").Value)

        Dim Dest As String = RsDDT.Field("CodDest").Value
        Dim Cod As String = RsFatture.Field("conto").Value
        CC(StringaReport, "    Cod.zenvobex:" + Conad + "    Destinazione: " + Dest)

        ' With the option on, both codes are right-aligned in 15 columns with leading spaces. For
        ' example, "AB12" becomes 11 spaces followed by "AB12".
        If AllDXPuntoConsZenvoBex.Value = True Then
            If Len(Conad) < 15 Then Conad = Space(15 - Len(Conad)) + Conad
            If Len(Dest) < 15 Then Dest = Space(15 - Len(Dest)) + Dest
        End If

        Dim Nfat As String = ""
        ' notavar "1" gives Nfat "N" and aFl2 "C"; any other value gives "F" for both. Nfat is
        ' used only by FLC1, and aFl2 by FLC2 to FLC4.
        If RsFatture.Field("notavar").Value <> "1" Then
            Nfat = "F"
        Else
            Nfat = "N"
        End If

        Dim aFl2 As String = ""
        If RsFatture.Field("notavar").Value <> "1" Then
            aFl2 = "F"
        Else
            aFl2 = "C"
        End If

        ' FLC1 and FLC5 need numeric document numbers and six-digit dates. FLC2, FLC3 and FLC4
        ' pass the numbers as text and use eight-digit dates.
        Select Case TipoZenvobex.Value
            Case "FLC1"
                Dim NFatXml%
                Dim NFatels%

                ' Val keeps only the leading digits, so "12A" gives 12. Such a number is still
                ' written, and the report gets a warning.
                NFatXml = Val(RsFatture.Field("NDoc").Value)
                If IsNumeric(RsFatture.Field("NDoc").Value) = False Then
                    Dim f As String = "    ***Il numero fattura non può essere alfanumerico"
                    CC(StringaReport, f)
                End If
                NFatels = Val(RsDDT.Field("NDoc").Value)
                If IsNumeric(RsDDT.Field("NDoc").Value) = False Then
                    Dim f As String = "    ***Il numero ddt non può essere alfanumerico"
                    CC(StringaReport, f)
                End If

                ' The fields are concatenated in the order given by the numbered column comments.
                ' Each record ends with CR LF.
                StringaFile = StringaFile + "01"                                        '1)sottoportale
                StringaFile = StringaFile + Ge.RiempieDiZeriSx(NRecord, 5)              '2)progressivo record
                StringaFile = StringaFile + Ge.RiempieDiZeriSx(NFatXml, 6)              '3)numero fattura
                StringaFile = StringaFile + DataInAAMMGG(RsFatture.Field("DtDoc").Value)     '4)data fattura
                StringaFile = StringaFile + Ge.RiempieDiZeriSx(NFatels, 6)              '5)Numero fatturato
                StringaFile = StringaFile + DataInAAMMGG(RsDDT.Field("DtDoc").Value)         '6)Data fatturato
                StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(Conad, 15)              '7)Cod.Fornitore Centrale
                StringaFile = StringaFile + " "                                         '8)Flag tip.forn.centrale
                StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(Cod, 15)              '9)Codice cliente
                StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew("", 15)             '10)Cod. Listino cliente
                StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(Dest, 15)             '11)Cod.Punto Consegna
                StringaFile = StringaFile + " "                                         '12)Reserved
                StringaFile = StringaFile + Nfat                                        '13)Flag Nota versamento
                StringaFile = StringaFile + "EUR"                                       '14)Codice Valuta
                StringaFile = StringaFile + Space(25)                                   '15)Reserved
                StringaFile = StringaFile + Space(6)                                    '16)Reserved
                StringaFile = StringaFile + Chr(13) + Chr(10)                           '  Crlf
            Case "FLC2"
                'Riga Testata
                StringaFile = StringaFile + "01"                                                        '1)sottoportale
                StringaFile = StringaFile + Ge.RiempieDiZeriSx(NRecord, 5)                             '2)progressivo record
                ' FLC2 passes the document numbers as text in 20 columns, so alphanumeric numbers
                ' are not reported here.
                StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(RsFatture.Field("NDoc").Value, 20)              '3)numero fattura
                StringaFile = StringaFile + DataInAAAAMMGG(RsFatture.Field("DtDoc").Value)                         '4)data fattura
                StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(RsDDT.Field("NDoc").Value, 20)              '5)Numero fatturato
                StringaFile = StringaFile + DataInAAAAMMGG(RsDDT.Field("DtDoc").Value)                          '6)Data fatturato
                StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(Conad, 15)                                      '7)Cod.Fornitore Centrale
                StringaFile = StringaFile + " "                                                         '8)Flag tip.forn.centrale
                StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(Cod, 15)                                      '9)Codice cliente
                StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew("", 15)                                     '10)Cod. Listino cliente
                StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(Dest, 15)                                     '11)Cod.Punto Consegna
                StringaFile = StringaFile + "1"                                                         '13)Flag Nota versamento
                StringaFile = StringaFile + aFl2                                                        '13)Flag Nota versamento
                StringaFile = StringaFile + "EUR"                                                       '14)Codice Valuta
                StringaFile = StringaFile + Chr(13) + Chr(10)                           '  Crlf
            Case "FLC3"
                StringaFile = StringaFile + "01"                                                    '1)sottoportale
                StringaFile = StringaFile + Ge.RiempieDiZeriSx(NRecord, 5)                          '2)progressivo record
                ' FLC3 uses RiempieDiSpaziSxNew for both document numbers, where FLC2 uses
                ' RiempieDiSpaziDxNew.
                StringaFile = StringaFile + Ge.RiempieDiSpaziSxNew(RsFatture.Field("NDoc").Value, 20)     '3)numero fattura
                StringaFile = StringaFile + DataInAAAAMMGG(RsFatture.Field("DtDoc").Value)                  '4)data fattura
                StringaFile = StringaFile + Ge.RiempieDiSpaziSxNew(RsDDT.Field("NDoc").Value, 20)     '5)Numero fatturato
                StringaFile = StringaFile + DataInAAAAMMGG(RsDDT.Field("DtDoc").Value)                   '6)Data fatturato
                StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(Conad, 15)                   '7)Codice fornitore sede centrale
                StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew("", 1)                     '8)Flag sede fornitrice
                StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew("", 15)                    '9)Codice punto vendita fornitore
                StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew("", 15)                    '10)Codice cliente
                StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(Dest, 15)          '11)Codice Punto consegna
                StringaFile = StringaFile + "1"                                      '12)segno importi
                StringaFile = StringaFile + aFl2                                                    '13)Flag conferma ricezione
                StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew("", 3)          '14)Reserved
                StringaFile = StringaFile + Chr(13) + Chr(10)                           '  Crlf
            Case "FLC4"
                StringaFile = StringaFile + "01"                                                    '1)sottoportale
                StringaFile = StringaFile + Ge.RiempieDiZeriSx(NRecord, 5)                          '2)progressivo record
                ' FLC4 keeps the numbers as text but only has 6 columns for them. Anything longer
                ' is passed to the report as too long and is still written.
                Dim NFatXml As String = RsFatture.Field("NDoc").Value
                If NFatXml.Length > 6 Then
                    CC(StringaReport, "    N.fattura:" + NFatXml + " troppo lungo per il zenvobex")
                End If
                Dim Nfatels As String = RsDDT.Field("NDoc").Value
                If Nfatels.Length > 6 Then
                    CC(StringaReport, "    N.ddt:" + Nfatels + " troppo lungo per il zenvobex")
                End If
                StringaFile = StringaFile + Ge.RiempieDiSpaziSxNew(NFatXml, 6)      '3)numero fattura
                StringaFile = StringaFile + DataInAAAAMMGG(RsFatture.Field("DtDoc").Value)                  '4)data fattura
                StringaFile = StringaFile + Ge.RiempieDiSpaziSxNew(Nfatels, 6)     '5)Numero fatturato
                StringaFile = StringaFile + DataInAAAAMMGG(RsDDT.Field("DtDoc").Value)                   '6)Data fatturato
                ' FLC4 passes the supplier code and the delivery point through
                ' RiempieDiSpaziSxNew, while the other layouts use RiempieDiSpaziDxNew.
                StringaFile = StringaFile + Ge.RiempieDiSpaziSxNew(Conad, 15)                   '7)Codice ad 8 caratteri
                StringaFile = StringaFile + Space(8)                   'Reserved         '8)Codice conto
                StringaFile = StringaFile + Space(23)                   'Reserved         '8)Codice conto
                StringaFile = StringaFile + Ge.RiempieDiSpaziSxNew(Dest, 15)          '11)Codice Punto di consegna
                StringaFile = StringaFile + "1"                                      '12)segno importi
                StringaFile = StringaFile + aFl2                                                    '13)Flag conferma ricezione
                StringaFile = StringaFile + Space(30)              '14)Reserved
                StringaFile = StringaFile + Chr(13) + Chr(10)                           '  Crlf
            ' FLC5 uses "10" as the record type where the other layouts use "01". Its numbers are
            ' held in Long rather than Integer.
            Case "FLC5"
                Dim NFatXml As Long = Val(RsFatture.Field("NDoc").Value)
                If IsNumeric(RsFatture.Field("NDoc").Value) = False Then
                    Dim f As String = "    ***Il numero fattura non può essere alfanumerico"
                    CC(StringaReport, f)
                End If
                Dim Nfatels As Long = Val(RsDDT.Field("NDoc").Value)
                If IsNumeric(RsDDT.Field("NDoc").Value) = False Then
                    Dim f As String = "    ***Il numero ddt non può essere alfanumerico"
                    CC(StringaReport, f)
                End If

                StringaFile = StringaFile + "10"                                                    '1)sottoportale
                StringaFile = StringaFile + Ge.RiempieDiZeriSx(NRecord, 5)                          '2)progressivo record
                StringaFile = StringaFile + " "                                                     '3)Sede fatturante
                ' Like FLC1, FLC5 passes Val of NDoc with width 6 and reports numbers that are not
                ' numeric.
                StringaFile = StringaFile + Ge.RiempieDiZeriSx(NFatXml, 6)         '4)numero fattura
                StringaFile = StringaFile + DataInAAMMGG(RsFatture.Field("DtDoc").Value)                    '5)data fattura
                StringaFile = StringaFile + Ge.RiempieDiZeriSx(Nfatels, 6)           '6)Numero fatturato
                StringaFile = StringaFile + DataInAAMMGG(RsDDT.Field("DtDoc").Value)                     '7)Data fatturato 
                ' Only 6 columns are given here. With the alignment option on, the code has
                ' already been widened to 15 characters.
                StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(Conad, 6)                    '8)Cod.fattore sede centrale
                StringaFile = StringaFile + Space(19)                                               '9)Sede fornit.vendita
                StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(Dest, 6)               '10)Cod PDV 
                StringaFile = StringaFile + Space(59)                                               '11)
                ' The DDT's internal id is written as the document progressive. LeggeRigheDDT
                ' writes the same id at the end of every FLC5 line record.
                StringaFile = StringaFile + Ge.RiempieDiZeriSx(ArticoloDDT, 5)                '12)Progressivo documento
                StringaFile = StringaFile + "."               '13)Reserved
                StringaFile = StringaFile + Chr(13) + Chr(10)                           '  Crlf
        End Select

        RsDDT.Dispose()
    End Sub

    ''' <summary>
    ''' Appends one line record for each row of Fatture_R with id Articolo that has a non-zero
    ''' quantity. NRecord is the same progressive as in the header. ArticoloDDT is used only by the
    ''' FLC5 trailer field, and the caller passes the same id for both.
    ''' </summary>
    Private Sub LeggeRigheDDT(Articolo As Long, NRecord As Integer, ArticoloDDT As Long, ByRef StringaFile As String, ByRef StringaReport As String)
        Dim RiE As String = ""
        Dim Rr As New MdbSQL.Recordset
        ' The posi ordering keeps the line records in the same order as the document rows.
        Rr.Open(db, "Select * from Fatture_R where " + Ge.Cw("articolo", "=", Articolo) + " order By posi",,,,, False)
        While Not Rr.NoMatch

            Dim TipoFl As String
            RiE = ""

            Dim Irg As Integer
            ' Only the first line of a multi-line description is exported. "Mela" + CR LF +
            ' "rossa" gives "Mela", because Mid keeps the Irg-1 characters that come before the
            ' break.
            Irg = InStr(Rr.Field("Descrizione").Value, Chr(13) + Chr(10))
            If Irg <> 0 Then
                RiE = Mid(Rr.Field("Descrizione").Value, 1, Irg - 1)
            Else
                RiE = Rr.Field("Descrizione").Value
            End If

            ' Every row is listed in the report, including the zero-quantity rows that are skipped
            ' further down.
            CC(StringaReport, "        Codice:" + Rr.Field("CodiceRiga").Value + " Descrizione:" + RiE + " Quantità:" + Rr.Field("Quantita").Value.ToString + " Importo:" + Rr.Field("Importo").Value.ToString)
            Dim UnMis As String = Rr.Field("um").Value
            ' A unit longer than two characters is reported. FLC3 and FLC5 cut it to two
            ' characters; the other layouts pass it as it is.
            If UnMis.Length > 2 Then
                CC(StringaReport, "            ***unità di misura lunghezza massima 2 caratteri")
            End If

            Dim ArtCliF As String     '15 caratteri
            ' The customer's own product code takes priority; CodiceRiga is used only when
            ' CodPrCli is empty.
            If Rr.Field("CodPrCli").Value <> "" Then
                ArtCliF = Rr.Field("CodPrCli").Value
            Else
                ArtCliF = Rr.Field("CodiceRiga").Value
            End If

            ' With the option on, the code is right-aligned to 15 characters before it is checked
            ' for being empty. An empty code becomes 15 spaces and is therefore not reported as
            ' missing.
            If AllDXCodArtZenvoBex.Value = True And Len(ArtCliF) < 15 Then ArtCliF = Space(15 - Len(ArtCliF)) + ArtCliF
            If ArtCliF = "" Then
                CC(StringaReport, "            ***codice dell'articolo consegnato (referenza) MANCANTE")
            End If

            Dim QtaDoc As Decimal = Rr.Field("Quantita").Value

            ' MoveNext must run before Continue While. Otherwise the loop would read the same row
            ' forever.
            If QtaDoc = 0 Then
                CC(StringaReport, "        ***la riga viene esclusa in quanto la quantità è uguale a zero")
                Rr.MoveNext()
                Continue While
            End If

            ' The net price applies the three discounts in cascade, and the line amount is that
            ' price times the quantity. For example, quantity 3, price 100 and Sc1 10 give a net
            ' price of 90 and an amount of 270.
            Dim PrezzoNetto As String = CalcoloPrezzoNetto(Rr.Field("Prezzo").Value, Rr.Field("Sc1").Value, Rr.Field("Sc2").Value, Rr.Field("Sc3").Value)
            Dim Importo As Decimal = QtaDoc * PrezzoNetto

            Dim la As Decimal
            ' Reads the VAT rate (perc) and the nature code for the line's CodIva. The nature is
            ' used only when the rate is zero.
            la = db.RicTabN("codiciiva", "perc", "cod", Rr.Field("CodIva").Value)
            Dim NaturaIva As String = db.RicTabN("codiciiva", "natura", "cod", Rr.Field("CodIva").Value)

            Dim Aliquota As String = ""
            ' A non-zero rate gives a blank flag. A zero rate gives "1" for nature N1 and "2" for
            ' any other nature. Only FLC4 writes this value, since FLC5 recomputes it with its own
            ' codes.
            If la <> 0 Then
                Aliquota = " "
            Else
                If NaturaIva = "N1" Then
                    Aliquota = "1"
                Else
                    Aliquota = "2"
                End If
            End If

            ' Each layout cuts the description to its own width and writes the quantity, price and
            ' amount in its own form. FLC2 uses decimal text, and the other layouts use scaled
            ' integers.
            Select Case TipoZenvobex.Value
                Case "FLC1"
                    If RiE.Length > 30 Then RiE = RiE.Substring(0, 30)
                    ' Checks for a third decimal place: 2.345 × 100 = 234.5, which differs from
                    ' Int(234.5) = 234, so a warning is reported. 2.34 passes without one.
                    If (QtaDoc * 100) <> Int(QtaDoc * 100) Then
                        CC(StringaReport, "           ***quantità con troppi decimali: verra arrotondata a 2 decimali")
                    End If
                    QtaDoc = Arrotonda(QtaDoc, 2, 3)
                    PrezzoNetto = Arrotonda(PrezzoNetto, 3, 3)
                    Importo = Arrotonda(Importo, 3, 3)

                    StringaFile = StringaFile + "02"                      '1)sottoportale
                    StringaFile = StringaFile + Ge.RiempieDiZeriSx(NRecord, 5)       '2)progressivo record
                    StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(ArtCliF, 15)               '3)Codice articolo sede Dx
                    StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(RiE, 30)               '4)Descrizione articolo
                    StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(UnMis, 2)       '5)Unità di misura
                    ' Quantities are written in hundredths, so 2.5 is passed as 250 with width 7.
                    ' Prices and amounts are passed in thousandths.
                    StringaFile = StringaFile + Ge.RiempieDiZeriSx(CLng(QtaDoc * 100), 7)       '6)Quantità
                    StringaFile = StringaFile + Ge.RiempieDiZeriSx(PrezzoNetto * 1000, 9)       '7)Prezzo unitario
                    StringaFile = StringaFile + Ge.RiempieDiZeriSx(Importo * 1000, 9)       '8)Importo riga documento
                    StringaFile = StringaFile + Space(4)                                '9)Reserved
                    ' FLC1 marks a zero VAT rate with "1" and leaves the flag blank otherwise,
                    ' whatever the nature code.
                    If la <> 0 Then
                        StringaFile = StringaFile + " "             '10)valore vuoto per aliquota iva diversa da zero
                    Else
                        StringaFile = StringaFile + "1"             '10)flag La = Z 
                    End If
                    StringaFile = StringaFile + Ge.RiempieDiZeriSx(la, 2)                               '11)Aliquota Iva
                    StringaFile = StringaFile + " "                                             '12)reserved
                    StringaFile = StringaFile + "1"                                             '13)segno importo riga
                    StringaFile = StringaFile + "000000"                                 '14)Reserved
                    StringaFile = StringaFile + Space(2)                                '15)Reserved
                    StringaFile = StringaFile + "1"                                             '16)flag Esente
                    StringaFile = StringaFile + " "                                             '17)Reserved
                    StringaFile = StringaFile + " "                                             '18)Reserved
                    StringaFile = StringaFile + "00000"                                 '19)quantità confez in num. di pezzi
                    StringaFile = StringaFile + " "                                             '20)reserved
                    StringaFile = StringaFile + " "                                             '21)reserved
                    StringaFile = StringaFile + "0000000"                                 '22)Reserved
                    StringaFile = StringaFile + Space(3)                                '23)Reserved
                    StringaFile = StringaFile + Space(6)                                '24)Reserved
                    StringaFile = StringaFile + Space(6)                                '25)Reserved
                    StringaFile = StringaFile + Chr(13) + Chr(10)         '  Crlf
                Case "FLC2"
                    If RiE.Length > 50 Then RiE = RiE.Substring(0, 50)
                    Dim StrQuantita$ = ""
                    Dim StrPrezzo$ = ""
                    Dim StrImporto$ = ""
                    ' Format follows the current culture, so an Italian setup gives "2,500" for
                    ' 2.5. Replace turns that into "2.500", making the dot the decimal separator
                    ' whatever the culture.
                    StrQuantita = Format(Arrotonda(QtaDoc, 3, 3), "0.000")
                    StrQuantita = StrQuantita.Replace(",", ".")
                    StrPrezzo = Format(Arrotonda(PrezzoNetto, 4, 3), "0.0000")
                    StrPrezzo = StrPrezzo.Replace(",", ".")
                    StrImporto = Format(Arrotonda(Importo, 2, 3), "0.00")
                    StrImporto = StrImporto.Replace(",", ".")

                    StringaFile = StringaFile + "02"                                                        '1)sottoportale
                    StringaFile = StringaFile + Ge.RiempieDiZeriSx(NRecord, 5)                             '2)progressivo record
                    StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(ArtCliF, 30)                          '3)Codice articolo sede Dx
                    StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(RiE, 50)                          '4)Descrizione articolo
                    StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(UnMis, 2)                            '5)Unità di misura
                    StringaFile = StringaFile + Ge.RiempieDiSpaziSxNew(StrQuantita, 10)            '6)Quantità
                    StringaFile = StringaFile + Ge.RiempieDiSpaziSxNew(StrPrezzo, 11)        '7)Prezzo unitario
                    StringaFile = StringaFile + Ge.RiempieDiSpaziSxNew(StrImporto, 9)            '8)Importo riga documento
                    StringaFile = StringaFile + Space(7)                                                '9)Reserved
                    StringaFile = StringaFile + Ge.RiempieDiSpaziSxNew(TipoFl, 7)        '10)Cod.tipo fornitura
                    StringaFile = StringaFile + Ge.RiempieDiZeriSx(la, 3)                          '11)Aliquota Iva
                    StringaFile = StringaFile + " "                                                         '12)reserved
                    StringaFile = StringaFile + "1"                                                         '13)segno importo riga
                    StringaFile = StringaFile + Ge.RiempieDiZeriSx(0, 9)                        '14)importo sconto
                    StringaFile = StringaFile + "  "                                                        '15)forma sconto
                    StringaFile = StringaFile + "1"                                                         '16) Gestione Iva
                    StringaFile = StringaFile + " "                                                         '17)reserved
                    StringaFile = StringaFile + " "                                                         '18)reserved
                    StringaFile = StringaFile + "000000.0000"                                                '19)numero colli
                    StringaFile = StringaFile + " "                                                         '20)Reserverd
                    StringaFile = StringaFile + " "                                                         '21)Reserverd
                    StringaFile = StringaFile + Space(8)                           '22)Reserved
                    StringaFile = StringaFile + Space(30)                              '23)Reserved
                    StringaFile = StringaFile + Chr(13) + Chr(10)                           '  Crlf
                Case "FLC3"
                    If RiE.Length > 50 Then RiE = RiE.Substring(0, 50)
                    If UnMis.Length > 2 Then UnMis = UnMis.Substring(0, 2)
                    StringaFile = StringaFile + "02"                                                                 '1)sottoportale
                    StringaFile = StringaFile + Ge.RiempieDiZeriSx(NRecord, 5)                                      '2)progressivo record
                    StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(ArtCliF, 30)                                 '3)Codice articolo sede Dx 
                    StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(RiE, 50)                                  '4)Descrizione articolo
                    StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(UnMis, 2)                               '5)Unità di misura
                    ' FLC3 scales the quantity by 1000, the price by 10000 and the amount by 100.
                    ' For example, quantity 1.5 becomes 1500.
                    StringaFile = StringaFile + Ge.RiempieDiZeriSx(QtaDoc * 1000, 10)              '6)Quantità
                    StringaFile = StringaFile + Ge.RiempieDiZeriSx(PrezzoNetto * 10000, 11)              '7)Prezzo unitario
                    StringaFile = StringaFile + Ge.RiempieDiZeriSx(Importo * 100, 9)               '8)Importo riga documento
                    StringaFile = StringaFile + Space(7)                                        '9)Reserved
                    StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(TipoFl, 7)                                 '10)Cod.tipo fornitura
                    ' The rate is scaled by 10, so 22 becomes 220 in three digits.
                    StringaFile = StringaFile + Ge.RiempieDiZeriSx(la * 10, 3)                               '11)reserved
                    StringaFile = StringaFile + " "                                                             '12)reserved
                    StringaFile = StringaFile + "1"                                                             '13)segno importo riga
                    StringaFile = StringaFile + Space(9)                                          '14)Reserved
                    StringaFile = StringaFile + Space(2)                                          '15)Reserved
                    StringaFile = StringaFile + Space(1)                                          '16)Reserved
                    StringaFile = StringaFile + Space(1)                                          '17)IVA indetraibile
                    StringaFile = StringaFile + Space(1)                                          '18)Reserved
                    StringaFile = StringaFile + Space(11)                                         '19) Reserved
                    StringaFile = StringaFile + Space(1)                                          '20)Reserved
                    StringaFile = StringaFile + Space(1)                                          '21)Reserved
                    StringaFile = StringaFile + Space(8)                                          '22)Reserved
                    StringaFile = StringaFile + Space(30)                                         '23)Reserved
                    StringaFile = StringaFile + Space(7)                                          '24)Reserved
                    StringaFile = StringaFile + Space(20)                                          '25)Reserved
                    StringaFile = StringaFile + Space(8)                                          '26)Reserved
                    StringaFile = StringaFile + Space(7)                                          '27)Reserved
                    StringaFile = StringaFile + Chr(13) + Chr(10)                           '  Crlf
                Case "FLC4"
                    If RiE.Length > 30 Then RiE = RiE.Substring(0, 30)

                    Dim StrQuantita$ = ""
                    Dim StrPrezzo$ = ""
                    Dim StrImporto$ = ""
                    ' The scaled values are first passed through RiempieDiZeriSx into strings, and
                    ' those strings then go to RiempieDiSpaziSxNew with the same widths.
                    StrQuantita = Ge.RiempieDiZeriSx(QtaDoc * 100, 7)
                    StrPrezzo = Ge.RiempieDiZeriSx(PrezzoNetto * 10000, 9)
                    StrImporto = Ge.RiempieDiZeriSx(Importo * 100, 9)

                    StringaFile = StringaFile + "02"                                            '1)sottoportale
                    StringaFile = StringaFile + Ge.RiempieDiZeriSx(NRecord, 5)                 '2)progressivo record
                    StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(ArtCliF, 15)             '3)Codice articolo sede Dx
                    StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(RiE, 30)             '4)Descrizione articolo
                    StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(UnMis, 2)           '5)Unità di misura
                    StringaFile = StringaFile + Ge.RiempieDiSpaziSxNew(StrQuantita, 7)  '6)Quantità
                    StringaFile = StringaFile + Ge.RiempieDiSpaziSxNew(StrPrezzo, 9)  '7)Prezzo unitario
                    StringaFile = StringaFile + Ge.RiempieDiSpaziSxNew(StrImporto, 9)  '8)Importo riga documento
                    StringaFile = StringaFile + Space(4)                                 '9)Reserved
                    ' Uses the flag computed before the Select: blank for a non-zero rate,
                    ' otherwise "1" for N1 and "2" for any other nature.
                    StringaFile = StringaFile + Aliquota                      '10)Aliquota
                    StringaFile = StringaFile + Ge.RiempieDiZeriSx(la, 2)                  '11)Aliquota iva
                    StringaFile = StringaFile + " "                             '12)Reserved
                    StringaFile = StringaFile + "1"                             '13)Segno importo
                    StringaFile = StringaFile + Space(17)                                 '14)Reserved
                    StringaFile = StringaFile + " "                             '15)IVA intraibile
                    StringaFile = StringaFile + Space(22)                               '16)Reserved
                    StringaFile = StringaFile + Chr(13) + Chr(10)                           '  Crlf
                Case "FLC5"
                    If RiE.Length > 30 Then RiE = RiE.Substring(0, 30)

                    If UnMis.Length > 2 Then UnMis = UnMis.Substring(0, 2)
                    Dim codaliva2 As String = ""

                    ' FLC5 uses its own codes. A non-zero rate gives a blank flag plus the rate in
                    ' two digits. A zero rate gives "1" for N4, "2" for N2 and "3" for any other
                    ' nature, with two spaces in place of the rate.
                    If la <> 0 Then
                        Aliquota = " "
                        codaliva2 = Ge.RiempieDiZeriSx(la, 2)
                    Else
                        If NaturaIva = "N4" Then
                            Aliquota = "1"
                            codaliva2 = "  "
                        Else
                            If NaturaIva = "N2" Then
                                Aliquota = "2"
                                codaliva2 = "  "
                            Else
                                Aliquota = "3"
                                codaliva2 = "  "
                            End If
                        End If
                    End If
                    ' FLC5 line records use type "20", to match the "10" of its header.
                    StringaFile = StringaFile + "20"                                                        '1)sottoportale
                    StringaFile = StringaFile + Ge.RiempieDiZeriSx(NRecord, 5)                             '2)progressivo record
                    StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(ArtCliF, 15)                             '3)Codice articolo sede Dx
                    StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(RiE, 30)                             '4)Descrizione articolo
                    StringaFile = StringaFile + Ge.RiempieDiSpaziDxNew(UnMis, 2)                           '5)Unità di misura
                    ' The quantity is written in thousandths, the price in thousandths and the
                    ' amount in hundredths. For example, a quantity of 2 is passed as 2000 with
                    ' width 9.
                    StringaFile = StringaFile + Ge.RiempieDiZeriSx(QtaDoc * 1000, 9)       '6)Quantità in unità base
                    StringaFile = StringaFile + Ge.RiempieDiZeriSx(PrezzoNetto * 1000, 9)       '7)prezzo unitario
                    StringaFile = StringaFile + Ge.RiempieDiZeriSx(Importo * 100, 9)       '8)Importo riga documento I
                    StringaFile = StringaFile + "0000"                                                      '9)Reserved
                    StringaFile = StringaFile + Aliquota                                                    '10)Dispinibilita Iva
                    StringaFile = StringaFile + codaliva2                                                   '11)codice tipo Iva
                    StringaFile = StringaFile + "1"                                                         '12)flag segno importo riga
                    StringaFile = StringaFile + " "                                                         '13)Reserved
                    StringaFile = StringaFile + Space(13)                                  '14)Reserved
                    StringaFile = StringaFile + " "                                                         '15)Reserved
                    StringaFile = StringaFile + "00000"                                                  '16)Reserved
                    StringaFile = StringaFile + "00000"                                                  '17)Reserved
                    StringaFile = StringaFile + Space(8)                                                '18)Reserved
                    ' Writes the same DDT id as the header's document progressive, so the lines
                    ' can be matched to their header.
                    StringaFile = StringaFile + Ge.RiempieDiZeriSx(ArticoloDDT, 5)          'Progressivo documento
                    StringaFile = StringaFile + "."                                 '18)Reserved
                    StringaFile = StringaFile + Chr(13) + Chr(10)                           '  Crlf
            End Select

            ' Advances past rows that were written; rows with zero quantity advance in the earlier
            ' branch.
            Rr.MoveNext()
        End While
        Rr.Dispose()
    End Sub

    ''' <summary>
    ''' Builds a six-digit date: the year minus 2000 in two digits, then the month and the day in
    ''' two digits each. For example, year 2031, month 3 and day 7 are passed as 31, 3 and 7.
    ''' </summary>
    Private Function DataInAAMMGG(Dt As Date) As String
        Return Ge.RiempieDiZeriSx(Dt.Year - 2000, 2) + Ge.RiempieDiZeriSx(Dt.Month, 2) + Ge.RiempieDiZeriSx(Dt.Day, 2)
    End Function
    ''' <summary>
    ''' Builds an eight-digit date: the year in four digits, then the month and the day in two
    ''' digits each.
    ''' </summary>
    Private Function DataInAAAAMMGG(Dt As Date) As String
        Dim Data As String = Ge.RiempieDiZeriSx(Dt.Year, 4) + Ge.RiempieDiZeriSx(Dt.Month, 2) + Ge.RiempieDiZeriSx(Dt.Day, 2)
        Return Ge.RiempieDiZeriSx(Dt.Year, 4) + Ge.RiempieDiZeriSx(Dt.Month, 2) + Ge.RiempieDiZeriSx(Dt.Day, 2)
    End Function
    ''' <summary>
    ''' Applies three percentage discounts in cascade, each one to the price left after the previous
    ''' one. For example, 100 with 10, 5 and 0 gives 90, then 85.5, then 85.5. A zero percentage
    ''' leaves the price unchanged.
    ''' </summary>
    Private Function CalcoloPrezzoNetto(Prezzo As Decimal, sc1 As Decimal, sc2 As Decimal, sc3 As Decimal) As Decimal
        Dim Sc1Imp As Decimal
        Dim Sc2Imp As Decimal
        Dim Sc3Imp As Decimal
        Dim P As Decimal = Prezzo

        Sc1Imp = (P * sc1) / 100
        P -= Sc1Imp
        Sc2Imp = (P * sc2) / 100
        P -= Sc2Imp
        Sc3Imp = (P * sc3) / 100
        P -= Sc3Imp
        Return P
    End Function

    Private Sub Cartella_TextChanged(sender As System.Object, e As System.EventArgs) Handles Cartella.TextChanged

    End Sub

    ''' <summary>
    ''' Browsing starts from the root of drive C. The chosen folder is shown and saved at once as
    ''' the stored export folder.
    ''' </summary>
    Private Sub SfogliaCart_Click(sender As System.Object, e As System.EventArgs) Handles SfogliaCart.Click
        Dim S$
        S = Ge.SfogliaCartelle("C:\", "")
        If S <> "" Then
            Cartella.Text = S
            Ge.WriteINIfile(db, "ImpostazioniVarie", "CartellaZenvoBex", Cartella.Text)
        End If
    End Sub

    ''' <summary>
    ''' Saves whatever is in the folder box each time it loses focus, even if nothing was edited.
    ''' </summary>
    Private Sub Cartella_LostFocus(sender As Object, e As System.EventArgs) Handles Cartella.LostFocus
        Ge.WriteINIfile(db, "ImpostazioniVarie", "CartellaZenvoBex", Cartella.Text)
    End Sub

    ''' <summary>
    ''' Rebuilds the file name with the same pattern as TipoDoc_Trovato, so the layout type in the
    ''' name follows the current selection.
    ''' </summary>
    Private Sub TipoZenvobex_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles TipoZenvobex.Trovato
        NomeFile.Value = "Zenvobex_" + TipoZenvobex.Value + "_" + TipoDoc.Value + "_" + Conto.Value + "_" + DataInAAMMGG(CDate(DaData.Value)) + "_" + DataInAAMMGG(CDate(AaData.Value)) + ".txt"

    End Sub

    ''' <summary>
    ''' Asks for confirmation only when the value has really changed. On Yes, it stores Val of the
    ''' new value as the default read by the Load handler.
    ''' </summary>
    Private Sub AllDXCodArtZenvoBex_zLeave(Valore As Object, ValorePrec As Object) Handles AllDXCodArtZenvoBex.zLeave
        If ValorePrec <> Valore Then
            If MsgBox("Salvo AllDXCodArtZenvoBex = " + Valore.ToString + " come valore preimpostato?", vbQuestion + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Ge.WriteINIfile(db, "ZenvoBex", "AllDXCodArtZenvoBex", Val(Valore))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same confirm-and-store behaviour as the code-alignment option, applied to the delivery point
    ''' alignment flag.
    ''' </summary>
    Private Sub AllDXPuntoConsZenvoBex_zLeave(Valore As Object, ValorePrec As Object) Handles AllDXPuntoConsZenvoBex.zLeave
        If ValorePrec <> Valore Then
            If MsgBox("Salvo AllDXPuntoConsZenvoBex = " + Valore.ToString + " come valore preimpostato?", vbQuestion + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Ge.WriteINIfile(db, "ZenvoBex", "AllDXPuntoConsZenvoBex", Val(Valore))
            End If
        End If
    End Sub


End Class
