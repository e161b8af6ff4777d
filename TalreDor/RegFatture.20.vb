' Handles a button that prints every invoice of the selected document type and year whose protocol
' number falls in a chosen range, gathering all of them into a single print job. The document
' type's settings in TIPIFATTURE supply the copy count, print type, model, description and header
' image. Each FATTURE row is matched to an articoli record, passed through an optional account
' filter, and added to the shared Mpu job by StampaDocumento_Nuovo. The job is opened before the
' loop and closed after it.
Imports EngineXml
Imports MdbSQL
Imports MpuRe2
Imports WincogeXml

Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form


    Friend Sub pStampaDaA_Nuovo2_Click(sender As Object, e As System.EventArgs) Handles pStampaDaA_Nuovo2.Click
        ' A blank upper bound becomes the lower one, so from 15 to 0 prints protocol 15 alone.
        If AaNprot.Value = 0 Then AaNprot.Value = DaNprot.Value
        If DaNprot.Value = 0 Or AaNprot.Value = 0 Then
            MsgBox("Impostare  'Protocollo da n. a n.'")
            Exit Sub
        End If

        ' The button stays disabled while the run lasts, which blocks a second click; each exit
        ' after this point enables it again.
        pStampaDaA_Nuovo2.Enabled = False
        Dim Copie As Integer = db.RicTabN("TIPIFATTURE", "COPIE", "COD", TipoDocX.Value)
        Dim TipoStampa As String = db.RicTabN("TIPIFATTURE", "TIPOSTAMPA", "COD", TipoDocX.Value)
        Dim nomeModello As String = db.RicTabN("TIPIFATTURE", "MODELLOSTAMPA", "COD", TipoDocX.Value)
        Dim ImmagineIntestazione As String = db.RicTabN("TIPIFATTURE", "ImmagineIntestazione", "COD", TipoDocX.Value)
        Dim Doc As String = db.RicTabN("TIPIFATTURE", "descrizione", "COD", TipoDocX.Value)
        ' The header image name is stored relative to the current company's folder and is turned
        ' into a full path here.
        If ImmagineIntestazione <> "" Then
            ImmagineIntestazione = DbDitta.DirDittaCorrente & "\" & ImmagineIntestazione
        Else
            ImmagineIntestazione = ""
        End If
        ' Printing needs both a print type and a model, so without either the run stops before any
        ' job is opened.
        If TipoStampa = "" Or nomeModello = "" Then
            MsgBox("I documenti non possono essere stampati in quanto nelle impostazioni del tipo documento non è inserito 'tipo stampa' e 'modello' ", MsgBoxStyle.Information)
            pStampaDaA_Nuovo2.Enabled = True
            Exit Sub
        End If

        Dim rec As New MdbSQL.Recordset
        Dim Fatture As New MdbSQL.Recordset

        Dim multiPagina As Boolean = True

        Dim MS As New MpuRe2.Mpu
        ' The print job is opened once, and a row holding the header image is started before any
        ' document is added.
        If multiPagina Then
            MS.Apri(DbDitta, TipoStampa, nomeModello, False, 1, Doc, Copie, False, True, False, False)
            MS.NuovaRiga()
            MS.StCampo("ImmagineIntestazione", ImmagineIntestazione, "", True)
        End If
        Dim sql As String = "Select * from FATTURE where " & Ge.Cw("tipodoc", "=", TipoDocX.Value) & " and " & _
                Ge.Cw("anno", "=", AnnoX.Value)
        sql &= " And " & Ge.Cw("Nprot", ">=", DaNprot.Value)
        sql &= " And " & Ge.Cw("Nprot", "<=", AaNprot.Value)
        ' Sorting by Nprot and then Est keeps the printed documents in protocol order.
        sql &= " Order by Nprot,Est"
        Fatture.Open(db, sql, False, "", Nothing, False, False, Nothing, 30)
        Do While Not Fatture.NoMatch
            ' A new articoli record is opened for each invoice row and disposed at the end of the
            ' iteration.
            rec.Open(db, "Select * from articoli where " & Ge.Cw("Articolo", "=", Fatture.Field("Articolo").value), False, "", Nothing, False, False, Nothing, 30)
            If rec.NoMatch Then
                MsgBox("La registrazione non esiste")
            Else
                '29/07/2016
                If StBloccoSoloConto.Value = "" OrElse (rec.Field("CFP").value = StBloccoSoloCfp.Value And rec.Field("CONTO").value = StBloccoSoloConto.Value) Then
                    ' This is reached only when StBloccoSoloConto is empty or the record's CFP and
                    ' CONTO both match the filter fields. Protocols with a non-empty Est are only
                    ' reported, not printed.
                    If rec.Field("Est").value = "" Then
                        If multiPagina Then
                            ' Each qualifying document is appended to the shared MS job rather
                            ' than printed on its own.
                            StampaDocumento_Nuovo(1, False, Fatture, rec, MS)
                        Else
                            Dim NomeFileXml As String = Ge.CartFattElettrAttive(DbDitta.DirDittaCorrente) + "\" + rec.Field("NomeFileXml").value
                            If Not Ge.EsisteFile(NomeFileXml) Then
                                MsgBox("il file" & vbCrLf & NomeFileXml & vbCrLf & "non esiste", MsgBoxStyle.Exclamation)
                                rec.Dispose()
                                Fatture.Dispose()
                                pStampaDaA_Nuovo2.Enabled = True
                                Exit Sub
                            End If
                            Dim TmpImgBytes As Object = Nothing

                            Dim Outlook As New MAPIobjects
                            SettaDatiEmailDestinatarioNew(Outlook, Fatture.Field("TipoDoc").value, rec.Field("Ndoc").value, rec.Field("DtDoc").value, rec.Field("CFP").value, rec.Field("Conto").value, db)

                            Dim EnableOpenSSL As Boolean = Val(Ge.ReadINIfile(db, "Varie", "OpenSSL", "")) <> 0
                            ShowFileXml(Me, NomeFileXml, "", TmpImgBytes, EnableOpenSSL, rec.Field("cfp").value + rec.Field("Conto").value, Outlook, False)
                        End If
                    Else
                        MsgBox(("Il protocollo " & rec.Field("Nprot").Value.ToString & "/") + rec.Field("Est").value + " deve essere selezionato singolarmente")
                    End If
                End If
            End If
            rec.Dispose()
            Fatture.MoveNext()
        Loop
        Fatture.Dispose()
        If multiPagina Then
            ' The row opened before the loop is ended and the job is finished only after every row
            ' has been processed.
            MS.FineRiga()
            MS.FineStampa(False, "", "", "", False)
        End If
        pStampaDaA_Nuovo2.Enabled = True
    End Sub
End Class
