' Holds event handlers of the invoice-register form. Entering the key-search control rebuilds its
' record source from the current document typology, party and account. The XML button locates an
' electronic invoice, either in the company's active-invoice folder or extracted from the
' database, and opens it in the viewer. Choosing payment codes from the customer also turns on
' grouping by payment code alone.
Imports EngineXml

Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form

    'valori possibili ve,ac

#Region "righedoc"

#End Region

    ''' <summary>
    ''' Runs each time the control gains focus, so the query always reflects the current field
    ''' values rather than those at form load.
    ''' </summary>
    Private Sub CercaPerChiaveRic_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CercaPerChiaveRic.Enter
        Dim s As String = ""
        s = "select tipodoc,DescrTipoDocCausale, chiaveric,ndoc, dtdoc,TotImponibile, TotIva, TotFat, cfp cod, nome,  id "
        s += " from zarticoli "
        s += " where " & Ge.Cw("TipoLogiaDoc", "=", TipoLogiaDoc)
        s += " and " & Ge.Cw("cfp", "=", CFPInte.Value)
        s += " and " & Ge.Cw("cod", "=", ContoInte.Value)
        ' With an empty key the search lists every document of that typology, party type and
        ' account; otherwise it narrows to the given key.
        If ChiaveRic.Value <> "" Then
            s += " and " & Ge.Cw("ChiaveRic", "=", ChiaveRic.Value)
        End If

        CercaPerChiaveRic.zRecordSource = s
    End Sub

    Private Sub LabelRegCorrelate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelRegCorrelate.Load

    End Sub

    Private Sub pVisualizzaXml_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pVisualizzaXml.Click
        '************************************************************
        'apre il file xml delle fatture elettroniche attive/passive
        '************************************************************
        If NomeFileXml.Value <> "" Then
            Dim NomeFile As String = ""
            Dim LeggiDb As String
            ' Type "01" and an empty type both use the active-invoice folder; any other type shows
            ' a message and leaves the name empty.
            Select Case TipoRiva
                Case "01"
                    NomeFile = Ge.CartFattElettrAttive(FunzioniComuni.DbDitta.DirDittaCorrente) & "\" & NomeFileXml.Value
                Case ""
                    NomeFile = Ge.CartFattElettrAttive(FunzioniComuni.DbDitta.DirDittaCorrente) & "\" & NomeFileXml.Value
                Case Else
                    MsgBox("Registro iva di tipo " & TipoRiva & " per il quale non è previsto collegamento con fatture elettroniche")
            End Select
            LeggiDb = ""
            ' When invoice bytes are stored in the database, the folder path is replaced by the
            ' one returned from loading record Articolo, and "DB" is prefixed to the label passed
            ' to the viewer.
            If ByteFattXmlNelDB Then
                NomeFile = FunzioniComuni.CaricaFileXmlDalDB(CLng(Articolo.Value), db)
                LeggiDb = "DB"
            End If
            If Ge.EsisteFile(NomeFile) Then
                Dim ObjMAPI As New MAPIobjects
                ObjMAPI = Nothing
                ' Val of a missing or non-numeric setting is 0, so OpenSSL is True only when
                ' the OpenSSL entry holds a non-zero number.
                Dim OpenSSL As Boolean = (Val(Ge.ReadINIfile(db, "Varie", "OpenSSL", "")) <> 0)
                FunzioniComuni.ShowFileXml(Me, NomeFile, LeggiDb & " " & CFPInte.Value & " " & ContoInte.Value, "", OpenSSL, "", ObjMAPI, False)
            Else
                MsgBox("Non trovo il file " & NomeFile, MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

    Private Sub TabNuovoApri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabNuovoApri.Click
    End Sub
    Private Sub CodPagDaCliente_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles CodPagDaCliente.zChange
        ' Only a True value acts; switching back to False leaves RaggrSoloCodPag unchanged.
        If Valore = True Then
            RaggrSoloCodPag.Value = True
        End If
    End Sub


End Class
