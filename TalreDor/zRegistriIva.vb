' Maintains the RegistriIva table of VAT registers from one form: the user picks a code in Rt1,
' then creates a new register or opens an existing one on the data tab, edits it, and confirms or
' deletes it. init runs at Load and opens db before anything else uses it. SettaDati loads the
' chosen record into TaInte and starts a transaction that stays open while editing. NuovoDoc tells
' every later step whether TaInte holds a new or an existing row. Tipo_Trovato enables fields by
' register type, and PConferma_Click validates by the same types before saving, while leaving the
' data tab rolls the transaction back.
Imports Extensions.Logger
Imports GeneralCls.GeneralCls
Imports MdbSQL
Imports MdbSQL.Mdb
Imports MdbSQL.Mengine
Imports MdbSQL.Recordset
Imports BrariZa.Varie
Imports Utility.LOGGERINIT



Public Class zRegistriIva
    ''' <summary>
    ''' Table name used for fixed-flag lookups, duplicate checks, the predefined check, locking and
    ''' saving.
    ''' </summary>
    Private Const Tabe As String = "RegistriIva"
    Private Const Scritta As String = "REGISTRO IVA"
    ''' <summary>
    ''' Set by PNuovo_Click or PApri_Click before SettaDati, then read by SettaDati, Tipo_Trovato,
    ''' PConferma_Click and PElimina_Click.
    ''' </summary>
    Private NuovoDoc As Boolean = False
    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Holds the register being edited; it is opened in SettaDati or pDuplica_Click and disposed on
    ''' each path that leaves editing.
    ''' </summary>
    Dim TaInte As New Recordset("TaInte")


    Private Shared myLogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    ''' <summary>
    ''' The Static flag makes the body run once per form instance, so db is opened and bound to the
    ''' search fields only once.
    ''' </summary>
    Sub init()
        Static Inizializzato As Boolean
        If Inizializzato Then Exit Sub
        Inizializzato = True

        db.Open(EN, DbDitta.StrConn, TalreDor.Start, Me) 'start funziona anche!
        Ge.SettaDbSuTuttiGliRt(Me, db)

        VideataIniziale(1)
        ' Type '99' rows are left out of the search; pStampa_Click prints from this same query.
        Rt1.zRecordSource = "select * from ZRegistriIva where tipo<>'99'"
        Rt1.zTitolo = "Ricerca RegistriIva"
        Rt1.zSt = New MpuRe2.Mpu

    End Sub


    Private Sub RegistrazioniIva_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        init()
    End Sub

    ''' <summary>
    ''' The abandon question is asked only when the data tab (index 1) is selected; a reply of 1
    ''' cancels closing and keeps db open, otherwise the connection is closed.
    ''' </summary>
    Private Sub RegistrazioniIva_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If TabControl1.SelectedIndex = 1 Then
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                e.Cancel = True
                Exit Sub
            End If
            TaInte.Dispose()

        End If
        db.mClose()
    End Sub

    ''' <summary>
    ''' Going back to the first page rolls back the transaction begun in SettaDati, so unconfirmed
    ''' edits are discarded; if the user declines, the data tab is selected again.
    ''' </summary>
    Private Sub TabControl1_AfterSwitchPages(sender As Object, e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        If TabControl1.SelectedPage Is TabNuovoApri Then
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati
                Exit Sub
            End If
            TaInte.Dispose()
            db.TransactionRollback()
            VideataIniziale(1)
        End If


    End Sub

    ''' <summary>
    ''' Disables every page from index 1 on, so only the first page is usable until SettaDati
    ''' enables the data page; only SettaFocus = 1 moves focus to PNuovo, while the value 2 passed
    ''' on SettaDati's abort paths leaves focus alone.
    ''' </summary>
    Sub VideataIniziale(ByVal SettaFocus As Integer)
        For i As Integer = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages(i).zEnabled = False
        Next i
        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""
        If SettaFocus = 1 Then
            PNuovo.Focus()
        End If
    End Sub

    Private Sub PNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovo.Click
        NuovoDoc = True
        SettaDati()
    End Sub

    Private Sub PApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PApri.Click
        ' Refuses to open a register whose row another user holds locked, before any transaction
        ' is begun.
        If db.TestLockTabella("Select * from RegistriIva where " & Ge.Cw("COD", "=", Rt1.Value)) Then
            MsgBox("REGISTRO IVA " & Rt1.Value & " già aperto da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If
        NuovoDoc = False
        SettaDati()
    End Sub

    ''' <summary>
    ''' Each early exit disposes TaInte, resets the view and rolls back, so no half-open edit is
    ''' left behind. Panel1 stays disabled here until Tipo_Trovato enables it again.
    ''' </summary>
    Sub SettaDati(Optional ByVal Duplicazione As Boolean = False)
        Panel1.Enabled = False

        db.TransactionBegin()
        If NuovoDoc Then
            ' The 1=0 filter returns no rows but gives the recordset its columns, so AddNew can
            ' create an empty row.
            TaInte.Open(db, "Select * from RegistriIva where 1=0")
            TaInte.AddNew()
            TabInserimentoDati.zText = " NUOVO : " & Scritta
        Else
            ' Quotes in the code are doubled so the literal stays valid, e.g. O'X becomes 'O''X'.
            TaInte.Open(db, "Select * from RegistriIva where cod='" & Replace(CStr(Rt1.Value), "'", "''") & "'", True)
            If TaInte.NoMatch Then
                MsgBox(Scritta & " non esistente", MsgBoxStyle.Information)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            Else
                ' Fixed registers cannot be edited; when Ge.DaNoi is true the message is still
                ' shown, but editing goes on.
                If db.RicTabN(Tabe, "fisso", "cod", Rt1.Value) = True Then
                    MsgBox("Impossibile modificare " & Scritta & " fissa", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    If Not Ge.DaNoi Then
                        TaInte.Dispose()
                        VideataIniziale(2)
                        db.TransactionRollback()
                        Exit Sub
                    End If
                End If
            End If
            TabInserimentoDati.zText = " - MODIFICA " & Scritta & " " & Rt1.Value
        End If
        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1
        ' The type is cleared before CaricaDati fills the controls from TaInte.
        Tipo.Value = ""
        TaInte.CaricaDati(Me)

        If Not Ge.DaNoi Then
            Fisso.Visible = False
        End If

        ' Only new registers may choose a type, because Tipo_Trovato decides which fields apply
        ' from it.
        If NuovoDoc Then
            Cod.Focus()
            Tipo.Enabled = True
        Else
            PConferma.Focus()
            Tipo.Enabled = False
        End If
    End Sub


    Private Sub TabControlInserimentoDati_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
        If Not e.TabPage.Enabled Then e.Cancel = True
    End Sub


    ''' <summary>
    ''' Checks run in order, and the first failure shows its message and exits with the transaction
    ''' still open, so the user can correct the field and confirm again.
    ''' </summary>
    Private Sub PConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConferma.Click
        If Cod.Value = "NI" Then
            MsgBlu(Cod, "non è consentito inserire il codice NI", Me, 0, 0)
            Exit Sub
        End If

        ' Mid of an empty code returns "", so an empty code passes here and is caught by the empty
        ' check below.
        If Mid(Cod.Value, 1, 1) = "X" Or Mid(Cod.Value, 1, 1) = "Y" Or Mid(Cod.Value, 1, 1) = "Z" Then
            MsgBox("Non è possibile inserire un regisro iva che inizia con X,Y,Z", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        If Tipo.Value = "" Then
            MsgBlu(Tipo, "selezionare tipo registro iva", Me, 0, 0)
            Exit Sub
        End If
        If Cod.Value = "" Then
            MsgBlu(Cod, "Inserire il codice", Me, 0, 0)
            Exit Sub
        End If
        If Descrizione.Value = "" Then
            MsgBlu(Descrizione, "impostare descrizione", Me, 0, 0)
            Exit Sub
        End If

        ' Types 08, 08A and AV may each exist only once; this is checked only when creating a new
        ' register.
        If NuovoDoc Then
            If Tipo.Value = "08" Then
                If db.Esiste("registriiva", "tipo", "08") Then
                    MsgBox("Impossibile creare un nuovo registro iva di tipo 08 in quanto esiste già un altro registro di tipo 08", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If
            If Tipo.Value = "08A" Then
                If db.Esiste("registriiva", "tipo", "08A") Then
                    MsgBox("Impossibile creare un nuovo registro iva di tipo 08A in quanto esiste già un altro registro di tipo 08A", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If
            If Tipo.Value = "AV" Then
                If db.Esiste("registriiva", "tipo", "AV") Then
                    MsgBox("Impossibile creare un nuovo registro iva di tipo AV in quanto esiste già un altro registro di tipo AV", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If
        End If


        If Tipo.Value = "AV" Then
            If Controp74Ter.Value = "" Then
                MsgBlu(Controp74Ter, "impostare Conto ricavi (serve per il gioconto automatico iva in fase di stampa registri iva)", Me, 0, 0)
                Exit Sub
            End If
            If Causale74Ter.Value = "" Then
                MsgBlu(Causale74Ter, "impostare " & Causale74Ter.zCaption, Me, 0, 0)
                Exit Sub
            End If
        End If

        If ContoIva.Value = "" Then
            MsgBlu(ContoIva, "impostare conto iva a debito o credito", Me, 0, 0)
            Exit Sub
        End If

        ' A posting causale is required for every type except 08, 08A and AV; types 01 and 03 also
        ' need the credit note causale, so a type 04 register needs only CausaleArt.
        If Tipo.Value <> "08" And Tipo.Value <> "08A" And Tipo.Value <> "AV" Then
            If CausaleArt.Value = "" Then
                MsgBlu(CausaleArt, "impostare causale contabile", Me, 0, 0)
                Exit Sub
            End If
        End If
        If Tipo.Value = "01" Or Tipo.Value = "03" Then
            If CausaleArtNVarD.Value = "" Then
                MsgBlu(CausaleArtNVarD, "impostare causale nota credito", Me, 0, 0)
                Exit Sub
            End If
        End If
        If Tipo.Value = "02" Or Tipo.Value = "07" Then
            ' Both the Cfp kind and the contra account are required, but the message is placed on
            ' ContropFatture.
            If CfpFatture.Value = "" Or ContropFatture.Value = "" Then
                MsgBlu(ContropFatture, "impostare contropartita ricavi", Me, 0, 0)
                Exit Sub
            End If
            If CorrispCauGiro.Value = "" Then
                MsgBlu(CorrispCauGiro, "impostare causale giroconto scorporo iva", Me, 0, 0)
                Exit Sub
            End If
        End If
        If Tipo.Value = "05" Then
            If RivaAutofattureRevCharge.Value = "" Then
                MsgBlu(RivaAutofattureRevCharge, "impostare registro iva autofatture reverse charge", Me, 0, 0)
                Exit Sub
            End If
        End If
        If Tipo.Value = "AV" Then
            If CodIvaFatture.Value = "" Then
                MsgBlu(CodIvaFatture, "per il registro di tipo AV è obbligatorio impostare il codice iva", Me, 0, 0)
                Exit Sub
            End If
        End If
        ' The reverse charge reserved flag is accepted only for type 03.
        If RiservatoRevCharge.Value = True Then
            If Tipo.Value <> "03" Then
                MsgBlu(RiservatoRevCharge, "solo il tipo 03 può essere riservato reverse charge", Me, 0, 0)
                Exit Sub
            End If
        End If

        ' For existing registers, an account already used by postings cannot be changed. When
        ' PswPerForzare holds the override word, only a warning is shown and all three account
        ' checks are skipped.
        If Not NuovoDoc Then
            If Me.PswPerForzare.Value = "forzaconti" Then
                MsgBox("ATTENZIONE: se si modificano i conti iva bisogna riaprire e riconfermare tutte le registrazioni del regitro iva e bisogna ristampare le liquidazioni iva", MsgBoxStyle.Critical)
            Else
                ' Compares the edited account with the stored one and joins Articoli to Movimenti
                ' on Articolo and Anno, filtered by this register's stored code and old account;
                ' any row means postings exist, and the control is set back to the stored value.
                If ContoIva.Value <> TaInte.Field("contoiva").Value Then
                    Dim sql As String = "SELECT Articoli.Riva, Movimenti.Conto FROM Articoli INNER JOIN Movimenti ON " &
                "(Articoli.Articolo = Movimenti.Articolo) AND (Articoli.Anno = Movimenti.Anno)"
                    sql = sql & " WHERE " & Ge.Cw("Articoli.Riva", "=", TaInte.Field("cod").Value) & "AND " &
                        Ge.Cw("Movimenti.Conto", "=", TaInte.Field("contoiva").Value)
                    Dim arrMovArt As New Recordset
                    arrMovArt.Open(db, sql)
                    If Not arrMovArt.NoMatch Then
                        MsgBlu(ContoIva, "Non è possibile modificare il conto iva in quanto ci sono registrazioni", Me, 0, 0)
                        ContoIva.Value = TaInte.Field("contoiva").Value
                        arrMovArt.Dispose()
                        Exit Sub
                    End If
                    arrMovArt.Dispose()
                End If

                ' The suspended VAT account is checked only when a value was stored; here any
                ' movement on the old account blocks the change, whichever register it belongs to.
                If TaInte.Field("contoivasosp").Value <> "" Then
                    If ContoIvaSosp.Value <> TaInte.Field("contoivasosp").Value Then
                        If db.Esiste("movimenti", "conto", TaInte.Field("contoivasosp").Value) Then
                            MsgBlu(ContoIvaSosp, "Non è possibile modificare il conto iva sosp in quanto ci sono registrazioni", Me, 0, 0)
                            ContoIvaSosp.Value = TaInte.Field("contoivasosp").Value
                            Exit Sub
                        End If
                    End If
                End If

                If TaInte.Field("contoivarevch").Value <> "" Then
                    If ContoIvaRevCh.Value <> TaInte.Field("contoivarevch").Value Then
                        If db.Esiste("movimenti", "conto", TaInte.Field("contoivarevch").Value) Then
                            MsgBlu(ContoIvaRevCh, "Non è possibile modificare il conto iva reverse charge in quanto ci sono registrazioni", Me, 0, 0)
                            ContoIvaRevCh.Value = TaInte.Field("contoivarevch").Value
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If


        ' Rejects marking this register predefined when another row already is; the stored code is
        ' passed so that the current row is not counted.
        If EsisteGiaAltroElementoPredefinito(Predef, Tabe, TaInte.Field("cod").Value, db, Me, 0, 0) Then Exit Sub


        ' The table lock is held across the existence check and the save, and it is released on
        ' each failure path.
        db.LockTabella(Tabe)
        ' The stored code is empty for a new row, so a new code always reaches the duplicate
        ' check, and IntegritaReferenziale returns False at once.
        If Cod.Value <> TaInte.Field("cod").Value Then
            If db.Esiste(Tabe, "cod", Cod.Value) Then
                MsgBlu(Cod, "E' stato inserito un codice già esistente", Me, 0, 0)
                db.UnLockTabella(Tabe)
                Exit Sub
            End If
            If IntegritaReferenziale() Then
                db.UnLockTabella(Tabe)
                Cod.Focus()
                Exit Sub
            End If
        End If

        SalvaRecordTabella(TaInte, db, Me, Tabe)
        TaInte.Dispose()
        MsgBox("Salvato " & Scritta & " " & Cod.Value, MsgBoxStyle.Information)
        ' Rt1 is emptied first and then set to the saved code, so the value is assigned anew even
        ' when it equals the previous one.
        Rt1.Value = ""
        Rt1.Value = Cod.Value
        VideataIniziale(1)
    End Sub

    ''' <summary>
    ''' An existing register is checked for references and confirmed with No as default before
    ''' TaInte.Delete; a new one is only confirmed. Both paths then commit the transaction begun in
    ''' SettaDati.
    ''' </summary>
    Private Sub PElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PElimina.Click
        If Not NuovoDoc Then
            If IntegritaReferenziale() Then
                Exit Sub
            End If
            If MsgBox("CONFERMA ELIMINAZIONE " & Scritta & " " & TaInte.Field("cod").Value & vbLf, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                Exit Sub
            End If
            TaInte.Delete()
        Else
            If MsgBox("Conferma eliminazione nuovo inserimento " & Scritta & "", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        TaInte.Dispose()

        db.TransactionCommit()

        Rt1.Value = ""
        VideataIniziale(1)

    End Sub

    ''' <summary>
    ''' Looks for the stored code, not the edited Cod, in articles, in other registers' reverse
    ''' charge field and in invoice types. It adds one line per table found and returns True after
    ''' listing them; an empty stored code returns False.
    ''' </summary>
    Private Function IntegritaReferenziale() As Boolean
        Dim msg As String = String.Empty

        If TaInte.Field("cod").Value = "" Then
            Return False
        End If
        If db.Esiste("articoli", "riva", TaInte.Field("cod").Value) Then msg = msg & "" & vbLf & "- articoli contabili"
        If db.Esiste("registriiva", "RivaAutofattureRevCharge", TaInte.Field("cod").Value) Then msg = msg & "" & vbLf & "- tabella registri iva: campo 'RivaAutofattureRevCharg'"
        If db.Esiste("tipifatture", "riva", TaInte.Field("cod").Value) Then msg = msg & "" & vbLf & "- tipi fatture"

        If msg <> "" Then
            MsgBox("il codice non si può modificare o eliminare perchè è stato utilizzato in:" & msg, MsgBoxStyle.Exclamation)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Passes the chosen kind to CFPTrovato together with the Conto field it governs.
    ''' </summary>
    Private Sub Cfp_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Cfp.Trovato
        CFPTrovato(Cfp.Value, Conto, True)
    End Sub

    Private Sub CfpFatture_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CfpFatture.Trovato
        CFPTrovato(CfpFatture.Value, ContropFatture, True)
    End Sub

    ''' <summary>
    ''' Disables every type-dependent field first and then enables them by type, so changing the
    ''' type never keeps fields enabled for the old one. For example, type 03 gets the common set
    ''' plus ContoIvaSosp (not for 09 or 05), ContoIvaRevCh and the reverse charge fields, while
    ''' SplitPay is enabled only for 01.
    ''' </summary>
    Private Sub Tipo_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Tipo.Trovato
        CausaleArt.Enabled = False
        CausaleArtNVarA.Enabled = False
        CausaleArtNVarD.Enabled = False
        ContoIva.Enabled = False
        ContoIvaRevCh.Enabled = False
        Cfp.Enabled = False
        Conto.Enabled = False
        CodIvaFatture.Enabled = False
        CfpFatture.Enabled = False
        ContropFatture.Enabled = False
        ContoIvaSosp.Enabled = False
        CorrispCauGiro.Enabled = False
        RivaAutofattureRevCharge.Enabled = False
        CausaleArtRevChargecosto.Enabled = False
        CorrispRegMensile.Enabled = False
        NFatAuto.Enabled = False
        DtFatAuto.Enabled = False
        SplitPay.Enabled = False
        Controp74Ter.Enabled = False
        Causale74Ter.Enabled = False

        If Tipo.Value = "01" Or Tipo.Value = "03" Or Tipo.Value = "05" Or Tipo.Value = "09" Then
            CausaleArt.Enabled = True
            CausaleArtNVarA.Enabled = True
            CausaleArtNVarD.Enabled = True
            ContoIva.Enabled = True
            Cfp.Enabled = True
            Conto.Enabled = True
            CodIvaFatture.Enabled = True
            CfpFatture.Enabled = True
            ContropFatture.Enabled = True
            If Tipo.Value <> "09" And Tipo.Value <> "05" Then
                ContoIvaSosp.Enabled = True
            End If
            If Tipo.Value = "03" Or Tipo.Value = "05" Then
                ContoIvaRevCh.Enabled = True
            End If
            NFatAuto.Enabled = True
            DtFatAuto.Enabled = True
            If Tipo.Value = "01" Then
                SplitPay.Enabled = True
            End If
        End If
        If Tipo.Value = "05" Or Tipo.Value = "03" Then
            RivaAutofattureRevCharge.Enabled = True
            CausaleArtRevChargecosto.Enabled = True
        End If
        ' Types 02 and 07 share the giroconto fields; only 02 also gets the VAT code.
        If Tipo.Value = "02" Or Tipo.Value = "07" Then
            CausaleArt.Enabled = True
            CausaleArtNVarA.Enabled = True
            CausaleArtNVarD.Enabled = True
            ContoIva.Enabled = True
            Cfp.Enabled = True
            Conto.Enabled = True
            If Tipo.Value = "02" Then
                CodIvaFatture.Enabled = True
            End If
            CfpFatture.Enabled = True
            ContropFatture.Enabled = True
            CorrispCauGiro.Enabled = True
            CorrispRegMensile.Enabled = True
            NFatAuto.Enabled = True
            DtFatAuto.Enabled = True
        End If
        If Tipo.Value = "04" Then
            CausaleArt.Enabled = True
            CausaleArtNVarA.Enabled = True
            CausaleArtNVarD.Enabled = True
            ContoIva.Enabled = True
        End If
        If Tipo.Value = "08" Or Tipo.Value = "08A" Or Tipo.Value = "AV" Then
            ContoIva.Enabled = True
        End If
        If Tipo.Value = "AV" Then
            CodIvaFatture.Enabled = True
            Controp74Ter.Enabled = True
            Causale74Ter.Enabled = True
        End If
        ' Defaults apply only to new registers: CfpFatture is "P" for every listed type, and Cfp
        ' is "C" for 01 and 08, "P" for 02, 07 and 09, and "F" for 03, 05, 08A and AV.
        If NuovoDoc Then
            Select Case Tipo.Value
                Case "01"
                    Cfp.Value = "C"
                    CfpFatture.Value = "P"
                Case "02", "07"
                    Cfp.Value = "P"
                    CfpFatture.Value = "P"
                Case "03"
                    Cfp.Value = "F"
                    CfpFatture.Value = "P"
                Case "05"
                    Cfp.Value = "F"
                    CfpFatture.Value = "P"
                Case "09"
                    Cfp.Value = "P"
                    CfpFatture.Value = "P"
                Case "08"
                    Cfp.Value = "C"
                    CfpFatture.Value = "P"
                Case "08A"
                    Cfp.Value = "F"
                    CfpFatture.Value = "P"
                Case "AV"
                    Cfp.Value = "F"
                    CfpFatture.Value = "P"
            End Select
        End If
        ' Enables the panel that SettaDati disabled, so the fields can be used only after a type
        ' has been chosen.
        Panel1.Enabled = True
        ' An empty description takes the description of the register type from tipiregistriiva.
        If Descrizione.Value = "" Then Descrizione.Value = db.RicTabN("tipiregistriiva", "descrizione", "cod", Tipo.Value)
    End Sub

    Private Sub Predef_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Predef.zLeave
    End Sub

    Private Sub CorrispRegMensile_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles CorrispRegMensile.zLeave
    End Sub

    ''' <summary>
    ''' Each account field's binocolo button calls ContoZbinocolo with that same field.
    ''' </summary>
    Private Sub Conto_zBinocolo() Handles Conto.zBinocolo
        ContoZbinocolo(Conto, True)
    End Sub

    Private Sub ContoIva_zBinocolo() Handles ContoIva.zBinocolo
        ContoZbinocolo(ContoIva, True)
    End Sub
    Private Sub ContoIvaRevCh_zBinocolo() Handles ContoIvaRevCh.zBinocolo
        ContoZbinocolo(ContoIvaRevCh, True)
    End Sub

    Private Sub ContoIvaSosp_zBinocolo() Handles ContoIvaSosp.zBinocolo
        ContoZbinocolo(ContoIvaSosp, True)
    End Sub

    Private Sub ContropFatture_zBinocolo() Handles ContropFatture.zBinocolo
        ContoZbinocolo(ContropFatture, True)
    End Sub


    Private Sub Conto_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Conto.Trovato

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub ContropFatture_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ContropFatture.Trovato

    End Sub

    Private Sub ContoIva_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ContoIva.Trovato

    End Sub

    Private Sub Rt1_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Rt1.Trovato
    End Sub

    Private Sub TabControl1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Load

    End Sub

    ''' <summary>
    ''' Prints the rows of Rt1's search query, so the printout holds the same registers as the
    ''' search, without type '99'.
    ''' </summary>
    Private Sub pStampa_Click(sender As Object, e As EventArgs) Handles pStampa.Click
        Dim MR As New MpuRe2.Mpu
        MR.StampaTabella(db, Rt1.zRecordSource, 8.25, True, Me.Text, "")
    End Sub

    ''' <summary>
    ''' Builds a new register from the selected one: the new code is uppercased, e.g. "ab" becomes
    ''' "AB". A code longer than two characters asks again, an existing code aborts, and an empty
    ''' reply or Cancel exits.
    ''' </summary>
    Private Sub pDuplica_Click(sender As Object, e As EventArgs) Handles pDuplica.Click
        If Rt1.Value = "" Then
            MsgBlu(Rt1, "Selezionare un registro iva", Me, 0, 0)
            Exit Sub
        End If
        Dim NuovoCod As String
DaCapo:
        NuovoCod = InputBox("Creazione di un nuovo registro iva duplicando i dati del registro " & Rt1.Value & vbCrLf & vbCrLf & "Inserire un nuovo codice", "Duplicazione registro iva")
        If NuovoCod = "" Then Exit Sub
        NuovoCod = NuovoCod.ToUpper
        If NuovoCod.Length > 2 Then
            MsgBox("Lunghezza massima codice 2 caratteri")
            GoTo DaCapo
        End If
        If db.Esiste(Tabe, "COD", NuovoCod) Then
            MsgBox("Codice " & NuovoCod & " già esistente", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        TaInte.Open(db, "Select * from RegistriIva where " & Ge.Cw("cod", "=", Rt1.Value))
        ' After a successful copy the new code is opened through PApri, so it goes through the
        ' lock check and SettaDati like any existing register.
        If TaInte.DuplicaRecord("Cod", NuovoCod) Then
            TaInte.Dispose()
            Rt1.Value = NuovoCod
            PApri.PerformClick()
        Else
            TaInte.Dispose()
        End If
    End Sub

    Private Sub zRegistriIva_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub

    Private Sub PswPerForzare_zLeave(Valore As Object, ValorePrec As Object) Handles PswPerForzare.zLeave

    End Sub

    Private Sub Conto1GiroCorrisp_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles Conto1GiroCorrisp.Trovato
    End Sub

    Private Sub Conto1GiroCorrisp_zBinocolo() Handles Conto1GiroCorrisp.zBinocolo
        ContoZbinocolo(Conto1GiroCorrisp, True)
    End Sub

    Private Sub Conto2GiroCorrisp_zBinocolo() Handles Conto2GiroCorrisp.zBinocolo
        ContoZbinocolo(Conto2GiroCorrisp, True)
    End Sub

    Private Sub TabControlInserimentoDati_Load(sender As Object, e As EventArgs) Handles TabControlInserimentoDati.Load

    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub
End Class
