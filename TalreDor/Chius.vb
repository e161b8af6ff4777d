''' <summary>
''' Year-end closing and opening of the accounts. The user picks the fiscal year to close
''' (EserciziContabili); each button opens one step form, handed the dates of that year and of the
''' year after it: ChiusuraEconomici1 (profit or loss and closing of the income statement) and
''' ChiusuraPatrimoniali1 (balance-sheet accounts, provisional opening or definitive closing and
''' opening).
''' </summary>
Public Class Chius
    Private EN As New MdbSQL.Mengine
    Private db As New MdbSQL.Mdb
    Private Ge As New GeneralCls.GeneralCls
    Private Shared myLogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    ' The chosen fiscal year and the one that follows it in date order.
    Private DaData, AaData, NuovoDaData, NuovoAaData As Date
    Private EsisteNuovoEsercizio As Boolean

    Private Sub Chius_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        EsercizioContabileX.Value = db.RicTabN("EserciziContabili", "cod", "predef", True)
    End Sub

    Private Sub Chius_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        db.mClose()
    End Sub

    Private Sub EsercizioContabileX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles EsercizioContabileX.Trovato
        LeggeEsercizi()
    End Sub

    ''' <summary>
    ''' Reads the dates of the chosen fiscal year and of the next one, and shows them. Returns False
    ''' when the chosen code is not in EserciziContabili.
    ''' </summary>
    Private Function LeggeEsercizi() As Boolean
        Dim Trovato As Boolean = False
        EsisteNuovoEsercizio = False
        Dim rs As New MdbSQL.Recordset
        rs.Open(db, "Select * from EserciziContabili order by Dal", False, "", Nothing, False, False, Nothing, 30)
        Do While Not rs.NoMatch
            If Trovato Then
                NuovoDaData = rs.Field("Dal").Value
                NuovoAaData = rs.Field("Al").Value
                EsisteNuovoEsercizio = True
                Exit Do
            End If
            If Trim(rs.Field("Cod").Value) = Trim(EsercizioContabileX.Value) Then
                DaData = rs.Field("Dal").Value
                AaData = rs.Field("Al").Value
                Trovato = True
            End If
            rs.MoveNext()
        Loop
        rs.Dispose()

        If Not Trovato Then
            LabelEsercizi.zText = ""
            Return False
        End If
        LabelEsercizi.zText = "Esercizio da chiudere: dal " & Ge.DtToString(DaData) & " al " & Ge.DtToString(AaData)
        If EsisteNuovoEsercizio Then
            LabelEsercizi.zText &= vbCrLf & "Esercizio da aprire: dal " & Ge.DtToString(NuovoDaData) & " al " & Ge.DtToString(NuovoAaData)
        Else
            LabelEsercizi.zText &= vbCrLf & "Esercizio da aprire: non ancora creato (menu impostazioni > esercizi contabili)"
        End If
        Return True
    End Function

    Private Sub pChiusEconomici_Click(sender As Object, e As EventArgs) Handles pChiusEconomici.Click
        If Not LeggeEsercizi() Then
            MsgBox("Selezionare l'esercizio contabile da chiudere", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim F As New ChiusuraEconomici1
        F.EsercizioContabileDaData = DaData
        F.EsercizioContabileAaData = AaData
        F.Init()
        F.EsercizioContabileX.Value = EsercizioContabileX.Value
        F.AnnoX.Value = Year(AaData)
        F.DtRegChiusEconomici.Value = AaData
        F.ShowDialog(Me)
        F.Dispose()
    End Sub

    Private Sub pAperturaProvvisoria_Click(sender As Object, e As EventArgs) Handles pAperturaProvvisoria.Click
        ApreChiusuraPatrimoniali(False)
    End Sub

    Private Sub pChiusAperDefinitiva_Click(sender As Object, e As EventArgs) Handles pChiusAperDefinitiva.Click
        ApreChiusuraPatrimoniali(True)
    End Sub

    ''' <summary>
    ''' Opens the balance-sheet step: closing on the last day of the chosen year and opening on the
    ''' first day of the next one, provisional (APEX) or definitive (APE, with the closing entries).
    ''' </summary>
    Private Sub ApreChiusuraPatrimoniali(ByVal Definitiva As Boolean)
        If Not LeggeEsercizi() Then
            MsgBox("Selezionare l'esercizio contabile da chiudere", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Not EsisteNuovoEsercizio Then
            MsgBox("Manca l'esercizio contabile successivo al " & Ge.DtToString(AaData) & " sul quale riportare i saldi di apertura", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim F As New ChiusuraPatrimoniali1
        F.FrmChius = Me
        F.EsercizioContabileDaData = DaData
        F.EsercizioContabileAaData = AaData
        If Definitiva Then
            F.Text = "Chiusura ed apertura definitiva conti patrimoniali"
        Else
            F.Text = "Apertura provvisoria conti patrimoniali"
        End If
        F.PConfermaApertPatrimoniali.Text = "Conferma " & LCase(F.Text)
        F.Init()
        F.EsercizioContabileX.Value = EsercizioContabileX.Value
        F.AnnoX.Value = Year(AaData)
        F.DtRegChiusPatrimoniali.Value = AaData
        F.NuovoEsercizioDaData.Value = NuovoDaData
        F.NuovoEsercizioAaData.Value = NuovoAaData
        F.AnnoNuovoEsercizio.Value = Year(NuovoDaData)
        F.DtRegApertPatrimoniali.Value = NuovoDaData
        F.LabelEsercizioApertura.Text = "Apertura esercizio dal " & Ge.DtToString(NuovoDaData) & " al " & Ge.DtToString(NuovoAaData)
        F.Definitivo.Value = Definitiva
        F.ShowDialog(Me)
        F.Dispose()
    End Sub

End Class
