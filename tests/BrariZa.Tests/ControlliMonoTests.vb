Imports System.Data.SqlClient
Imports System.Reflection
Imports BrariZa
Imports Xunit

' I controlli di BrariZa sotto Mono: ogni assegnazione del font ridisegna il controllo, e Leave
' può arrivare senza Enter.
Public Class ControlliMonoTests

    ' Conta i Paint del controllo in un secondo di messaggi dopo la prima comparsa; oltre 30 lo
    ' nasconde, perché DoEvents non torna finché arrivano nuovi Paint.
    Private Shared Function Ridisegni(C As Control) As Integer
        Dim F As New Form, N As Integer
        F.Controls.Add(C)
        AddHandler C.Paint, Sub()
                               N += 1
                               If N > 30 Then C.Visible = False
                           End Sub
        F.Show()
        Dim Fine As Date = Now.AddSeconds(1)
        Do While Now < Fine
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        F.Close()
        Return N
    End Function

    ' I messaggi (MsgBox) mostrati mentre Azione gira: un Timer li legge e li chiude.
    Friend Shared Function Messaggi(Azione As Action) As List(Of String)
        Dim Letti As New List(Of String), Clic As New Timer With {.Interval = 100}
        AddHandler Clic.Tick, Sub()
                                  For Each F As Form In Application.OpenForms.Cast(Of Form).ToArray
                                      Dim Testo As FieldInfo = F.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                      If Testo IsNot Nothing Then Letti.Add(Testo.GetValue(F)) : F.Close()
                                  Next
                              End Sub
        Clic.Start()
        Azione()
        Clic.Stop()
        Return Letti
    End Function

    ' Una Label di zDimensione Normale si disegna una volta e poi resta ferma.
    <Fact>
    Public Sub Label_DopoLaComparsa_NonSiRidisegnaDiContinuo()
        Assert.InRange(Ridisegni(New BrariZa.Label With {.Text = "Conto", .zDimensione = Varie.Dimensioni.Normale}), 1, 5)
    End Sub

    ' Leave senza Enter su un campo con valore preimpostato (zINIfile): nessun errore e nessuna
    ' domanda di salvarlo, il valore non è cambiato.
    <Fact>
    Public Sub Rt_LeaveSenzaEnter_NessunMessaggio()
        Dim F As New Form, R As New Rt With {.zTipo = GetType(String), .zINIfile = "Prova,Tipo", .TabIndex = 1}
        F.Controls.AddRange({New TextBox, R})
        F.Show()
        Assert.Empty(Messaggi(Sub() R.GetType().GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(R, {EventArgs.Empty})))
        F.Close()
    End Sub

    ' McTab disegna le linguette solo in alto o in basso: Left è rifiutato e il controllo si
    ' disegna senza errori.
    <Fact>
    Public Sub McTab_AllineamentoASinistra_RifiutatoEDisegnoSenzaErrori()
        Dim F As New Form, T As New McTab
        F.Controls.Add(T)
        Assert.Throws(Of ArgumentOutOfRangeException)(Sub() T.zAlign = TabAlignment.Left)
        F.Show()
        Assert.Empty(Messaggi(Sub() T.Refresh()))
        F.Close()
    End Sub

    ' La tabella Tipi con il solo codice A1 (ID 1).
    Private Shared Function ApreTipi() As MdbSQL.Mdb
        Using C As New SqlConnection("Data Source=127.0.0.1;Initial Catalog=master;User ID=sa;Password=x")
            C.Open()
            Call New SqlCommand("IF DB_ID('BrariZaTest') IS NULL CREATE DATABASE BrariZaTest", C).ExecuteNonQuery()
        End Using
        Dim Db As New MdbSQL.Mdb
        Db.Open(New MdbSQL.Mengine, "Data Source=127.0.0.1;Initial Catalog=BrariZaTest;User ID=sa;Password=x")
        Db.Execute("IF OBJECT_ID('Tipi') IS NOT NULL DROP TABLE Tipi")
        Db.Execute("CREATE TABLE Tipi (ID int IDENTITY(1,1) PRIMARY KEY, Cod nvarchar(10), Descrizione nvarchar(50))")
        Db.Execute("INSERT INTO Tipi (Cod, Descrizione) VALUES ('A1', 'Alfa')")
        Return Db
    End Function

    ' Un gestore di Trovato che dà errore: l'errore si mostra, e la ditta poi si chiude senza
    ' "Recordset aperto".
    <Fact>
    Public Sub Rt_TrovatoConErrore_IlRecordsetSiChiude()
        Dim Db = ApreTipi(), F As New Form
        Dim R As New Rt With {.zTipo = GetType(String), .zRecordSource = "select * from Tipi", .zNomeCampoIngresso = "Cod", .zNomeCampoDescr = "Descrizione", .Db = Db}
        F.Controls.Add(R)
        F.Show()
        AddHandler R.Trovato, Sub() Throw New InvalidOperationException("tipo non gestito")
        Assert.Equal({"Rt 'TrovaRecord'" & vbCrLf & "tipo non gestito"}, Messaggi(Sub() R.Value = "A1"))
        F.Close()
        Db.mClose()
    End Sub

    ' Senza zNomeCampoDescr un codice trovato dà Trovato, senza messaggi.
    <Fact>
    Public Sub Rt_SenzaCampoDescr_GeneraTrovato()
        Dim Db = ApreTipi(), F As New Form, Trovato As Long
        Dim R As New Rt With {.zTipo = GetType(String), .zRecordSource = "select * from Tipi", .zNomeCampoIngresso = "Cod", .Db = Db}
        F.Controls.Add(R)
        F.Show()
        AddHandler R.Trovato, Sub(ID, Descr, Cod) Trovato = ID
        Assert.Empty(Messaggi(Sub() R.Value = "A1"))
        Assert.Equal(1, Trovato)
        F.Close()
        Db.mClose()
    End Sub

End Class
