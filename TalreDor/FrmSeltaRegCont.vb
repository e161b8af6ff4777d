''' <summary>
''' Lets the user pick accounting registrations from a grid and link them to the Ricon records held
''' in RsRicon by writing RiconColleg rows. The grid query is rebuilt by pRefresh_Click from the
''' start date, the account label and two check boxes, and it runs on load and whenever a filter
''' changes. With single selection, picking a row asks whether to link it to every RsRicon record or
''' open it. With multiple selection, picking a row toggles a Selezionato mark in Movimenti and
''' updates a running total, and pCollega then links all marked rows to the current RsRicon record.
''' Both link paths set AspRiga to 31, refresh FrmRicon's grid and close this form.
''' </summary>
Public Class FrmSeltaRegCont
	Private Ge As New GeneralCls.GeneralCls
	Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

	''' <summary>
	''' Filled by the caller before the form is used; the single-select link walks all its records
	''' from the first, while pCollega uses only its current record.
	''' </summary>
	Public RsRicon As New MdbSQL.Recordset

	Private Sub FrmSeltaRegCont_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Clears leftover marks so pCollega, which links every row marked 'X', never picks up
		' selections from an earlier session.
		GrigliaRegCont.Db.Execute("Update Movimenti set Selezionato='' where selezionato<>''", True)
		Dim Dt1 As String = Ge.ReadINIfile(GrigliaRegCont.Db, "Ricon", "DaData", "")

		' A stored value that is blank or not a date falls back to Ge.Dt010180.
		If Dt1 = "" Or Not IsDate(Dt1) Then
			DaData.Value = Ge.Dt010180
		Else
			DaData.Value = Dt1
		End If
		' Fills the grid first, then blanks the running total, since no row is marked after the
		' reset above.
		pRefresh_Click(Nothing, Nothing)
		LbTotSel.Text = ""
	End Sub

	Private Sub FrmSeltaRegCont_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

	End Sub
	Private Sub DaData_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles DaData.zLeave
		' Only stores the date; the grid is not re-queried here.
		Ge.WriteINIfile(GrigliaRegCont.Db, "Ricon", "DaData", DaData.Value.ToString)
	End Sub

	Private Sub pRefresh_Click(sender As Object, e As EventArgs) Handles pRefresh.Click
		Cursor = Cursors.WaitCursor
		Dim SS As String = ""

		SS = "Select dbo.Q_MovPerRicon.Selezionato, dbo.Q_MovPerRicon.Dt As DtReg, dbo.Q_MovPerRicon.ImpoDare As Dare, dbo.Q_MovPerRicon.ImpoAvere As Avere, dbo.Q_MovPerRicon.CausaleArt As Causale, "
		SS &= " dbo.Q_MovPerRicon.DescrCau +N' ' + dbo.Q_MovPerRicon.DescrizioneArt + N' ' + dbo.Q_MovPerRicon.DescrizioneMov AS Descrizione, dbo.Q_MovPerRicon.RagSoc1 AS DescrControp, dbo.Q_MovPerRicon.CFPControp AS cfp, "
		SS &= " dbo.Q_MovPerRicon.ContoControp AS Conto, dbo.Q_MovPerRicon.Articolo As Nreg, dbo.Q_MovPerRicon.Posi, dbo.Q_MovPerRicon.idmov As id, dbo.Q_MovPerRicon.NProt, dbo.Ricon.AspRiga as AspRigax,  dbo.Ricon.AspRiga "
		SS &= " From dbo.Q_MovPerRicon LEFT OUTER Join "
		SS &= " dbo.RiconColleg ON dbo.Q_MovPerRicon.idmov = dbo.RiconColleg.IdMov LEFT OUTER Join "
		SS &= "       dbo.Ricon ON dbo.RiconColleg.IdRicon = dbo.Ricon.ID "

		' Rows are limited to counterpart type P and the account shown in LbContoPdC, dated on or
		' after DaData.
		SS &= " where " & Ge.Cw("dbo.Q_MovPerRicon.CFP", "=", "P") & " And " & Ge.Cw("dbo.Q_MovPerRicon.Conto", "=", LbContoPdC.Text)

		SS &= " and " & Ge.Cw("dbo.Q_MovPerRicon.Dt", ">=", DaData.Value)
		If Not CkSiaDareCheAvere.Checked Then
			' Unless both sides are wanted, a positive bank amount keeps only rows with a Dare
			' amount, and zero or negative keeps Avere: "150.00" filters impodare<>0, "-150.00"
			' filters impoavere<>0.
			If LbImportoMovBan.Text.ToDecimal > 0 Then
				SS &= " and " & Ge.Cw("dbo.Q_MovPerRicon.impodare", "<>", 0)
			Else
				SS &= " and " & Ge.Cw("dbo.Q_MovPerRicon.impoavere", "<>", 0)
			End If
		End If
		If Not CkAncheRegGiaCollegate.Checked Then
			' The left joins give NULL AspRiga for unlinked movements, so IS NULL keeps them while
			' rows whose Ricon is already 31 are dropped.
			SS &= " and (dbo.Ricon.Aspriga<>31  or dbo.Ricon.AspRiga IS NULL)"
		End If
		SS &= " Order By DtReg "

		GrigliaRegCont.ZRecordSource = SS
		GrigliaRegCont.McRefresh1(False)
		' No row is picked after a reload, so the shown registration amount is cleared.
		LbImportoRegCont.Text = ""
		Cursor = Cursors.Default
	End Sub

	Private Sub CkSelezMultipla_CheckedChanged(sender As Object, e As EventArgs) Handles CkSelezMultipla.CheckedChanged
		' Either direction of the toggle discards all marks, so the running total starts over.
		GrigliaRegCont.Db.Execute("Update Movimenti set Selezionato='' where selezionato<>''", True)
		pRefresh_Click(Nothing, Nothing)
		If Not CkSelezMultipla.Checked Then
			LbTotSel.Text = ""
		End If
	End Sub

	''' <summary>
	''' ID is the movement id from the grid's id column and is used to reload that row from
	''' Q_MovPerRicon.
	''' </summary>
	Private Sub GrigliaRegCont_Trovato(ByVal ID As Long) Handles GrigliaRegCont.Trovato
		Dim Rs As New MdbSQL.Recordset
		Rs.Open(GrigliaRegCont.Db, "Select * from Q_MovPerRicon where " & Ge.Cw("IdMov", "=", ID), False, "", Nothing, False, False, Nothing, 30)

		If Rs.NoMatch Then
			MsgBox("Non trovo la registrazione contabile", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
			Rs.Dispose()
			Exit Sub
		End If

		Dim MemoNumreg As Long = Rs("Articolo").Value
		' Signed amount is Dare minus Avere: Dare 0 and Avere 120.5 give "-120.50". The check that
		' follows compares this text with LbImportoMovBan, so both must be formatted alike to
		' count as equal.
		LbImportoRegCont.Text = Format(Rs("impodare").Value - Rs("impoavere").Value, "########0.00")
		Dim S As String = "Registrazione contabile" + vbCrLf + Ge.DtToString(Rs("dt").Value) + " " + Rs("descrcau").Value + " " + Rs("descrizioneart").Value + " " + Rs("descrizionemov").Value + " " + Rs("RagSoc1").Value + vbCrLf + "importo " + LbImportoRegCont.Text
		Dim MemoIDRicon As Integer
		If Not CkSelezMultipla.Checked Then
			Dim Ris As Integer = Ge.McMsgbox(S, Me, {"Collego con " + RsRicon.RecordCount.ToString + " movimento/i bancario", "Apro la registrazione contabile", "Esci"}, 170, 50)
			' Choice 1 links, 2 opens the registration, 3 leaves without changes.
			If Ris = 1 Then
				If LbImportoRegCont.Text <> LbImportoMovBan.Text Then
					If MsgBox("L'importo del movimento bancario " & LbImportoMovBan.Text & vbCrLf & "è diverso da " & LbImportoRegCont.Text & vbCrLf & vbCrLf & " collego ugualmente?", vbQuestion + vbYesNo + vbDefaultButton2) <> vbYes Then
						Rs.Dispose()
						Exit Sub
					End If
				End If
				Dim FfRiconColleg As New MdbSQL.Recordset
				FfRiconColleg.Open(GrigliaRegCont.Db, "Select * from RiconColleg where 1=1", False, "", Nothing, False, False, Nothing, 30)
				' One RiconColleg row is added per RsRicon record, all pointing to the same
				' movement, and each Ricon is set to 31 with CollegAuto blanked. MemoIDRicon ends
				' as the last record's Id and is used to reposition FrmRicon's grid.
				RsRicon.MoveFirst()
				Dim RamoQuadr As Integer = RsRicon.RecordCount

				While Not RsRicon.NoMatch
					MemoIDRicon = RsRicon("Id").Value
					S = "Importo " & Format(Rs("impodare").Value - Rs("impoavere").Value, "########0.00") & "    " & Ge.DtToString(Rs("dt").Value)
					S = S + vbCrLf + Rs("descrcau").Value + " " + Rs("descrizioneart").Value + " " + Rs("descrizionemov").Value + " " + Rs("ragsoc1").Value
					FfRiconColleg.AddNew()
					FfRiconColleg("StringheUguali").Value = "Collegato manualmente"
					FfRiconColleg("RegContCollegata").Value = S
					FfRiconColleg("Nreg").Value = Rs("articolo").Value
					FfRiconColleg("posi").Value = Rs("posi").Value
					FfRiconColleg("IdMov").Value = Rs("Idmov").Value
					FfRiconColleg("IdRicon").Value = MemoIDRicon
					FfRiconColleg.Update()
					RsRicon.Edit()
					RsRicon("CollegAuto").Value = ""
					RsRicon("Aspriga").Value = 31
					RsRicon.Update()

					RsRicon.MoveNext()
				End While
				FfRiconColleg.Dispose()
				Rs.Dispose()
				' Clears FrmRicon's selection marks, reloads and repositions its grid, then closes
				' this form.
				FrmRicon.GrigliaRicon.Db.Execute("Update Ricon set Selezionato='' where selezionato<>''", True)
				FrmRicon.GrigliaRicon.McRefresh1(False)
				FrmRicon.GrigliaRicon.PosizionaNew(MemoIDRicon, "ID")
				Dispose()
			End If
			If Ris = 2 Then
				Rs.Dispose()
				' The form is disposed before the registration opens; MemoNumreg was read from
				' Articolo beforehand.
				Me.Dispose()
				FunzioniComuni.AperturaRegistrazioneDaGriglia(MemoNumreg, GrigliaRegCont.Db, True)
			End If
			If Ris = 3 Then
				Rs.Dispose()
				Exit Sub
			End If
		Else

			Cursor = Cursors.WaitCursor

			Dim Rs2 As New MdbSQL.Recordset
			Rs2.Open(GrigliaRegCont.Db, "Select * from Movimenti where " & Ge.Cw("id", "=", Rs("IDMov").Value), False, "", Nothing, False, False, Nothing, 30)

			If Not Rs2.NoMatch Then
				' Toggles the mark and adjusts the total by the signed amount: from blank, picking
				' Dare 100 gives "100.00", and picking it again gives "0.00".
				If Rs2("Selezionato").Value = "" Then
					Rs2("Selezionato").Value = "X"
					LbTotSel.Text = Format(LbTotSel.Text.ToDecimal + (Rs("impodare").Value - Rs("impoavere").Value), "########0.00")
				Else
					Rs2("Selezionato").Value = ""
					LbTotSel.Text = Format(LbTotSel.Text.ToDecimal - (Rs("impodare").Value - Rs("impoavere").Value), "########0.00")
				End If
				Rs2.Update()
			Else
				MsgBox("Movimenti: NON TROVO ID " + Rs("ID").Value.ToString)
			End If
			Rs2.Dispose()

			' Reload so the grid shows the changed mark.
			GrigliaRegCont.McRefresh1(False)
			Cursor = Cursors.Default
			Rs.Dispose()
			Exit Sub
		End If


	End Sub

	Private Sub pCollega_Click(sender As Object, e As EventArgs) Handles pCollega.Click
		' Compared as text, as in the single-select path; a mismatch needs confirmation.
		If LbTotSel.Text <> LbImportoMovBan.Text Then
			If MsgBox("L'importo del movimento bancario " & LbImportoMovBan.Text & vbCrLf & "è diverso dai movimenti selezionati " & LbTotSel.Text & vbCrLf & vbCrLf & " collego ugualmente?", vbQuestion + vbYesNo + vbDefaultButton2) <> vbYes Then
				Exit Sub
			End If
		End If
		Dim ContRegDaColleg As Integer = 0
		Dim MemoIDRicon As Integer = RsRicon("Id").Value
		Dim RsM As New MdbSQL.Recordset
		Dim SqlSelezionati As String = ""
		SqlSelezionati = "Select * from Q_MovPerRicon where Selezionato='X' ORDER BY Articolo"
		RsM.Open(GrigliaRegCont.Db, SqlSelezionati, False, "", Nothing, False, False, Nothing, 30)
		' Each row marked 'X' gets its own RiconColleg row for the current Ricon, with text
		' numbered "1) Importo ..." by link order.
		While Not RsM.NoMatch
			ContRegDaColleg = ContRegDaColleg + 1
			Dim S As String = ContRegDaColleg.ToString & ") Importo " & Format(RsM("Impodare").Value - RsM("Impoavere").Value, "########0.00") & "    " & Ge.DtToString(RsM("dt").Value)
			S = S + vbCrLf + RsM("descrcau").Value + " " + RsM("descrizioneart").Value
			Dim FfRiconColleg As New MdbSQL.Recordset

			FfRiconColleg.Open(GrigliaRegCont.Db, "Select * from RiconColleg where 1=1", False, "", Nothing, False, False, Nothing, 30)
			FfRiconColleg.AddNew()
			FfRiconColleg("StringheUguali").Value = "Collegato manualmente"
			FfRiconColleg("RegContCollegata").Value = S
			FfRiconColleg("Nreg").Value = RsM("articolo").Value
			FfRiconColleg("posi").Value = RsM("posi").Value
			FfRiconColleg("IdMov").Value = RsM("Idmov").Value
			FfRiconColleg("IdRicon").Value = MemoIDRicon
			FfRiconColleg.Update()
			FfRiconColleg.Dispose()
			RsM.MoveNext()
		End While
		RsM.Dispose()
		' With no marked rows the Ricon stays unchanged, but FrmRicon is still refreshed and this
		' form closes. One link leaves CollegAuto blank, and several record their count.
		If ContRegDaColleg > 0 Then
			RsRicon.Edit()
			If ContRegDaColleg = 1 Then
				RsRicon("CollegAuto").Value = ""
			Else
				RsRicon("CollegAuto").Value = "Collegato con " + ContRegDaColleg.ToString + " registrazioni contabili"
			End If

			RsRicon("Aspriga").Value = 31
			RsRicon.Update()
		End If
		FrmRicon.GrigliaRicon.McRefresh1(False)
		FrmRicon.GrigliaRicon.PosizionaNew(MemoIDRicon, "ID")
		Dispose()
	End Sub

	Private Sub CkSiaDareCheAvere_CheckedChanged(sender As Object, e As EventArgs) Handles CkSiaDareCheAvere.CheckedChanged
		' Any filter change re-runs the query immediately.
		pRefresh_Click(Nothing, Nothing)
	End Sub

	Private Sub CkAncheRegGiaCollegate_CheckedChanged(sender As Object, e As EventArgs) Handles CkAncheRegGiaCollegate.CheckedChanged
		pRefresh_Click(Nothing, Nothing)
	End Sub

	Private Sub LbDescrMovDaCollegare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

	End Sub

End Class
