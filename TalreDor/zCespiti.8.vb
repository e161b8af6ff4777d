' Deletes, for the year entered in AnnoEliminAut, each asset's depreciation-quota row where one is
' found. Categories are read in code order, then each category's assets, and each asset is loaded
' into the form so the form's own row-deletion and confirm routines do the work. All deletions run
' inside one database transaction, and each asset's result is added to a text report in Rep that
' is saved at the end.
Imports MdbSQL
Imports GeneralCls

Partial Public Class zCespiti
    Inherits Form

    Private Sub pEliminaQuote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pEliminaQuote.Click
        Dim Rep As String = ""
        ' A zero year means no year was entered, so the handler stops before any confirmation or
        ' transaction.
        If AnnoEliminAut.Value = 0 Then
            MsgBox("inserire 'anno calcolo automatico quote'")
            Exit Sub
        End If
        ' The data tab stays hidden while the batch runs and is shown again at the end, whether or
        ' not the user confirms.
        TabControlInserimentoDati.Visible = False
        If MsgBox("Procedo con l'eliminazione delle quote ammortamento anno " & AnnoEliminAut.Value.ToString, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            LabelOperazAutomInCorso.Visible = True
            LabelOperazAutomInCorso.Text = "eliminazione quote ammortamento in corso ..."
            OperazAutomInCorso = True

            ' No deletion is committed until after every category has been processed.
            db.TransactionBegin()
            Cursor = Cursors.WaitCursor
            CC(Rep, "Eliminazione delle quote ammortamento anno " & AnnoEliminAut.Value.ToString)
            Dim s As String
            s = "select * from CategorieCespiti "
            s = s & " order by cod"

            Dim TaCate As Recordset
            TaCate = New Recordset
            TaCate.Open(db, s, False, "", vbNullString, False, True)

            Do While Not TaCate.NoMatch

                Dim TaCesp As Recordset
                TaCesp = New Recordset

                s = "select * from cespiti Where " & Ge.Cw("Categoria", "=", TaCate!cod.Value) & " order by cod"

                TaCesp.Open(db, s, False, "", vbNullString, False, True)

                Do While Not TaCesp.NoMatch

                    ' Setting Rt1 to the asset code with NuovoDoc False lets SettaDati load an
                    ' existing asset, whose Cod, Descrizione and TaInte are read below.
                    Rt1.Value = TaCesp!cod.Value
                    NuovoDoc = False
                    SettaDati()


                    Dim TmpSk As Recordset = New Recordset 'legge tutte le scheda contabili effettuate
                    ' Only the first row matching the year and the cause "Quota amm.to" is handled
                    ' per asset.
                    TmpSk.Open(db, "select * from TmpSkCesp where " & Ge.Cw("Anno", "=", AnnoEliminAut.Value) & " and " & Ge.Cw("DescrCau", "=", "Quota amm.to"), False, "", vbNullString, False, False)
                    If Not TmpSk.NoMatch Then

                        'ABbiamo trovato la quota di ammortamento
                        Dim IdRiga As Long
                        ' Finds the MovCesp_r row by the schedule's Posi and the current asset
                        ' code, so that SettaDatiRiga loads the row to delete.
                        IdRiga = db.RicTabN("MovCesp_r", "ID", "Posi", TmpSk!Posi.Value, "Cod", TaInte!Cod.Value)
                        TaRigheMov.Find("id", IdRiga)
                        NuovaRiga = False
                        SettaDatiRiga()

                        ' The return value only picks which report line is written.
                        If EliminaRigaXClick() Then
                            CC(Rep, "Cespite " + Cod.Value + " " + Descrizione.Value + " quota anno " + AnnoEliminAut.Value.ToString + " eliminata")
                        Else
                            CC(Rep, "Cespite " + Cod.Value + " " + Descrizione.Value + " quota anno " + AnnoEliminAut.Value.ToString + " non eliminata")
                        End If

                    End If


                    ' Visible false serve per forzare ok anche xchè altrimenti misctrue non rende operativa la funzione
                    FrameRigaX.Visible = False
                    GrigliaSkCesp.Enabled = True
                    GrigliaSkCesp.ForeColor = Color.Black
                    ' Runs for every asset, including those with no quota row for the year.
                    ConfermaClick()

                    TmpSk.Dispose()

                    TaCesp.MoveNext()

                Loop
                TaCesp.Dispose()

                TaCate.MoveNext()

            Loop
            TaCate.Dispose()

            CC(Rep, "----------------------------------------------------------------------------------------")
            CC(Rep, "operazione DEFINITIVA terminata")
            db.TransactionCommit()

            Cursor = Cursors.Default
            LabelOperazAutomInCorso.Visible = False
            OperazAutomInCorso = False


            ' The report is saved only after the commit.
            SalvaReport(Rep, "Eliminazione automatica quote ammortamento " & AnnoEliminAut.Value.ToString, True)

            Rt1.Value = ""


        End If
        TabControlInserimentoDati.Visible = True

    End Sub

    Private Sub TabControlInserimentoDati_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlInserimentoDati.Load

    End Sub
End Class
