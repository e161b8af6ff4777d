' Builds the output for Italian electronic invoices (FatturaPA) from the FATTURE and articoli
' recordsets, and stores this form's option checkboxes. Record80DatiPagamento and
' Record90CigCupOrdine each append one semicolon-separated record to a shared string passed ByRef.
' Xpeppo turns every value into one field, and ScriveFatturaPAsuFileCsv writes the finished string
' to a .csv file. CreaFileXmlFatturaElettronica is the XML path: it checks the company data and
' the selected invoice, picks the folder and file name, and generates and validates the XML
' against an XSD. It then writes the file and marks the article row as waiting to be sent. The
' zChange handlers save each checkbox to the settings through Ge.WriteINIfile, and the button
' handlers start XML creation or invoice import.
Imports Extensions.Logger.LogLevel

Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by every instance of the form; its configuration.sitepath is where the XSD schema
    ''' used for validation is looked up.
    ''' </summary>
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger


    ''' <summary>
    ''' Appends a payment record only when exactly one installment is non-zero. Its fields are the
    ''' record tag, condition TP02, payment mode, document date, days, due date, amount with 2
    ''' decimals, IBAN and a trailing empty field. The arrays are read from index 1, and none of the
    ''' ByRef arrays is modified here.
    ''' </summary>
    Private Sub Record80DatiPagamento(ByVal TotaleDaPagare As Decimal, ByRef DataScad() As Date, ByRef Importoscad() As Decimal, ByRef TipoScad() As String, ByRef ModoPagamento() As String, ByVal RsArticoli As MdbSQL.Recordset, ByVal RsFatture As MdbSQL.Recordset, ByRef StringaXml As String)
        Dim s As String
        Dim DtDoc As String = DataInStringaPerPA(RsArticoli!DtDoc.Value)
        Dim i As Integer
        Dim NumScad As Integer
        ' Scans indexes 1 to 12, so every array must have an upper bound of at least 12; index 0
        ' is ignored.
        For i = 1 To 12
            If Importoscad(i) <> 0 Then
                NumScad += 1
            End If

        Next
        ' With no non-zero installment, nothing is appended and StringaXml is left unchanged.
        If NumScad = 0 Then Exit Sub
        ' Split payments are not exported: after the warning the method returns, so the code below
        ' only runs with NumScad = 1.
        If NumScad > 1 Then
            MsgBox("Il pagamento è frazionato: l'esportazione non prevede il pagamento frazionato, " &
                   "ma, tramite il software FatturaPA, la fattura può essere integrata con tutti i dati necessari",
                   MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' A missing payment mode only warns; the record is still written, with an empty quoted
        ' field ("";) in that position.
        If ModoPagamento(1) = "" Then
            MsgBox("i dati pagamento non saranno completi in quanto non è inserito il 'MODO PAGAMENTO' sulla scadenza " &
                   RsArticoli!Pagamento.Value & vbLf &
                   "(Tramite il software FatturaPA, la fattura può essere integrata con tutti i dati necessari)", MsgBoxStyle.Exclamation)
        End If

        ' A mismatch is only reported; the record always carries the installment amount, and
        ' TotaleDaPagare is used for nothing else.
        If TotaleDaPagare <> Importoscad(1) Then
            MsgBox("il totale da pagare è diverso dall'imposto scadenza." & vbLf &
                "Tramite il software FatturaPA, la fattura può essere rettificata ed integrata con tutti i dati necessari", MsgBoxStyle.Exclamation)

        End If

        Dim DataScadXml As String
        Dim Gg As String
        Dim DataScadXml2 As String = DataInStringaPerPA(DataScad(1))
        If NumScad = 1 Then
            DataScadXml = DataScadXml2
            ' The term in days comes from counted month boundaries times 30, based on the Dt field
            ' rather than DtDoc. For example, Dt on the 15th of one month and a due date on the
            ' 28th two months later gives DateDiff 2, so "60". Being a String, it is emitted
            ' quoted.
            Gg = CStr(DateDiff("m", RsArticoli!Dt.Value, DataScad(1)) * 30)
        Else
            DataScadXml = ""
            Gg = ""
        End If

        s = Xpeppo("80DatiPagamento", 0)
        s = s & Xpeppo("TP02", 0)            ' TP02 = Pagamento completo
        s = s & Xpeppo(ModoPagamento(1), 0)
        s = s & Xpeppo(DtDoc, 0)
        s = s & Xpeppo(Gg, 0)
        s = s & Xpeppo(DataScadXml, 0)
        ' Importoscad(1) is a Decimal, so Xpeppo formats it with 2 decimals; for example, 1234.5
        ' becomes 1234.50;.
        s = s & Xpeppo(Importoscad(1), 2)
        s = s & Xpeppo(RsFatture!Iban.Value, 0)
        s = s & Xpeppo("", 0)
        ' Each record goes on its own line, with CRLF placed before it, so the records follow
        ' whatever StringaXml already holds.
        StringaXml &= vbCrLf & s
    End Sub


    ''' <summary>
    ''' Appends the order number, order date, CUP and CIG record, unless all three strings are empty
    ''' and the date equals Ge.Dt010180.
    ''' </summary>
    Private Sub Record90CigCupOrdine(ByVal RsFatture As MdbSQL.Recordset, ByRef StringaXml As String)

        Dim PAOrdine As String
        Dim PADataOrdine As Date
        Dim PACig As String
        Dim PACup As String
        Dim DtOrd As String
        Dim s As String

        PAOrdine = RsFatture!PAOrdine.Value
        PADataOrdine = RsFatture!PADataOrdine.Value
        PACig = RsFatture!PACig.Value
        PACup = RsFatture!PACup.Value

        ' If any one of the four is set, the whole record is written; the order date is then
        ' formatted even when it still equals Ge.Dt010180.
        If PACig = "" And PACup = "" And PAOrdine = "" And
                PADataOrdine = Ge.Dt010180 Then
            Exit Sub
        End If
        DtOrd = DataInStringaPerPA(PADataOrdine)
        s = Xpeppo("90CigCupOrdine", 0)
        s = s & Xpeppo(PAOrdine, 0)
        s = s & Xpeppo(DtOrd, 0)
        s = s & Xpeppo(PACup, 0)
        s = s & Xpeppo(PACig, 0)
        StringaXml &= vbCrLf & s

    End Sub

    ''' <summary>
    ''' Converts one value to a CSV field that always ends with ";". Strings are wrapped in double
    ''' quotes. Decimals are formatted with nDec decimals and a dot separator. Integer and Long
    ''' values are written as plain numbers. Zero numbers give an empty field, so only ";" is
    ''' returned.
    ''' </summary>
    Private Function Xpeppo(ByVal Valore As Object, ByVal nDec As Integer) As String
        Dim NewRow As String
        NewRow = String.Empty

        Select Case VarType(Valore)
            Case VariantType.String
                NewRow = """" & Valore & """"
            Case VariantType.Decimal
                If Valore <> 0 Then
                    Dim s As String = New String("0"c, nDec)
                    ' The format output depends on the current culture, for example 12,50 with
                    ' Italian settings; the comma is then turned into a dot, so 12.5 with nDec 2
                    ' gives 12.50.
                    NewRow = Format(Valore, "########0." & s)
                    NewRow = Replace(NewRow, ",", ".")
                Else
                    NewRow = ""
                End If
            Case VariantType.Integer, VariantType.Long
                If Valore <> 0 Then
                    ' Val returns a Double, which is implicitly converted to the string stored in
                    ' NewRow.
                    NewRow = Val(Valore)
                Else
                    NewRow = ""
                End If
            ' Any other type, such as Double or a null field value, only shows an error; NewRow
            ' stays empty, so the field becomes ";".
            Case Else
                MsgBox(("ERRORE FORMATO NON VALIDO nella funz. X di conversione per csv"))
        End Select

        ' The coma is replaced to dot while to make unambigous the ";" is not used 
        If InStr(NewRow, ";") <> 0 Then
            ' A semicolon inside a value would shift every following field, so the user is warned;
            ' the value is still appended unchanged.
            MsgBox("Nella stringa " & NewRow & vbLf & "è presente il simbolo ; (punto e virgola)" &
               " che non è ammesso ed è necessario rimuoverlo per procedere"
               )
        End If
        NewRow &= ";"
        Return NewRow
    End Function


    ''' <summary>
    ''' Formats a date as year-month-day, with month and day padded to two digits by
    ''' Ge.RiempieDiZeriSx, so month 3 and day 5 become 03 and 05. The year is not padded.
    ''' </summary>
    Private Function DataInStringaPerPA(ByVal Data As Date) As String
        Dim Str As String
        Str = Data.Year.ToString &
            "-" & Ge.RiempieDiZeriSx(Data.Month.ToString, 2) &
            "-" & Ge.RiempieDiZeriSx(Data.Day.ToString, 2)
        Return Str
    End Function

    ''' <summary>
    ''' Writes the CSV text to a path built from the CartellaXML registry setting, which defaults to
    ''' Documents\FatturaPA. The path is followed by "\IT", the PIVA found in anagrafiche for the
    ''' CFP and conto, the document number, "-", the document date and ".csv". It returns the path,
    ''' or "" if the old file cannot be deleted.
    ''' </summary>
    Private Function ScriveFatturaPAsuFileCsv(ByVal RsArticoli As MdbSQL.Recordset, ByVal StringaXml As String) As String
        Dim CodFiscale As String
        Dim CartDest As String

        CartDest = GetSetting("FatturaPA", "Impostazioni", "CartellaXML", Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\FatturaPA")
        CartDest = CartDest & "\" & "IT"
        CartDest = CartDest & db.RicTabN("anagrafiche", "PIVA", "CFP", RsArticoli!CFP.Value, "COD", RsArticoli!conto.Value)
        Dim NumDoc As String = CStr(RsArticoli!NDoc.Value)  ' n.doc 
        ' Slashes and backslashes in the document number would create subfolders in the path, so
        ' they are removed; for example, 12/A becomes 12A.
        NumDoc = NumDoc.Replace("/", "")
        NumDoc = NumDoc.Replace("\", "")
        CartDest = CartDest & NumDoc
        CartDest = CartDest & "-" & DataInStringaPerPA(CDate(RsArticoli!DtDoc.Value)) & ".csv"

        Try
            ' File.Delete does nothing when the file is missing, but it throws when the folder
            ' does not exist, so a missing destination folder also ends here with "". Errors from
            ' WriteAllText below are not caught.
            System.IO.File.Delete(CartDest)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return ""
        End Try
        System.IO.File.WriteAllText(CartDest, StringaXml)
        Return CartDest
    End Function

    ''' <summary>
    ''' Saves the value on every change, without the equal-value check used by the other handlers.
    ''' </summary>
    Private Sub AproFatturaPA_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles AproFatturaPA.zChange
        Ge.WriteINIfile(db, "ImpostazioniVarie", "AproFatturaPA", Val(AproFatturaPA.Value))
    End Sub


    ''' <summary>
    ''' Turning NomenclaturaAe on also turns on NoNumDataNelNomeFile; together with the next
    ''' handler, this keeps NomenclaturaAe from being true while NoNumDataNelNomeFile is false.
    ''' </summary>
    Private Sub NomenclaturaAe_zChange(ByVal Valore As Object, ByVal ValorePrec As Object)
        If Valore = ValorePrec Then Exit Sub
        Ge.WriteINIfile(db, "RegFatture", "NomenclaturaAe", Val(NomenclaturaAe.Value))
        If NomenclaturaAe.Value = True Then
            NoNumDataNelNomeFile.Value = True
        End If
    End Sub


    Private Sub NoNumDataNelNomeFile_zChange(ByVal Valore As Object, ByVal ValorePrec As Object)
        If Valore = ValorePrec Then Exit Sub
        ' The inverse side of that rule: switching off NoNumDataNelNomeFile clears NomenclaturaAe
        ' before the setting is saved.
        If NoNumDataNelNomeFile.Value = False And NomenclaturaAe.Value = True Then
            NomenclaturaAe.Value = False
        End If
        Ge.WriteINIfile(db, "RegFatture", "NoNumDataNelNomeFile", Val(NoNumDataNelNomeFile.Value))
    End Sub


    ''' <summary>
    ''' Like the handlers around it, this one saves the setting only when the value actually
    ''' changed, storing it as a number through Val.
    ''' </summary>
    Private Sub EscludoRIgheDescrittive_zChange(ByVal Valore As Object, ByVal ValorePrec As Object)
        If Valore = ValorePrec Then Exit Sub
        Ge.WriteINIfile(db, "RegFatture", "EscludoRIgheDescrittive", Val(EscludoRIgheDescrittive.Value))
    End Sub
    Private Sub No1310_zChange(ByVal Valore As Object, ByVal ValorePrec As Object)
        If Valore = ValorePrec Then Exit Sub
        Ge.WriteINIfile(db, "RegFatture", "No1310", Val(No1310.Value))
    End Sub


    Private Sub VisualizzoWinCoge_zChange(ByVal Valore As Object, ByVal ValorePrec As Object)
        If Valore = ValorePrec Then Exit Sub
        Ge.WriteINIfile(db, "RegFatture", "VisualizzoWinCoge", Val(VisualizzoWinCoge.Value))
    End Sub

    ''' <summary>
    ''' Runs the interactive creation (Tmp False, AllaConferma False) only if at least one FATTURE
    ''' row matches the selected document type, year and article. The recordset serves only as an
    ''' existence check and is disposed either way.
    ''' </summary>
    Private Sub PCreaFatturaElettronica_Click(sender As Object, e As EventArgs) Handles PCreaFatturaElettronica.Click

        If ByteFattXmlNelDB = True Then
            MsgBox("funzione non disponibile con ByteFattXmlNelDB = True ", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim RsTesta As New MdbSQL.Recordset

        Dim Rs As New MdbSQL.Recordset
        ' Prende Tutte le fatture appartenenti allo stesso documento
        ' (in caso di documenti di fornitore (Ddt Acquisto)
        ' con fatture raggruppate comprendo tutte le fatture del documento
        Rs.Open(db, "Select * from FATTURE where " &
                Ge.Cw("tipodoc", "=", TipoDocX.Value) &
                " and " & Ge.Cw("anno", "=", AnnoX.Value) &
                " and " & Ge.Cw("Articolo", "=", ArticoloX.Value) & " Order by Nprot,Est")
        If Rs.NoMatch = True Then
            Rs.Dispose()
            Exit Sub
        End If
        Rs.Dispose()
        CreaFileXmlFatturaElettronica(False, False)
    End Sub
    Private Sub pImpostazioniFatturaElettronica_Click(sender As Object, e As EventArgs) Handles pImpostazioniFatturaElettronica.Click
        ' The form is closed first, and then the settings menu item of Start is clicked to open
        ' the settings.
        Me.Close()
        Start.ImpostazioniToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' Creates the XML for the invoice selected in ArticoloX and returns its full path, or "" if
    ''' any check or confirmation stops it. With Tmp the file goes to Documents, and the article row
    ''' and final message are skipped. With AllaConferma there are no questions, locked states are
    ''' not blocked, and the viewer is not shown.
    ''' </summary>
    Private Function CreaFileXmlFatturaElettronica(ByVal Tmp As Boolean, ByVal AllaConferma As Boolean) As String
        Dim s As String
        Dim StringaMsgErrore As String = FunzioniComuni.ControlloDatiDitta(Ge, db)
        s = ""

        If StringaMsgErrore <> "" Then
            MsgBox(StringaMsgErrore & vbCrLf & vbCrLf &
               "Inserire i dati mancanti nelle impostazioni per la fattura elettronica")
            Return s
        End If

        Dim Rs As New MdbSQL.Recordset
        Dim RsArt As New MdbSQL.Recordset
        'Prende la prima fattura del documento
        ' (in presenza di più pagamenti dello stesso documento
        ' la prima fattura contiene tutte le informazioni)
        Rs.Open(db, "Select * from FATTURE where " &
            Ge.Cw("Articolo", "=", ArticoloX.Value))
        RsArt.Open(db, "Select * from articoli where " &
            Ge.Cw("Articolo", "=", Rs!Articolo.Value))

        ' Every early exit below disposes both recordsets before returning the empty result.
        If Rs.NoMatch = True Then
            MsgBox("Selezionare una fattura nella casella 'n.protocollo' (fatture)")
            Rs.Dispose()
            RsArt.Dispose()
            Return s
        End If

        If RsArt.NoMatch = True Then
            MsgBox("Selezionare una fattura nella casella 'n.protocollo' (articoli)")
            Rs.Dispose()
            RsArt.Dispose()
            Return s
        End If

        ' Invoices whose prices include VAT are rejected, because the XML requires net prices.
        If Rs!PrezziIvati.Value = True Then
            MsgBox("Si tratta di un tipo documento con prezzi iva inclusa e scorporo nel totale:" & vbCrLf &
               "Non è possibile creale il file in quanto nella fattura elettronica sono previsti i prezzi al netto dell'iva", MsgBoxStyle.Information)
            Rs.Dispose()
            RsArt.Dispose()
            Return s
        End If

        If RsArt!Quadro.Value = "" Then
            MsgBox("Non è impostato il Tipo documento (TD01, TD04, ecc.) che è obbligatorio per la fattura elettronica", MsgBoxStyle.Information)
            Rs.Dispose()
            RsArt.Dispose()
            Return s
        End If

        ' A state reported as not editable blocks regeneration only in interactive mode; with
        ' AllaConferma the file is produced again anyway.
        Dim StMsg As String = FunzioniComuni.VerificaSeStatoConsenteModifica(RsArt!StatoXml.Value, db)
        If StMsg <> "" Then
            If AllaConferma = False Then
                MsgBox(StMsg & ":" & vbCrLf &
                       "NON E'POSSIBILE GENERARE NUOVAMENTE IL FILE", MsgBoxStyle.Information)
                Rs.Dispose()
                RsArt.Dispose()
                Return s
            End If
        End If

        Dim Progr As String = FunzioniComuni.SettaProgressivoUnivoco(Rs!Articolo.Value)

        Dim CartDestino As String = ""
        If Tmp = True Then
            CartDestino = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Else
            CartDestino = Ge.CartFattElettrAttive(FunzioniComuni.DbDitta.DirDittaCorrente)
            If Ge.EsisteCartella(CartDestino) = False Then
                System.IO.Directory.CreateDirectory(CartDestino)
            End If
        End If
        Dim NomeFile As String = FunzioniComuni.SettaNomeFileXml(Progr, Rs, RsArt, db)

        Dim EsisteFile As Boolean = False


        ' In interactive mode, an existing file needs confirmation to be replaced, and a new final
        ' file needs confirmation to be created; No is the default button in both questions. In
        ' confirmation mode, an existing file is always replaced, and a notice is shown only when
        ' NuovoDoc is set.
        If AllaConferma = False Then
            If Ge.EsisteFile((CartDestino & "\" & NomeFile)) = True Then
                If MsgBox("Il file:  " & NomeFile & vbLf &
                      "Esiste già" & vbLf &
                       "Lo sostituisco?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = vbNo Then
                    Rs.Dispose()
                    RsArt.Dispose()
                    Return s
                Else
                    EsisteFile = True
                End If
            Else
                If Tmp = False Then
                    If MsgBox("Si vuole creare il file fattura elettronica xml" & vbCrLf &
                            "per il documento n. " & NprotEst.Value & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = vbNo Then
                        Rs.Dispose()
                        RsArt.Dispose()
                        Return s
                    End If
                End If

            End If
        Else
            If Ge.EsisteFile((CartDestino & "\" & NomeFile)) = True Then
                If NuovoDoc = True Then
                    MsgBox("Il file:  " & NomeFile & vbLf &
                           "Esiste già:" & vbLf &
                           "viene sostituito con le eventuali variazioni", MsgBoxStyle.Information)
                End If
                EsisteFile = True
            End If
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim StrTot As String = ""
        Dim StrEr As String = ""
        Dim StrEr2 As String = ""

        Dim StrMsgTot As String = ""
        Dim Secondi As Decimal
        Dim w As Stopwatch

        w = Stopwatch.StartNew
        ' Returns the generator's own error text. StrTot is then treated as the generated XML
        ' document, which is validated, copied and written below.
        StrEr = FunzioniComuni.Legge_e_Crea_XML(ByteFattXmlNelDB, Rs, RsArt, StrTot, DecQ, RivaSplitPayment, db)
        Secondi = w.ElapsedMilliseconds / 1000.0   'Tempo in secondi


        '***** per il controllo su xsd 2.1.1
        '***********************************
        Using oxml = New EngineXml.oXML(StrTot, mylogger.configuration.sitepath & "\SchemaSDI123.xsd")
            StrEr2 = oxml.Validate()
        End Using

        If StrTot <> "" Then
            ' A copy of the last generated XML is kept in the temp folder, overwritten on each run
            ' and written even when errors were found.
            System.IO.File.WriteAllText(System.IO.Path.GetTempPath & "\UltimoFileXml.xml", StrTot)
        End If

        Me.Cursor = Cursors.Default

        ' Both the generator errors and the XSD errors are gathered into one report, headed by a
        ' note when the invoices licence is not valid.
        If StrEr <> "" Or StrEr2 <> "" Then
            If Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Fatture) = False Then
                StrMsgTot = StrMsgTot & "(controlli in versione beta gratuita secondo specifiche AdE al 01/01/19)" & vbCrLf & vbCrLf
            End If

            StrMsgTot = StrMsgTot & "********FATTURA ELETTRONICA EMESSA*********" & vbCrLf & vbCrLf
            If StrEr <> "" Then
                StrMsgTot = StrMsgTot & "CONTROLLI WINCOGE SUL DOCUMENTO " & RsArt!NDoc.Value & vbCrLf & StrEr & vbCrLf
                StrMsgTot = StrMsgTot & vbCrLf & "-------------------------------------------------------------------"
            End If
            If StrEr2 <> "" Then
                StrMsgTot = StrMsgTot & vbCrLf & "CONTROLLO FORMALE (xsd version=2.1.1) SECONDO SPECIFICHE AGENZIA ENTRATE SUL DOCUMENTO " & RsArt!NDoc.Value & vbCrLf & StrEr2 & vbCrLf
                StrMsgTot = StrMsgTot & vbCrLf & "-------------------------------------------------------------------"
            End If
        End If


        If StrMsgTot <> "" Then
            If MsgBox("documento " & RsArt!NDoc.Value & " contenente errori" & vbCrLf &
                      "Si vuole aprire il report con gli errori", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical,
                      "Controllo formale fattura elettronica (ver. 2.0)") = vbYes Then
                Dim NomeFileTxt As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\ControlloFatturaElettronica.txt"
                System.IO.File.WriteAllText(NomeFileTxt, StrMsgTot)
                GeneralCls.GeneralCls.Execute(NomeFileTxt)
            End If
            ' When errors exist, the file is saved only if SalvoXmlConErrori is checked; otherwise
            ' nothing is written and "" is returned.
            If SalvoXmlConErrori.Value = False Then
                Rs.Dispose()
                RsArt.Dispose()
                Return s
            End If
        End If

        Dim NomeCompletoFile As String = CartDestino & "\" & NomeFile
        System.IO.File.WriteAllText(NomeCompletoFile, StrTot)
        If ByteFattXmlNelDB = True Then
            ' The error report, empty when there are none, is stored along with the file.
            FunzioniComuni.SalvaFileXmlNelDB(ArticoloX.Value, NomeCompletoFile, StrMsgTot, db)
        End If


        If Tmp = False Then
            ' Only final files are recorded on the article row, so temporary copies leave its file
            ' name and send state untouched.
            RsArt!NomeFileXml.Value = NomeFile
            RsArt!StatoXml.Value = "0000"     'In attesa di invio
            RsArt.Update()
        End If

        Dim Cr As String = ""
        If StrMsgTot = "" Then
            Cr = vbCrLf & vbCrLf & "WinCoge ha eseguito Il controllo formale (xsd version=2.1.1) " &
                "secondo specifiche dell'Agenzia Entrate e non sembra risultino errori"
        End If

        ' The final notice is skipped for temporary files and while an automatic operation is
        ' running (OperazAutomInCorso not 0).
        If Tmp = False And OperazAutomInCorso = 0 Then
            Cr = Cr & vbCrLf & vbCrLf & "Se non disponi del servizio Selnora integrato, " &
                     "dopo aver effettuato l'invio allo SDI devi impostare 'stato invio'=Invio manuale (9999) "
            Dim EsSostituito As String = "creato"
            If EsisteFile = True Then EsSostituito = "sostituito"
            MsgBox("Il file :" & vbCrLf & NomeFile & vbCrLf &
                   "è stato " & EsSostituito & " nella cartella :" & vbCrLf &
                    CartDestino & Cr, MsgBoxStyle.Information)
            If AproXml.Value = True Then
                Ge.Execute(CartDestino & "\" & NomeFile)
            End If
        End If


        ' The CFP and conto, joined by a space, identify the counterpart for the viewer.
        Dim NDittaVettoreOspitante As String = RsArt!CFP.Value & " " & RsArt!conto.Value

        If AllaConferma = False Then
            ' The viewer is opened only in interactive mode, with SDI formatting when
            ' VisualizzoSdi is checked and raw XML otherwise, and with the recipient email data.
            ' The OpenSSL flag is on when that setting is non-zero.
            Dim IniFileStampe As Database.Database_INIFILE = Database.Database_INIFILE.readValue("DatiDitta", "StampaFE")
            Dim FormatoStampa As XmlEnums.FormatoStampa

            FormatoStampa = XmlEnums.FormatoStampa.XmlPuro
            If VisualizzoSdi.Value Then
                FormatoStampa = XmlEnums.FormatoStampa.SDI
            End If

            Dim DatiEmail As New EngineXml.MAPIobjects
            FunzioniComuni.SettaDatiEmailDestinatarioNew(DatiEmail, TipoDocX.Value, RsArt!Ndoc.Value, RsArt!DtDoc.Value, RsArt!CFP.Value, RsArt!Conto.Value, db)

            Dim HasOpenssl As Boolean = Val(Ge.ReadINIfile(db, "Varie", "OpenSSL")) <> 0

            FrontendXml.FrontEnd.ShowInvoice(Me, IniFileStampe, NomeCompletoFile, FormatoStampa, Me.MdiParent, HasOpenssl, True, NDittaVettoreOspitante, "", DatiEmail)
        End If

        RsArt.Dispose()
        Rs.Dispose()
        Return NomeCompletoFile

    End Function

    Private Sub pConfermaImportazioneFatture_Click(sender As Object, e As EventArgs) Handles pConfermaImportazioneFatture.Click

        ' Any import code other than "FMService" goes to the CSV import; FMService uses the XML
        ' import.
        If CodImportazione.Value <> "FMService" Then
            ImportazioneFattureDaCsv()
            Exit Sub
        End If
        ImportazioneFattureDaXml()

    End Sub
End Class
