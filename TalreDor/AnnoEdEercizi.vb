' Opens a new fiscal year and maintains the accounting-period table, all through one Mdb
' connection. The connection is opened on Load and closed on FormClosing. Load sets AnnoX from the
' year flagged predef, prefills the new-year panel and binds the period grid. Picking a grid row
' or pressing Nuovo fills FrameEsercizio, where IdX tells edit (nonzero) from insert (0).
' ConfermaEsercizio and Elimina then write and refresh the grid. Writes that make a row default
' first clear predef on every row, inside a transaction, so the new row is the one left flagged.
Imports MdbSQL
Imports Utility
Imports Extensions

Public Class AnnoEdEercizi

   Dim EN As New Mengine
   ''' <summary>
   ''' Shared by every handler and handed to all the form's controls in Load; it stays open until
   ''' FormClosing.
   ''' </summary>
   Private db As New Mdb
   Dim Ge As New GeneralCls.GeneralCls
   Private Shared mylogger As Logger = LOGGERINIT.myLogger

   Private Sub AnnoEdEercizi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

      ' Holds this form's title while it is open; FormClosing resets it to an empty string.
      FormImpostazioniAperto = Me.Text

      ' The connection must be open before the lookups and the grid setup that follow.
      db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
      Ge.SettaDbSuTuttiGliRt(Me, db)

      ' The year whose predef equals -1, the VB value of True, becomes the default shown in AnnoX.
      AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
      InitNuovoAnno()
      InitEserciziContabili()
   End Sub

   Private Sub AnnoEdEercizi_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
      db.mClose()
      FormImpostazioniAperto = ""
   End Sub


   Private Sub InitNuovoAnno()
      ' Proposes the year after the last stored one, e.g. last 2023 gives 2024; the VAT period
      ' option and RegimeDiCassa copy the current default year.
      NuovoAnno.Value = db.UltimoValore("Anni", "anno", Nothing, False) + 1
      If db.RicTabN("ANNI", "IvaTrimestrale", "ANNO", AnnoX.Value) = False Then
         OptMensile2.Checked = True
      Else
         OptTrimestrale2.Checked = True
      End If
      RegimeDiCassa.Value = db.RicTabN("ANNI", "RegimeDiCassa", "ANNO", AnnoX.Value)
      UgualeAnnoSolare.Value = True
   End Sub
   Private Sub ConfermaNuovoAnno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfermaNuovoAnno.Click
      Dim rs As Recordset

      ' Duplicate checks run before the transaction starts, so a rejected year leaves the data
      ' untouched.
      If db.Esiste("anni", "anno", NuovoAnno.Value) Then
         MsgBox("anno " & NuovoAnno.Value.ToString & " già esistente", MsgBoxStyle.Information)
         Exit Sub
      End If
      ' A calendar-year period would start on 01/01 of the new year, so an existing period with
      ' that start date blocks the whole operation.
      If UgualeAnnoSolare.Value = True Then
         If db.Esiste("esercizicontabili", "dal", DateValue("01/01/" & NuovoAnno.Value.ToString)) Then
            MsgBox("esercizio contabile dal " & DateValue("01/01/" & NuovoAnno.Value.ToString).ToString & " già esistente", MsgBoxStyle.Information)
            Exit Sub
         End If
      End If
      ' The year insert and the optional period insert commit together with their predef resets.
      db.TransactionBegin()
      ' Clears predef on every year so that the row added next is the only default.
      db.Execute("update anni set predef=false where 1=1", True)
      rs = New Recordset
      rs.Open(db, "select * from anni", False, "", Nothing, False, False, Nothing, 30)
      rs.AddNew()
      rs.Field("anno").Value = NuovoAnno.Value
      rs.Field("predef").Value = True
      If OptMensile2.Checked = True Then
         rs.Field("IvaTrimestrale").Value = False
      Else
         rs.Field("IvaTrimestrale").Value = True
      End If
      rs.Field("Solare").Value = UgualeAnnoSolare.Value
      rs.Field("RegimeDiCassa").Value = RegimeDiCassa.Value
      rs.Update()
      rs.Dispose()

      If UgualeAnnoSolare.Value = True Then
         ' The period code is one more than the last id, e.g. last id 7 gives cod "8".
         db.Execute("update EserciziContabili set predef=false where 1=1", True)
         Dim NewCod As String = (db.UltimoValore("EserciziContabili", "id", New Object() {}, False) + 1).ToString
         Dim rs1 As New Recordset
         rs1.Open(db, "select * from EserciziContabili", False, "", Nothing, False, False, Nothing, 30)
         rs1.AddNew()
         rs1.Field("cod").Value = NewCod
         rs1.Field("predef").Value = True
         ' For 2024 this gives 01/01/2024 to 31/12/2024; the text goes through DateValue, so
         ' day-first order is assumed.
         rs1.Field("dal").Value = DateValue("01/01/" & NuovoAnno.Value.ToString)
         rs1.Field("al").Value = DateValue("31/12/" & NuovoAnno.Value.ToString)
         Dim sd As String = rs1.Field("dal").Value.date + " " + rs1.Field("al").Value.date
         rs1.Field("descrizione").Value = sd
         rs1.Update()
         rs1.Dispose()
      End If
      db.TransactionCommit()

      ' When the year is not a calendar year, no period was created and the user is told to add
      ' one by hand.
      If UgualeAnnoSolare.Value = True Then
         MsgBox("anno " & NuovoAnno.Value.ToString & " APERTO", MsgBoxStyle.Information)
      Else
         MsgBox("anno " & NuovoAnno.Value.ToString & " APERTO" & vbLf & vbLf & "bisognerà inserire l'intervallo temporale dalla data... alla data... dell'esercizio contabile (dal menu impostazioni > esercizi contabili)", MsgBoxStyle.Information)
      End If
      ' Closing raises FormClosing, which closes the connection.
      Me.Close()

   End Sub

   Private Sub InitEserciziContabili()
      FrameEsercizio.Visible = False
      ' The grid lists periods by start date; the id column is what the Trovato event passes back.
      GrigliaEsercizi.ZRecordSource = "select cod, dal, al, predef,id from esercizicontabili"
      GrigliaEsercizi.ZOrderBy = "dal"
      GrigliaEsercizi.Db = db
      GrigliaEsercizi.McRefresh1(False)
   End Sub
   Private Sub GrigliaEsercizi_Trovato(ByVal ID As Long) Handles GrigliaEsercizi.Trovato
      ' Each field is read by a separate lookup on the id; a nonzero IdX puts ConfermaEsercizio
      ' into edit mode.
      IdX.Value = db.RicTabN("EserciziContabili", "id", "ID", ID)
      Cod.Value = db.RicTabN("EserciziContabili", "cod", "ID", ID)
      DaData.Value = db.RicTabN("EserciziContabili", "dal", "ID", ID)
      AaData.Value = db.RicTabN("EserciziContabili", "al", "ID", ID)
      EsercizioPredef.Value = db.RicTabN("EserciziContabili", "predef", "ID", ID)
      ' A default period cannot be unflagged here; the flag only moves when another period is made
      ' default.
      If EsercizioPredef.Value = True Then
         EsercizioPredef.Enabled = False
      Else
         EsercizioPredef.Enabled = True
      End If

      FrameEsercizio.Visible = True
   End Sub
   Private Sub Nuovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Nuovo.Click
      Dim NewCod As String

      ' IdX 0 puts ConfermaEsercizio into insert mode.
      IdX.Value = 0
      NewCod = (db.UltimoValore("EserciziContabili", "id", New Object() {}, False) + 1).ToString
      Cod.Value = NewCod
      Dim sd As Object = db.UltimoValore("EserciziContabili", "cod", New Object() {}, False)
      ' The new period starts the day after the last stored end date and ends one year after it,
      ' e.g. al 31/12/2023 gives 01/01/2024 to 31/12/2024.
      DaData.Value = DateAdd("d", 1, db.UltimoValore("EserciziContabili", "al", New Object() {}, False))
      AaData.Value = DateAdd("yyyy", 1, db.UltimoValore("EserciziContabili", "al", New Object() {}, False))

      ' A new period always becomes the default, so the checkbox is locked on.
      EsercizioPredef.Value = True
      EsercizioPredef.Enabled = False

      FrameEsercizio.Visible = True

   End Sub
   Private Sub ConfermaEsercizio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfermaEsercizio.Click
      Dim s As String
      Dim d As String
      Dim rs As Recordset

      ' The end date must be strictly after the start; equal dates are rejected.
      If AaData.Value <= DaData.Value Then
         MsgBox("Intervallo date errato", MsgBoxStyle.Information)
         Exit Sub
      End If
      ' Only on insert: a period counts as a duplicate when both its start and end dates match an
      ' existing row.
      If IdX.Value = 0 Then
         rs = New Recordset
         rs.Open(db, "select * from esercizicontabili where " & Ge.Cw("Dal", DaData.Value) & " and " & Ge.Cw("Al", AaData.Value), False, "", Nothing, False, False, Nothing, 30)
         If rs.NoMatch = False Then
            MsgBox("Intervallo date già esistente", MsgBoxStyle.Information)
            rs.Dispose()
            Exit Sub
         End If
         rs.Dispose()
      End If
      ' Both branches store the description as the start and end strings joined by a space.
      d = Ge.DtToString(DaData.Value) & " " & Ge.DtToString(AaData.Value.date)
      db.TransactionBegin()
      If IdX.Value <> 0 Then
         ' On edit, predef is cleared everywhere only when this row is to be default, then set
         ' back on it; the row is matched by cod, not by id.
         If EsercizioPredef.Value = True Then db.Execute("update esercizicontabili set predef=false where 1=1", True)
         s = "update esercizicontabili set "
         s = s & Ge.Cw("dal", "=", DaData.Value)
         s = s & " , " & Ge.Cw("al", "=", AaData.Value)
         s = s & " , " & Ge.Cw("descrizione", "=", d)
         If EsercizioPredef.Value = True Then s = s & " , " & Ge.Cw("predef", "=", EsercizioPredef.Value)
         s = s & " where " & Ge.Cw("cod", "=", Cod.Value)
         db.Execute(s, True)
         GrigliaEsercizi.McRefresh1(False)
         ' Reselects the edited row after the refresh.
         GrigliaEsercizi.Posiziona(IdX.Value, "ID")
         FrameEsercizio.Visible = False
      Else
         ' On insert the new row always becomes the only default.
         db.Execute("update esercizicontabili set predef=false  where 1=1", True)
         Dim rst As New Recordset
         rst.Open(db, "select * from esercizicontabili", False, "", Nothing, False, False, Nothing, 30)
         rst.AddNew()
         rst.Field("dal").Value = DaData.Value
         rst.Field("al").Value = AaData.Value
         rst.Field("descrizione").Value = d
         rst.Field("predef").Value = True
         rst.Field("cod").Value = Cod.Value
         rst.Update()
         rst.Dispose()

         GrigliaEsercizi.McRefresh1(False)
         FrameEsercizio.Visible = False
      End If
      db.TransactionCommit()
   End Sub
   Private Sub Elimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Elimina.Click
      Dim s As String
      Dim rs As New Recordset
      Dim rs1 As Recordset

      ' Nothing happens unless a row was loaded from the grid; an unsaved Nuovo entry has IdX 0.
      If IdX.Value <> 0 Then
         rs1 = New Recordset
         ' Looks for articoli rows dated inside the period; if any exist, the user must confirm,
         ' with No as the default button.
         s = "select dt from articoli "
         s = s & " where " & Ge.Cw("dt", ">=", db.RicTabN("EserciziContabili", "dal", "ID", IdX.Value))
         s = s & " and " & Ge.Cw("dt", "<=", db.RicTabN("EserciziContabili", "al", "ID", IdX.Value))
         rs1.Open(db, s, False, "", Nothing, False, False, Nothing, 30)
         If rs1.NoMatch = False Then
            If MsgBox("Sei sicuro di eliminate un esercizio del quale ci sono registrazioni contabili", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
               rs1.Dispose()
               GoTo Fine
            End If
         End If

            Dim d As String = Ge.DtToString(DaData.Value) & " " & Ge.DtToString(AaData.Value.date)
            ' Moves to the last record before reading RecordCount; when only one period exists it
            ' is kept, so at least one always remains.
            rs.Open(db, "select * from EserciziContabili order by dal desc", False, "", Nothing, False, False, Nothing, 30)
            rs.MoveLast()
            If rs.RecordCount = 1 Then
               MsgBox("impossibile eliminare il solo esercizio contabile esistente: deve esistere almeno un esercizio contabile")
               rs.Dispose()
               rs1.Dispose()
               GoTo Fine
            End If
            rs.Dispose()
         rs1.Dispose()

         ' Deletes by cod.
         s = "delete from esercizicontabili "
         s = s & " where " & Ge.Cw("cod", "=", Cod.Value)
         db.Execute(s, True)

         ' If the deleted period was the default, the flag passes to the first row ordered by dal
         ' descending, the one with the latest start.
         If EsercizioPredef.Value = True Then
            rs.Open(db, "select * from EserciziContabili order by dal desc", False, "", Nothing, False, False, Nothing, 30)
            If rs.NoMatch = False Then
               rs.Field("predef").Value = True
               rs.Update()
            End If
            rs.Dispose()
         End If
         GrigliaEsercizi.McRefresh1(False)
      End If
' Every exit path hides the edit panel.
Fine:
      FrameEsercizio.Visible = False
   End Sub
   ''' <summary>
   ''' Empty handler; switching tabs has no effect.
   ''' </summary>
   Private Sub McTab1_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles McTab1.AfterSwitchPages

   End Sub

   ''' <summary>
   ''' Has no Handles clause, so nothing calls it; AnnoX.Trovato is wired to the empty
   ''' AnnoX_Trovato_1 below.
   ''' </summary>
   Private Sub AnnoX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String)

   End Sub

   ''' <summary>
   ''' Hides the panel without saving; IdX keeps its value until the next selection or Nuovo.
   ''' </summary>
   Private Sub pChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pChiudi.Click
      FrameEsercizio.Visible = False
   End Sub

   Private Sub FrameNuovoAnnoSolare_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles FrameNuovoAnnoSolare.Load

   End Sub

   Private Sub McTabPage1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles McTabPage1.Click

   End Sub

   Private Sub AnnoX_Trovato_1(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AnnoX.Trovato

   End Sub

   Private Sub OptMensile2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptMensile2.CheckedChanged

   End Sub

   Private Sub McTab1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles McTab1.Load

   End Sub
End Class
