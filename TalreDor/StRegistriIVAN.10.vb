' Prints the VAT settlement records selected by a query as report rows: a header row first, then
' one row per record, with the amount computed by shared helpers. Whether pro-rata applies is
' checked once, before the loop, and reused for every row.
Partial Public Class StRegistriIvaN
    Inherits System.Windows.Forms.Form

    Public Function StampaLiquidazioneIvaLocale(ByVal sq As String, ByVal db As MdbSQL.Mdb, ByVal St As MpuRe2.Mpu, Optional ByVal EvidenzioPeriodo As Boolean = False) As Boolean
        'dalla posizione del record disposizioni IVA basata su sq, stampa le Liquidazioni
        'e prima di tutto totalizza il periodo interessato

        Dim rs As New MdbSQL.Recordset
        Dim Decrizione As String
        Dim ImportoLiquidazione As Decimal
        rs.Open(db, sq)
        ' The result is True only when the query returned at least one record, but the header row
        ' is printed either way.
        If rs.NoMatch Then
            StampaLiquidazioneIvaLocale = False
        Else
            StampaLiquidazioneIvaLocale = True
        End If

        Dim EsisteProrata As Boolean
        EsisteProrata = FunzioniComuni.RestituisceSeCeProrata(rs, db)

        St.NuovaRiga()
        St.StCampo("titoloimponibile", "Importo al netto dell'IVA")
        St.FineRiga()

        Do Until rs.NoMatch
            ' The amount printed is computed by the helper from the pro-rata flag, not read from
            ' the "importo" field.
            ImportoLiquidazione = FunzioniComuni.CalcolaImportoIvaDaSommare(rs, EsisteProrata, db)


            St.NuovaRiga()
            Decrizione = FunzioniComuni.RestituisceDecrizioneLiqIva(rs, db)

            If EvidenzioPeriodo = True Then
                Decrizione = Decrizione + "(in liquidaz. " + db.RicTabN("Mesi", "Descrizione", "Cod", rs.Field("MeseTrim").Value) + ")"
            End If

            St.StCampo("riva", rs.Field("RIVA").Value)
            St.StCampo("descrliquidazione", Decrizione)
            If Not rs.Field("imponibile").Value = 0 Then St.StCampo("ImponibileLiquidazione", rs.Field("imponibile").Value)
            ' This is a string comparison, so only codes that sort before "X" also print the raw
            ' "importo" field.
            If rs.Field("Riva").Value < "X" Then St.StCampo("XImportoLiquidazione", rs.Field("importo").Value)
            St.StCampo("ImportoLiquidazione", ImportoLiquidazione)
            St.FineRiga()
            rs.MoveNext()
        Loop
        ' The recordset is released only after every row has been printed.
        rs.Dispose()

    End Function

End Class
