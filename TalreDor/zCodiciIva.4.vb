' Prints, duplicates, displays and imports VAT codes and their links to the lines of the annual
' VAT return for this form. Printing reads CODICIIVA in code order and writes one row per code.
' Duplicating prompts for a new code, copies the selected record and reopens it for editing.
' Display fills TmpGrCodIva with a header row per code followed by that code's year links, then
' binds the grid to it. Import opens a second company database, copies or compares codes and
' replaces the chosen year's lines and links, all inside one transaction that is committed only
' for a definitive import.
Imports System.Data.OleDb
Imports MdbSQL.Mdb
Imports MdbSQL.Field
Imports MdbSQL.Recordset
Imports System.Data.SqlTypes
Imports System.Data.SqlClient.SqlException
Imports System.Security.Permissions
Imports MpuRe2.Mpu
Imports GeneralCls.GeneralCls
Partial Public Class zCodiciIva
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the VAT code printout in a single section: a page heading, a ruled line, one row per
    ''' code with its code and description, then a closing ruled line before the print is finished.
    ''' </summary>
    Private Sub PConfermaStCodiva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConfermaStCodiva.Click
        Dim Stampa As New SelriTix.Mpu
        With Stampa
            ' The print is opened on DbDitta, while the records below are read through db.
            .Apri(DbDitta, "StCodIva", "base", False, 1, "Codici Iva", 1, False, False)
            .InizioSezione(1)
            FunzioniComuni.IntestaFoglio(db, Stampa, "", "", "", "", "Pag.", False)
            .SaltaRighe(2)
            .NuovaRiga()
            .StCampo("linea", "", "", False)
            .FineRiga()
            .SaltaRighe(3)
            ' The wait cursor stays on for the whole read loop and is reset only after the
            ' recordset is disposed.
            Me.Cursor = Cursors.WaitCursor
            Dim Rs As New MdbSQL.Recordset
            ' The WHERE 1=1 filter selects every row, and ORDER BY COD sets the printed order.
            Rs.Open(db, "SELECT * FROM CODICIIVA WHERE 1=1 ORDER BY COD", False, "", Nothing, False, True, Nothing, 30)
            ' The loop ends when NoMatch turns true after MoveNext passes the last record, so an
            ' empty table prints only the heading and the two ruled lines.
            While Not Rs.NoMatch
                .NuovaRiga()
                .StCampo("conto", Rs("cod").Value, "", False)
                .StCampo("descrizione", Rs("descrizione").Value, "", False)
                .FineRiga()
                Rs.MoveNext()
            End While
            .SaltaRighe(2)
            .NuovaRiga()
            .StCampo("linea", "", "", False)
            .FineRiga()
            .SaltaRighe(3)
            Rs.Dispose()

            Me.Cursor = Cursors.Default

            .FineSezione()
            .FineStampa(False, "", "")
        End With
    End Sub

    Private Sub Frame2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ContoCostiNonDed_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ContoCostiNonDed.Trovato

    End Sub

    ''' <summary>
    ''' The binocular button of the account field is handed to ContoZbinocolo with the field itself.
    ''' </summary>
    Private Sub ContoCostiNonDed_zBinocolo() Handles ContoCostiNonDed.zBinocolo
        ContoZbinocolo(ContoCostiNonDed, True)
    End Sub

    Private Sub ContoCostiNonDed_zTrePtPremuto() Handles ContoCostiNonDed.zTrePtPremuto
        ' The three-dots button opens the register with kind "P" and the account value currently
        ' typed in the field.
        ApreAnagrafiche("P", CStr(ContoCostiNonDed.Value), MdiParent)
    End Sub

    Private Sub TabControl1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Load

    End Sub

    Private Sub Rt1_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Rt1.Trovato

    End Sub

    ''' <summary>
    ''' Prints the grid's current record source as a table at font size 8.25, using the form caption
    ''' as its title.
    ''' </summary>
    Private Sub pStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pStampa.Click
        With New MpuRe2.Mpu
            .StampaTabella(db, Rt1.zRecordSource, 8.25, True, Me.Text, "")
        End With
    End Sub

    Private Sub Natura_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Natura.Trovato

    End Sub

    Private Sub Frame4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TabNuovoApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabNuovoApri.Click

    End Sub

    Private Sub GrigliaRighi_r_Trovato(ByVal ID As Long) Handles GrigliaRighi_r.Trovato

    End Sub

    ''' <summary>
    ''' Copies the selected VAT code to a new code given by the user, then opens the new record for
    ''' editing.
    ''' </summary>
    Private Sub pDuplica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pDuplica.Click
        ' Nothing can be duplicated without a selected source code, so the user is told and the
        ' method stops.
        If Rt1.Value = "" Then
            MsgBlu(Rt1, "Selezionare un codice iva", Me, 0, 0)
            Return
        End If
' The label is the retry point when the typed code is too long, so the prompt repeats until the
' input is empty or at most 10 characters.
Rich:
        Dim NewCod As String = InputBox("Creazione di un nuovo CODICE IVA duplicando i dati del codice " + Rt1.Value + vbNewLine + vbNewLine + "Inserire un nuovo codice", "Duplicazione codice iva", "", -1, -1)
        ' An empty reply, which is what the user gets by pressing Cancel, ends the method without
        ' any change.
        If NewCod = "" Then
            Exit Sub
        Else
            ' The code is made upper case before both the length check and the existence check.
            ' For example, "n22" becomes "N22" and is then looked up as "N22".
            NewCod = NewCod.ToUpper
            If NewCod.Length > 10 Then
                MsgBox("Lunghezza massima codice 10 caratteri")
                GoTo Rich
            End If
        End If
        ' A code that already exists stops the method instead of prompting again.
        If db.Esiste(Tabe, "COD", NewCod) Then
            MsgBox("Codice " + NewCod + " già esistente", vbExclamation)
            Exit Sub
        End If
        ' TaInte is opened on the single record of the selected code so that DuplicaRecord copies
        ' it with Cod set to the new value.
        TaInte.Open(db, "Select * from CodiciIva where " + Ge.Cw("cod", "=", Rt1.Value), False, "", Nothing, False, False, Nothing, 30)
        If TaInte.DuplicaRecord("Cod", NewCod) Then
            TaInte.Dispose()
            ' Selecting the new code before clicking PApri makes the open action load the copy
            ' rather than the source code.
            Rt1.Value = NewCod
            PApri.PerformClick() 'cosi lo apre in modifica
        Else
            TaInte.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the TmpGrCodIva work table from scratch and then shows it in the VisGriglia grid
    ''' under a title that carries the year from AnnoZ.
    ''' </summary>
    Private Sub btnVisualizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisualizza.Click
        Dim StX As New MpuRe2.Mpu
        Dim RsTmpGrCodIva As New MdbSQL.Recordset
        ' The table is emptied first, so every display shows only the rows written by this call.
        db.Execute("Truncate Table TmpGrCodIva", True)
        ' The WHERE 1=0 filter returns no rows, which gives a recordset that is used only for
        ' appending.
        RsTmpGrCodIva.Open(db, "select * from TmpGrCodIva where 1=0", False, "", Nothing, False, False, Nothing, 30)
        LeggeRighidiRighi(RsTmpGrCodIva, StX)
        RsTmpGrCodIva.Dispose()
        ' The grid's query lists the columns in display order. AspRiga stays in it because intesta
        ' sets it to 3 on the header rows.
        VisGriglia.GrigliaMov.ZRecordSource = "select Cod,Descrizione,CodRigo,DescrizioneRigo,SplitPay,TipoRiva,Note,Anno,AspRiga,id from TmpGrCodIva"
        VisGriglia.GrigliaMov.Visible = True
        VisGriglia.TabellaPerAprireConDoppioClick.Text = ""
        ApreVisGriglia("Collegamenti dichiarazione iva " & AnnoZ.Value.ToString)
        ' The grid receives db and is refreshed only after ApreVisGriglia has run.
        VisGriglia.GrigliaMov.Db = db
        VisGriglia.GrigliaMov.McRefresh1(False)

    End Sub
    ''' <summary>
    ''' For each VAT code, in code order, writes one header row, then one row per link in Righi_R
    ''' for that code and the year in AnnoZ, then one empty row. A code with no links still gets its
    ''' header row and its empty row.
    ''' </summary>
    Private Sub LeggeRighidiRighi(ByVal RsTmpGrCodIva As MdbSQL.Recordset, ByVal StX As MpuRe2.Mpu)
        Dim StSql As String = ""
        StSql = "select * from CodiciIva where 1=1 " + " order by cod"
        Dim RsCodIva As New MdbSQL.Recordset
        RsCodIva.Open(db, StSql, False, "", Nothing, False, True, Nothing, 30)
        While Not RsCodIva.NoMatch
            ' Links are filtered on both the code and the AnnoZ year, so links from other years
            ' never appear.
            StSql = "select * from Righi_R where 1=1 " + " And " + Ge.Cw("CodIva", "=", RsCodIva("cod").Value) + " and " + Ge.Cw("Anno", "=", AnnoZ.Value)
            Dim RsRighiR As New MdbSQL.Recordset
            ' The header row is written before the link query runs, so it comes first in the
            ' table, ahead of that code's links.
            intesta(RsTmpGrCodIva, RsCodIva)
            RsRighiR.Open(db, StSql, False, "", Nothing, False, True, Nothing, 30)
            While Not RsRighiR.NoMatch
                RsTmpGrCodIva.AddNew()
                RsTmpGrCodIva("Anno").Value = RsRighiR("Anno").Value
                RsTmpGrCodIva("CodRigo").Value = RsRighiR("Cod").Value
                RsTmpGrCodIva("SplitPay").Value = RsRighiR("SplitPay").Value
                RsTmpGrCodIva("Note").Value = RsRighiR("Note").Value
                RsTmpGrCodIva("TipoRiva").Value = RsRighiR("TipoRiva").Value
                ' The line description is looked up by code and year of the link.
                RsTmpGrCodIva("DescrizioneRigo").Value = db.RicTabN("Righi", "Descrizione", "cod", RsRighiR("cod").Value, "Anno", RsRighiR("Anno").Value)
                RsTmpGrCodIva.Update()

                RsRighiR.MoveNext()
            End While
            ' An empty record closes each code's group, which leaves a blank line between groups
            ' in the grid.
            RsTmpGrCodIva.AddNew()
            RsTmpGrCodIva.Update()
            RsRighiR.Dispose()
            RsCodIva.MoveNext()
        End While
        RsCodIva.Dispose()

    End Sub
    ''' <summary>
    ''' Appends one header row that carries only the code, its description and AspRiga = 3. The row
    ''' and link columns stay unset.
    ''' </summary>
    Private Sub intesta(ByVal RsTmpGrRighi As MdbSQL.Recordset, ByVal RsCodIva As MdbSQL.Recordset)
        RsTmpGrRighi.AddNew()
        RsTmpGrRighi("Cod").Value = RsCodIva("Cod").Value
        RsTmpGrRighi("Descrizione").Value = RsCodIva("Descrizione").Value
        RsTmpGrRighi("AspRiga").Value = 3
        RsTmpGrRighi.Update()
    End Sub

    ''' <summary>
    ''' Imports VAT codes, and optionally the year's return lines and links, from the company chosen
    ''' in ListDitteX into the current company. Every write goes through one transaction on db, and
    ''' a simulated run rolls it back.
    ''' </summary>
    Private Sub pConfermaImportazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pConfermaImportazione.Click
        Track("", DbDitta, "IMPORTAZ.CODICI IVA", Utility.OperazioneTracciatura.Elaborazione)

        ' The check is on the company name, so importing a company onto itself is refused before
        ' the transaction starts.
        If String.Equals(ListDitteX.SelectedItems(0).ToString, DbDitta.NomeDitta, StringComparison.OrdinalIgnoreCase) Then
            MsgBox("Non è possibile importare sulla ditta corrente da se stessa", vbExclamation)
            Exit Sub
        End If


        ' Only a definitive full import asks for confirmation, because it deletes and replaces the
        ' lines and links of the AnnoX year. A simulation or a single-code import skips the
        ' question.
        If OptImportazDefinitiva.Checked Then
            If ImportSingoloCodice.Value = "" Then 'importaz normale
                If MsgBox("I righi della dichiarazione iva " & AnnoX.Value.ToString & " e relativi collegamenti con i codici iva verranno ELIMINATI e SOSTITUITI con quelli della ditta " & ListDitteX.SelectedItems(0).ToString & vbCrLf & "Proseguo ?", vbYesNo + vbQuestion + vbDefaultButton2) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        End If

        ' St collects the report text through the whole import and is saved by SalvaReport at the
        ' end, for both simulated and definitive runs.
        Dim St As String = ""
        If ImportSingoloCodice.Value = "" Then
            St = "Importazione codici iva e collegamenti dichiaraz.IVA " & AnnoX.Value.ToString
        Else
            CC(St, "Importazione CODICE IVA " + ImportSingoloCodice.Value)
        End If
        CC(St, "da ditta " & ListDitteX.SelectedItems(0).ToString & " a " & DbDitta.NomeDitta)
        CC(St, "---------------------------------------------------------------------------------------")
        Me.Cursor = Cursors.WaitCursor
        ' The transaction starts before any write, so the deletes and inserts below all depend on
        ' the final commit or rollback.
        db.TransactionBegin()
        Dim DbOrig As New MdbSQL.Mdb
        ' The source connection string is the current one with the company file name swapped. For
        ' example, a string containing "A.DIT" becomes one containing "B.DIT" when B is the
        ' selected company.
        Dim StrConnOrig As String = DbDitta.StrConn.Replace(DbDitta.NomeDitta & ".DIT", ListDitteX.SelectedItems(0).ToString & ".DIT")
        DbOrig.Open(EN, StrConnOrig, Start, Me, Nothing, False, False)
        If ImportSingoloCodice.Value <> "" Then
            ' If the requested single code is missing in the source, the source database is closed
            ' and the still empty transaction is rolled back before exiting.
            If Not DbOrig.Esiste(Tabe, "Cod", ImportSingoloCodice.Value) Then
                MsgBox("Sulla ditta" + ListDitteX.SelectedItems(0).ToString + " il codice iva " + ImportSingoloCodice.Value + " non esiste", vbExclamation)
                DbOrig.mClose()
                db.TransactionRollback()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        If ImportSingoloCodice.Value = "" Then
            CC(St, "Adeguamento CODICI IVA presenti su ditta " & DbDitta.NomeDitta & " in base alla ditta " & ListDitteX.SelectedItems(0).ToString)
        End If

        Dim RsCodIvaDaImp As New MdbSQL.Recordset
        Dim StSql As String = "Select * from CodiciIva "
        If ImportSingoloCodice.Value <> "" Then
            StSql &= " where " & Ge.Cw("Cod", "=", ImportSingoloCodice.Value)
        End If
        StSql &= " order by COD"
        ' In single-code mode this recordset holds at most that one code. Otherwise it holds every
        ' source code in code order.
        RsCodIvaDaImp.Open(DbOrig, StSql, False, "", Nothing, False, False, Nothing, 30)
        While Not RsCodIvaDaImp.NoMatch
            ' Codes missing in the current company are created. Codes already present are compared
            ' field by field instead.
            If Not db.Esiste(Tabe, "Cod", RsCodIvaDaImp("Cod").Value) Then
                'non c'è, lo creo
                CreaCodiceIva(RsCodIvaDaImp("Cod").Value, DbOrig, St)
            Else
                'lo elenco perchè significa già importato
                VerificaSeCiSonoCampiConValoriDiversi(RsCodIvaDaImp("Cod").Value, DbOrig, St)
            End If
            RsCodIvaDaImp.MoveNext()
        End While
        RsCodIvaDaImp.Dispose()

        'per codici iva presenti su ditta che non erano presenti nell'origine
        CC(St, "---------------------------------------------------------------------------------------")
        ' Everything from here to the end of this block runs only for a full import. A single-code
        ' import touches only CodiciIva.
        If ImportSingoloCodice.Value = "" Then
            'cioè se ho fatto importaz dell'intera anag codici iva

            CC(St, "Elenco codici iva presenti su ditta " & DbDitta.NomeDitta & " e non esistenti su ditta " & ListDitteX.SelectedItems(0).ToString)

            Dim RsCodIvaTmp As New MdbSQL.Recordset
            RsCodIvaTmp.Open(db, "Select * from CodiciIva order by COD", False, "", Nothing, False, False, Nothing, 30)
            While Not RsCodIvaTmp.NoMatch
                ' These codes exist only in the current company. They are listed in the report but
                ' not deleted.
                If Not DbOrig.Esiste(Tabe, "Cod", RsCodIvaTmp("Cod").Value) Then
                    CC(St, "    Codice iva " + RsCodIvaTmp("Cod").Value + " " + db.RicTabN(Tabe, "Descrizione", "Cod", RsCodIvaTmp("Cod").Value))
                End If
                RsCodIvaTmp.MoveNext()
            End While
            RsCodIvaTmp.Dispose()
            CC(St, "---------------------------------------------------------------------------------------")
            'importazione righi iva
            db.Execute("delete from Righi where " & Ge.Cw("Anno", AnnoX.Value), True)
            Dim RsTmpRighi As New MdbSQL.Recordset
            ' The unfiltered recordset is used only to append new rows.
            RsTmpRighi.Open(db, "Select * from Righi", False, "", Nothing, False, False, Nothing, 30)
            Dim RsRighi As New MdbSQL.Recordset
            RsRighi.Open(DbOrig, "Select * from Righi where " & Ge.Cw("Anno", AnnoX.Value) & " order by COD", False, "", Nothing, False, True, Nothing, 30)
            While Not RsRighi.NoMatch
                RsTmpRighi.AddNew()
                RsTmpRighi("Anno").Value = RsRighi("Anno").Value
                RsTmpRighi("Cod").Value = RsRighi("Cod").Value
                RsTmpRighi("Tipo").Value = RsRighi("Tipo").Value
                RsTmpRighi("Descrizione").Value = RsRighi("Descrizione").Value
                RsTmpRighi("Note").Value = RsRighi("Note").Value
                RsTmpRighi("Formula").Value = RsRighi("Formula").Value
                RsTmpRighi("Fisso").Value = RsRighi("Fisso").Value
                RsTmpRighi("CkImponibile").Value = RsRighi("CkImponibile").Value
                RsTmpRighi("CkIva").Value = RsRighi("CkIva").Value
                RsTmpRighi("CkImponibileInd").Value = RsRighi("CkImponibileInd").Value
                RsTmpRighi("CkIvaInd").Value = RsRighi("CkIvaInd").Value
                ' Structure fields are copied from the source, while the four amount fields are
                ' reset to 0, so no figures are carried across companies.
                RsTmpRighi("Imponibile").Value = 0
                RsTmpRighi("Iva").Value = 0
                RsTmpRighi("ImponibileInd").Value = 0
                RsTmpRighi("IvaInd").Value = 0
                RsTmpRighi.Update()
                RsRighi.MoveNext()
            End While
            CC(St, "Importazione n." & RsRighi.RecordCount.ToString & " righi dichiarazione annuale iva OK")
            RsRighi.Dispose()
            RsTmpRighi.Dispose()

            'importazione collegamenti righi iva
            db.Execute("delete from Righi_r where " & Ge.Cw("Anno", AnnoX.Value), True)
            Dim RsTmpRighiR As New MdbSQL.Recordset
            RsTmpRighiR.Open(db, "Select * from Righi_r", False, "", Nothing, False, False, Nothing, 30)
            Dim RsRighiR As New MdbSQL.Recordset
            StSql = "Select * from Righi_R where " & Ge.Cw("Anno", AnnoX.Value)
            RsRighiR.Open(DbOrig, StSql, False, "", Nothing, False, False, Nothing, 30)
            While Not RsRighiR.NoMatch
                RsTmpRighiR.AddNew()
                RsTmpRighiR("Anno").Value = RsRighiR("Anno").Value
                RsTmpRighiR("TipoRiva").Value = RsRighiR("TipoRiva").Value
                RsTmpRighiR("SplitPay").Value = RsRighiR("SplitPay").Value
                RsTmpRighiR("Cod").Value = RsRighiR("Cod").Value
                RsTmpRighiR("CodIva").Value = RsRighiR("CodIva").Value
                RsTmpRighiR("Note").Value = RsRighiR("Note").Value
                RsTmpRighiR("Fisso").Value = RsRighiR("Fisso").Value
                RsTmpRighiR("Posi").Value = RsRighiR("Posi").Value
                RsTmpRighiR("Num").Value = RsRighiR("Num").Value
                RsTmpRighiR("Imponibile").Value = 0
                RsTmpRighiR("Iva").Value = 0
                RsTmpRighiR("ImponibileInd").Value = 0
                RsTmpRighiR("IvaInd").Value = 0
                RsTmpRighiR.Update()
                RsRighiR.MoveNext()
            End While
            CC(St, "Importazione n." & RsRighiR.RecordCount.ToString & " collegamenti dichiarazione annuale iva OK")
            RsRighiR.Dispose()
            RsTmpRighiR.Dispose()

            CC(St, "---------------------------------------------------------------------------------------")
            'elenco codici iva senza collegamenti con i righi
            CC(St, "Elenco codici iva senza collegamenti con i righi")
            Dim RsCodIva As New MdbSQL.Recordset
            RsCodIva.Open(db, "Select * from CodiciIva order by COD", False, "", Nothing, False, False, Nothing, 30)
            While Not RsCodIva.NoMatch
                ' After the copy, codes with no link in Righi_r for the AnnoX year are listed.
                ' This includes codes created earlier in this same run.
                If Not db.Esiste("Righi_r", "CodIva", RsCodIva("Cod").Value, "Anno", AnnoX.Value) Then
                    CC(St, "    Codice iva " + RsCodIva("Cod").Value + " " + db.RicTabN(Tabe, "Descrizione", "Cod", RsCodIva("Cod").Value))
                End If
                RsCodIva.MoveNext()
            End While
            RsCodIva.Dispose()

            CC(St, "---------------------------------------------------------------------------------------")
        End If

        ' The source database is closed before the transaction is settled, because from here on
        ' only db is written.
        DbOrig.mClose()

        ' A simulated run undoes every create, update, delete and insert above, but the report
        ' still records what would have happened.
        If OptImportazDefinitiva.Checked = False Then
            db.TransactionRollback()
            CC(St, "importazione SIMULATA eseguita")
            Track("", DbDitta, "IMPORTAZ.CODICI IVA simulata", Utility.OperazioneTracciatura.Elaborazione)
        Else
            db.TransactionCommit()
            CC(St, "importazione DEFINITIVA eseguita")
            Track("", DbDitta, "IMPORTAZ.CODICI IVA definitiva", Utility.OperazioneTracciatura.Elaborazione)
        End If
        ' The report name includes the AnnoX year, for both simulated and definitive runs.
        SalvaReport(St, "ImportCollegaDichIva" & AnnoX.Value.ToString, True)
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Creates in the current company one VAT code read from the source database and adds a report
    ''' line for it.
    ''' </summary>
    Private Sub CreaCodiceIva(ByVal Codiva As String, ByVal DbOrig As MdbSQL.Mdb, ByRef StringaReport As String)
        Dim RsCodIvDaImp As New MdbSQL.Recordset
        RsCodIvDaImp.Open(DbOrig, "Select * from CodiciIva where " & Ge.Cw("Cod", "=", Codiva), False, "", Nothing, False, False, Nothing, 30)
        Dim RsCodIva As New MdbSQL.Recordset
        ' The whole CodiciIva table is opened only to append a row. SettaCampiCodiceIva receives
        ' the source row and the new row before Update.
        RsCodIva.Open(db, "Select * from CodiciIva", False, "", Nothing, False, False, Nothing, 30)
        RsCodIva.AddNew()
        SettaCampiCodiceIva(RsCodIvDaImp, RsCodIva)
        RsCodIva.Update()
        ' The description in the report is read from the source database, because the new row is
        ' the one just written.
        CC(StringaReport, "    Il codice iva " + RsCodIvDaImp("Cod").Value + " " + DbOrig.RicTabN(Tabe, "Descrizione", "Cod", RsCodIvDaImp("Cod").Value) + " non esiste e viene importato")
        RsCodIva.Dispose()
        RsCodIvDaImp.Dispose()
    End Sub
    ''' <summary>
    ''' Compares 21 fields of one VAT code between the source and the current company. When StX
    ''' comes back non-empty, it either reports the differences or overwrites the current record,
    ''' depending on AdeguoCodiciIvaX.
    ''' </summary>
    Private Sub VerificaSeCiSonoCampiConValoriDiversi(ByVal Codiva As String, ByVal DbOrig As MdbSQL.Mdb, ByRef StringaReport As String)
        Dim StX As String = ""
        Dim RsCodIvDaImp As New MdbSQL.Recordset
        RsCodIvDaImp.Open(DbOrig, "Select * from CodiciIva where " + Ge.Cw("Cod", "=", Codiva), False, "", Nothing, False, False, Nothing, 30)
        Dim RsCodIva As New MdbSQL.Recordset
        RsCodIva.Open(db, "Select * from CodiciIva where " + Ge.Cw("Cod", "=", Codiva), False, "", Nothing, False, False, Nothing, 30)
        ConfrontaCampiCodiva("AcqVend", RsCodIvDaImp, RsCodIva, StX)
        ConfrontaCampiCodiva("Descrizione", RsCodIvDaImp, RsCodIva, StX)
        ConfrontaCampiCodiva("Note", RsCodIvDaImp, RsCodIva, StX)
        ConfrontaCampiCodiva("Perc", RsCodIvDaImp, RsCodIva, StX)
        ConfrontaCampiCodiva("PercInd", RsCodIvDaImp, RsCodIva, StX)
        ConfrontaCampiCodiva("Ventilazione", RsCodIvDaImp, RsCodIva, StX)
        ConfrontaCampiCodiva("CampoElenco", RsCodIvDaImp, RsCodIva, StX)
        ConfrontaCampiCodiva("Fisso", RsCodIvDaImp, RsCodIva, StX)
        ConfrontaCampiCodiva("PercCostoNonDed", RsCodIvDaImp, RsCodIva, StX)
        ConfrontaCampiCodiva("Predef", RsCodIvDaImp, RsCodIva, StX)
        ConfrontaCampiCodiva("ContoCostiNonDed", RsCodIvDaImp, RsCodIva, StX)
        ConfrontaCampiCodiva("NoSpesom", RsCodIvDaImp, RsCodIva, StX)
        ConfrontaCampiCodiva("AV", RsCodIvDaImp, RsCodIva, StX)
        ConfrontaCampiCodiva("Natura", RsCodIvDaImp, RsCodIva, StX)
        ConfrontaCampiCodiva("Detraibile", RsCodIvDaImp, RsCodIva, StX)
        ConfrontaCampiCodiva("Deducibile", RsCodIvDaImp, RsCodIva, StX)
        ConfrontaCampiCodiva("NoComunLiqIva", RsCodIvDaImp, RsCodIva, StX)
        ConfrontaCampiCodiva("SplitPayCodRitA", RsCodIvDaImp, RsCodIva, StX)
        ConfrontaCampiCodiva("Bollo", RsCodIvDaImp, RsCodIva, StX)
        ConfrontaCampiCodiva("MarcaDaBollo", RsCodIvDaImp, RsCodIva, StX)
        ConfrontaCampiCodiva("SpBollo", RsCodIvDaImp, RsCodIva, StX)
        ' When no compared field differs, nothing is written to the report for this code.
        If StX <> "" Then
            ' With AdeguoCodiciIvaX unchecked the differences are only listed. With it checked the
            ' record is edited inside the import transaction, so a simulated run rolls the change
            ' back.
            If Not AdeguoCodiciIvaX.Checked Then
                CC(StringaReport, "    Il codice iva " + Codiva + " " + DbOrig.RicTabN(Tabe, "Descrizione", "Cod", Codiva) + " ha i seguenti campi discordanti:")
                CC(StringaReport, StX)
            Else
                RsCodIva.Edit()
                ' The same field setter used for new codes writes the source values onto the
                ' current record. The report then lists the fields that were found different.
                SettaCampiCodiceIva(RsCodIvDaImp, RsCodIva)
                RsCodIva.Update()
                CC(StringaReport, "    Aggiornati i campi discordanti sul codice iva " + Codiva + " " + DbOrig.RicTabN(Tabe, "Descrizione", "Cod", Codiva) + ":")
                CC(StringaReport, StX)
            End If
        End If
        RsCodIvDaImp.Dispose()
        RsCodIva.Dispose()
    End Sub
End Class
