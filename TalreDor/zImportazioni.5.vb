Imports MdbSQL
Imports GeneralCls
Partial Public Class zImportazioni
    Inherits System.Windows.Forms.Form

#Region " Cespiti "
    ''' <summary>
    ''' Deletes all assets, then adds each legacy asset in ncesp order, keyed by ncesp through
    ''' RiempieDiZeriSx with length 4, and logs how many rows were added.
    ''' </summary>
    Private Sub Cespiti()
        Dim i As Integer
        Dim n As Integer
        Dim NomeTab As String
        Dim Dt As DataTable
        Dim Dv As DataView
        Dim Tb As Recordset
        Dim Des As String

        NomeTab = "Cespiti"
        ' Because 1=1 removes fixed rows too, a code already present below must have been written
        ' earlier in this run from a repeated ncesp.
        db.Execute("delete from " & NomeTab & " where 1=1", True)

        Dt = EN.ConverteInDataTable(StrCon & NomeFileCont32, "Cespiti")

        Dv = New DataView(Dt)
        Dv.RowFilter = ""
        Dv.Sort = "ncesp"

        Tb = New Recordset
        Try
        Tb.Open(db, "select * from " & NomeTab & " where 1=0", False, "", Nothing, False, False, Nothing, 30)
        MemLog("Importazione " & NomeTab.ToUpper, 0, "", 0)
        For i = 0 To Dv.Count - 1
            Dim Cod As String = Ge.RiempieDiZeriSx(CLng(Dv(i)("Ncesp")), 4)
            If db.Esiste(NomeTab, "cod", Cod) Then
                If db.RicTabN(NomeTab, "Fisso", "cod", Cod) = False Then
                    MemLog("***   NON IMPORTATO codice " & Cod & ": già esistente", 0, "", 0)
                End If
            Else
                Tb.AddNew()
                Tb("Cod").Value = Ge.RiempieDiZeriSx(CLng(Dv(i)("Ncesp")), 4)
                Des = Dv(i)("Descrizione").ToString
                ' The legacy code, S/N, used flag, location and correlated asset are appended to
                ' Des only when present.
                If Dv(i)("codice").ToString <> "" Then Des = Des & " cod. " & Dv(i)("codice").ToString
                If Dv(i)("SN").ToString <> "" Then Des = Des & " S/N " & Dv(i)("SN").ToString
                If Dv(i)("usato") = True Then Des &= " BENE USATO "
                If Dv(i)("ubicaz").ToString <> "" Then Des = Des & " Ubicaz. " & Dv(i)("Ubicaz").ToString
                ' AndAlso checks for DBNull first, so a null CespCorr is never compared with 0.
                If Not IsDBNull(Dv(i)("CespCorr")) AndAlso Dv(i)("CespCorr") <> 0 Then Des &= " Cesp.correlato " & Ge.RiempieDiZeriSx(CLng(Dv(i)("cespcorr")), 4)
                Dim xDes As String = Des
                ' Descrizione keeps only 80 characters; a 95-character Des puts its first 80
                ' characters here and all 95 in DescrizioneEstesa.
                If xDes.Length > 80 Then xDes = xDes.Substring(0, 80)
                Tb("Descrizione").Value = xDes
                If Des.Length > 80 Then
                    Tb("DescrizioneEstesa").Value = Des
                End If
                Tb("Categoria").Value = Dv(i)("Cat")
                Tb("DataEntrInFunz").Value = Dv(i)("Dal")
                Tb("CDC").Value = ""
                Tb("TipoAgFisc").Value = ""
                Tb("PercAgFisc").Value = 0
                Tb("Fisso").Value = False
                Tb.Update()
                ' n counts only added rows, not skipped codes.
                n += 1
                Label1.Text = NomeTab.ToUpper & " " & n.ToString
                Label1.Refresh()
            End If
        Next
        Finally
            ' The Finally releases the recordset even if a row fails; Dv and Dt are disposed only
            ' after a full loop.
            Tb.Dispose()
        End Try
        Dv.Dispose()
        Dt.Dispose()

        MemLog(NomeTab.ToUpper & " n.rec.importati " & n.ToString & "        ", 0, "", 0)
        MemLog("", 0, "", 0)
    End Sub
#End Region

End Class
