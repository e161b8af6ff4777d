' Code for a form that prints filled modules, imports front-page and module data from a
' semicolon-separated CSV file, loads an XML file and opens help pages. pImporta_Click reads the
' file, splits it into rows and strips quotes and spaces from each row with ToglieChr32e34. It
' sends row 0 to ImportaDaCsvFrontespizio and rows 1 to 3 to ImportaDaCsvModulo under the keys
' "L1", "L2" and "L3", parsing amounts through RestDecimalDaStringa. Module fields are reached by
' module key plus field name through CampoModulo, the same lookup StampaModulo uses when printing
' them.
Partial Public Class ComunLiqIvaDLL

    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Writes one output row per module, framed by NuovaRiga and FineRiga, with 21 fields in a
    ''' fixed order. Nothing is written, not even an empty row, when ModuloCompilato returns False
    ''' for the key.
    ''' </summary>
    Private Sub StampaModulo(ByVal Lx As String, ByVal St As MpuRe2.Mpu)
        If Not ModuloCompilato(Lx) Then Exit Sub
        St.NuovaRiga()
        StCampoDelModulo(Lx, "NumeroModulo", St)
        StCampoDelModulo(Lx, "Mese", St)
        StCampoDelModulo(Lx, "Trimestre", St)
        StCampoDelModulo(Lx, "Subfornitura", St)
        StCampoDelModulo(Lx, "EventiEccezionali", St)
        StCampoDelModulo(Lx, "TotaleOperazioniAttive", St)
        StCampoDelModulo(Lx, "TotaleOperazioniPassive", St)
        StCampoDelModulo(Lx, "IvaEsigibile", St)
        StCampoDelModulo(Lx, "IvaDetratta", St)
        StCampoDelModulo(Lx, "IvaDovuta", St)
        StCampoDelModulo(Lx, "IvaCredito", St)
        StCampoDelModulo(Lx, "DebitoPrecedente", St)
        StCampoDelModulo(Lx, "CreditoPeriodoPrecedente", St)
        StCampoDelModulo(Lx, "CreditoAnnoPrecedente", St)
        StCampoDelModulo(Lx, "VersamentiAutoUE", St)
        StCampoDelModulo(Lx, "CreditiImposta", St)
        StCampoDelModulo(Lx, "InteressiDovuti", St)
        StCampoDelModulo(Lx, "Metodo", St)
        StCampoDelModulo(Lx, "Acconto", St)
        StCampoDelModulo(Lx, "ImportoDaVersare", St)
        StCampoDelModulo(Lx, "ImportoACredito", St)
        St.FineRiga()
    End Sub

    ''' <summary>
    ''' Passes the field name together with the current value of that field in module Lx, so the
    ''' printed label and the looked-up field always match.
    ''' </summary>
    Private Sub StCampoDelModulo(ByVal Lx As String, ByVal Campo As String, ByVal St As MpuRe2.Mpu)
        St.StCampo(Campo, CampoModulo(Lx, Campo).Value, "", False)
    End Sub

    Private Sub L1IvaDetratta_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles L1IvaDetratta.zLeave

    End Sub

    Private Sub pLinkAgenziaEntrate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pLinkAgenziaEntrate.Click
        With New Process
            With .StartInfo
                .UseShellExecute = True
                .FileName = "https://www.agenziaentrate.gov.it/portale/web/guest/schede/comunicazioni/liquidazioni-periodiche-iva/modello-e-istruzioni-_comunicaz-liquidaz-per-iva"
            End With
            ' The Process object is never started. It only holds StartInfo, whose FileName is
            ' handed to ApriConSistema to open the page.
            Utility.Util.ApriConSistema(.StartInfo.FileName)
        End With
    End Sub

    Private Sub LabelIstruzioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelIstruzioni.Click
        With New Process
            With .StartInfo
                .UseShellExecute = True
                .FileName = "http://help.example/manuale/ComunicazPeriodicaIva-McHelp1.aspx"
            End With
            ' As with the other link, only the FileName string is used and the Process is not
            ' started.
            Utility.Util.ApriConSistema(.StartInfo.FileName)
        End With
    End Sub

    Private Sub Licenza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Licenza.Click
    End Sub

    Private Sub pImporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pImporta.Click
        Dim Formato As String = "csv"
        Dim NomeFile As String = Ge.SfogliaFile("", "", Formato, True, "")
        ' An empty return ends the import with no message. A non-empty name is then checked for
        ' existence before reading.
        If NomeFile = "" Then Exit Sub
        If Not Ge.EsisteFile(NomeFile) Then MsgBox("Il file selezionato non esiste", MsgBoxStyle.Information) : Exit Sub
        Dim DatiFile As String
        Try
            DatiFile = System.IO.File.ReadAllText(NomeFile)
        Catch Ex As Exception
            MsgBox("Impossibile aprire il file" & vbLf & Ex.ToString)
            Exit Sub
        End Try
        ' Empty entries are removed, so blank lines are skipped and row indexes below count only
        ' non-empty lines. At most 999 pieces are produced.
        Dim Righe As String() = DatiFile.Split("" & vbCr & vbLf, 999, StringSplitOptions.RemoveEmptyEntries)
        If Righe.Length = 0 Then MsgBox("File incompatibile, impossibile importare", MsgBoxStyle.Information) : Exit Sub
        Dim Colonne As String()
        Colonne = Righe(0).Split(";")
        ' Cleans the array in place. Colonne itself is changed, so the test on Colonne(0) sees the
        ' value without quotes or spaces.
        ToglieChr32e34(Colonne)
        ' The first non-empty row must have type "0". Otherwise nothing at all is imported, not
        ' even the module rows.
        If Colonne(0) = "0" Then
            ImportaDaCsvFrontespizio(Colonne)
        Else
            MsgBox("Manca record 0, impossibile importare", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' A file with only the type-0 row still keeps the imported front-page data and only warns.
        If Righe.Length < 2 Then
            MsgBox("sul file non risultano righe di tipo 1", MsgBoxStyle.Information)
        Else
            Colonne = Righe(1).Split(";")
            ToglieChr32e34(Colonne)
            If Colonne(0) = "1" Then
                ImportaDaCsvModulo("L1", Colonne)
            Else
                MsgBox("i dati potrebbero essere importati in modo parziale ", MsgBoxStyle.Information)
            End If
        End If

        ' The second and third type-1 rows fill modules L2 and L3. A row whose first column is not
        ' "1" is skipped with a warning, and the rows after it are still processed.
        If Righe.Length >= 3 Then
            Colonne = Righe(2).Split(";")
            ToglieChr32e34(Colonne)
            If Colonne(0) = "1" Then
                ImportaDaCsvModulo("L2", Colonne)
            Else
                MsgBox("i dati potrebbero essere importati in modo parziale ", MsgBoxStyle.Information)
            End If
        End If
        If Righe.Length >= 4 Then
            Colonne = Righe(3).Split(";")
            ToglieChr32e34(Colonne)
            If Colonne(0) = "1" Then
                ImportaDaCsvModulo("L3", Colonne)
            Else
                MsgBox("i dati potrebbero essere importati in modo parziale ", MsgBoxStyle.Information)
            End If
        End If
        ' Rows after the fourth are never imported. The user is only told they exist.
        If Righe.Length > 4 Then
            MsgBox("sul file risultano più di 3 righe di tipo 1", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Reads columns 1 to 6; column 0 is the record type. Colonna is advanced before each read so
    ''' that, if a short row throws, the message names the column that failed. Fields set before the
    ''' failure keep their new values.
    ''' </summary>
    Private Sub ImportaDaCsvFrontespizio(ByVal Valore As String())
        Dim Colonna As Integer = 0
        Try
            Colonna += 1
            CodiceFiscale.Value = Valore(Colonna)
            Colonna += 1
            AnnoImposta.Value = Val(Valore(Colonna))
            Colonna += 1
            PartitaIVA.Value = Valore(Colonna)
            Colonna += 1
            CFDichiarante.Value = Valore(Colonna)
            Colonna += 1
            CodiceCaricaDichiarante.Value = Valore(Colonna)
            ' The declarant signature is set as soon as the role code column has been read,
            ' whatever its content.
            FirmaDichiarazione.Value = True
            Colonna += 1
            CFIntermediario.Value = Valore(Colonna)
            ' A non-empty intermediary code sets the commitment to "1" and signs for the
            ' intermediary. An empty one clears both. DataImpegno is set to the current time in
            ' both branches.
            If CFIntermediario.Value <> "" Then
                ImpegnoPresentazione.Value = "1"
                DataImpegno.Value = Now
                FirmaIntermediario.Value = True
            Else
                ImpegnoPresentazione.Value = ""
                DataImpegno.Value = Now
                FirmaIntermediario.Value = False
            End If
        Catch Ex As Exception
            MsgBox("record 0 Dati frontespizio: errore colonna n." & Colonna.ToString & " i dati potrebbero essere importati in modo parziale", MsgBoxStyle.Information)
        End Try
    End Sub


    ''' <summary>
    ''' Fills module Lx from columns 1 to 18. A row of exactly 19 columns is the expected shape.
    ''' Fewer columns throw at the first missing index and leave the earlier fields already set.
    ''' </summary>
    Private Sub ImportaDaCsvModulo(ByVal Lx As String, ByVal Valore As String())
        Dim Colonna As Integer = 0
        Try
            Colonna += 1
            CampoModulo(Lx, "Mese").Value = Valore(Colonna)
            Colonna += 1
            CampoModulo(Lx, "Trimestre").Value = Valore(Colonna)
            Colonna += 1
            ' Every amount, including Metodo, goes through RestDecimalDaStringa, so both comma and
            ' dot are accepted as the decimal separator.
            CampoModulo(Lx, "TotaleOperazioniAttive").Value = RestDecimalDaStringa(Valore(Colonna))
            Colonna += 1
            CampoModulo(Lx, "TotaleOperazioniPassive").Value = RestDecimalDaStringa(Valore(Colonna))
            Colonna += 1
            CampoModulo(Lx, "IvaEsigibile").Value = RestDecimalDaStringa(Valore(Colonna))
            Colonna += 1
            CampoModulo(Lx, "IvaDetratta").Value = RestDecimalDaStringa(Valore(Colonna))
            Colonna += 1
            CampoModulo(Lx, "IvaDovuta").Value = RestDecimalDaStringa(Valore(Colonna))
            Colonna += 1
            CampoModulo(Lx, "IvaCredito").Value = RestDecimalDaStringa(Valore(Colonna))
            Colonna += 1
            CampoModulo(Lx, "DebitoPrecedente").Value = RestDecimalDaStringa(Valore(Colonna))
            Colonna += 1
            CampoModulo(Lx, "CreditoPeriodoPrecedente").Value = RestDecimalDaStringa(Valore(Colonna))
            Colonna += 1
            CampoModulo(Lx, "CreditoAnnoPrecedente").Value = RestDecimalDaStringa(Valore(Colonna))
            Colonna += 1
            ' In the file, CreditiImposta comes before VersamentiAutoUE, which is the reverse of
            ' their order in StampaModulo.
            CampoModulo(Lx, "CreditiImposta").Value = RestDecimalDaStringa(Valore(Colonna))
            Colonna += 1
            CampoModulo(Lx, "VersamentiAutoUE").Value = RestDecimalDaStringa(Valore(Colonna))
            Colonna += 1
            CampoModulo(Lx, "InteressiDovuti").Value = RestDecimalDaStringa(Valore(Colonna))
            Colonna += 1
            CampoModulo(Lx, "Metodo").Value = RestDecimalDaStringa(Valore(Colonna))
            Colonna += 1
            CampoModulo(Lx, "Acconto").Value = RestDecimalDaStringa(Valore(Colonna))
            Colonna += 1
            CampoModulo(Lx, "ImportoDaVersare").Value = RestDecimalDaStringa(Valore(Colonna))
            Colonna += 1
            CampoModulo(Lx, "ImportoACredito").Value = RestDecimalDaStringa(Valore(Colonna))

        Catch Ex As Exception
            MsgBox("record " & Lx & ": errore colonna n." & Colonna.ToString & " i dati potrebbero essere importati in modo parziale", MsgBoxStyle.Information)
            Exit Sub
        End Try
        ' This runs only when every column was read. One message is shown per imported module.
        If Valore.Length > 19 Then
            MsgBox("sul record  " & Lx & " ci sono più di 19 colonne", MsgBoxStyle.Information)
        Else
            MsgBox("File .CSV caricato correttamente.")
        End If
    End Sub
    ''' <summary>
    ''' Removes every double quote and then every space, including spaces inside a value. It works
    ''' on the caller's array directly, since the array reference is shared.
    ''' </summary>
    Private Sub ToglieChr32e34(ByVal Valore As String())
        Dim IC As Integer
        For IC = 0 To Valore.Length - 1
            Valore(IC) = Valore(IC).Replace("""", "")
        Next
        For IC = 0 To Valore.Length - 1
            Valore(IC) = Valore(IC).Replace(" ", "")
        Next
    End Sub
    ''' <summary>
    ''' Parses the integer part with Val and adds the fraction as "0." plus the digits. For example,
    ''' "-12,5" becomes "-12.5", giving V = -12, and the leading minus then subtracts 0.5 to give
    ''' -12.5.
    ''' </summary>
    Public Function RestDecimalDaStringa(ByVal Valore As String) As Decimal
        Valore = Valore.Replace(",", ".")
        Dim Dx As String() = Valore.Split(".")
        Dim V As Decimal
        ' Val is used for both parts, so text it cannot read yields 0 instead of throwing.
        V = Val(Dx(0))
        Select Case Dx.Count

            Case 1
            Case 2
                ' The sign is taken from the first character because the fraction is always parsed
                ' as positive and must move V away from zero for negatives.
                If Mid(Valore, 1, 1) <> "-" Then
                    V += Val("0." & Dx(1))
                Else
                    V -= Val("0." & Dx(1))
                End If
            ' More than one separator, for example "1.234,56", which becomes "1.234.56", shows an
            ' error and returns 0.
            Case Else
                RestDecimalDaStringa = 0
                MsgBox("Valore " & Valore & vbLf & "c'e più di un separatore decimale", MsgBoxStyle.Critical)
                V = 0
        End Select
        Return V
    End Function

    Private Sub btnOpenFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpenFile.Click

        Dim openFileDialog1 As New OpenFileDialog()
        Dim file As String
        Dim result As Boolean


        ' The dialog opens in a fixed folder and lists only .xml files. Cancelling does nothing.
        openFileDialog1.InitialDirectory = "C:\Tmp"
        openFileDialog1.Filter = "xml files (*.xml)|*.xml"
        If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            file = openFileDialog1.FileName
            ' LoadFileXml's Boolean result only selects which message is shown; no other action
            ' depends on it.
            result = LoadFileXml(file)
            If result = True Then
                MsgBox("I dati della liquidazione e del frontespizio sono stati caricati dal file selezionato")
            Else
                MsgBox("I dati della liquidazione e del frontespizio potrebbero non essere stati caricati correttamente dal file selezionato")
            End If
        End If
    End Sub

End Class
