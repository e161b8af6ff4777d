Imports System.Globalization
Imports System.Threading
Imports Xunit

' Regole su cui poggiano licenze, filtri SQL e anagrafiche, attraverso GeneralCls.
Public Class GeneralClsTests

    ' Costruita con le regole di LicenzaValida (cifra di controllo 8, tipo M1 Standard, server 0,
    ' CheckLic 35, seriale 12349) ma scaduta il 01/01/21: non è una chiave valida.
    Private Const ChiaveScaduta As String = "801234M100101213512349"

    <Fact>
    Public Sub LicenzaValida_RifiutaScadenzaCifraDiControlloESeriale()
        Dim Vecchi() As String = {GetSetting("TalreDor", "SnHd", "SnHd", ""), GetSetting("TalreDor", "Licenze", "LicenzaDidattica", "")}
        Dim Cultura As CultureInfo = Thread.CurrentThread.CurrentCulture
        Try
            Thread.CurrentThread.CurrentCulture = New CultureInfo("it-IT")
            ' LicenzaValida legge anche la licenza server: una licenza didattica registrata risponde
            ' al posto del file Lic2.xml, che così non serve.
            SaveSetting("TalreDor", "Licenze", "LicenzaDidattica", "-")
            SaveSetting("TalreDor", "SnHd", "SnHd", "123498")
            Dim Ge As New GeneralCls

            Assert.Equal(#1/1/2021#, Ge.LicenzaScad(ChiaveScaduta))
            Assert.False(Ge.LicenzaValida(ChiaveScaduta, GeneralCls.TipiLic.Standard))
            Assert.False(Ge.LicenzaValida("9" & Mid(ChiaveScaduta, 2), GeneralCls.TipiLic.Standard))
            SaveSetting("TalreDor", "SnHd", "SnHd", "555598")  ' il seriale di un altro pc
            Assert.False(Ge.LicenzaValida(ChiaveScaduta, GeneralCls.TipiLic.Standard))
        Finally
            Thread.CurrentThread.CurrentCulture = Cultura
            SaveSetting("TalreDor", "SnHd", "SnHd", Vecchi(0))
            SaveSetting("TalreDor", "Licenze", "LicenzaDidattica", Vecchi(1))
        End Try
    End Sub

    <Fact>
    Public Sub Cw_NumeriConPuntoTestiConApiciDateBoolean()
        Dim Cultura As CultureInfo = Thread.CurrentThread.CurrentCulture
        Try
            Thread.CurrentThread.CurrentCulture = New CultureInfo("it-IT")
            Dim Ge As New GeneralCls
            Assert.Equal("Importo =1234.5 ", Ge.Cw("Importo", "=", 1234.5D))
            Assert.Equal("Nome ='O''Brien' ", Ge.Cw("Nome", "O'Brien"))
            Assert.Equal("Dt >='2024-3-5' ", Ge.Cw("Dt", ">=", #3/5/2024#))
            Assert.Equal("Attivo =-1 ", Ge.Cw("Attivo", "=", True))
        Finally
            Thread.CurrentThread.CurrentCulture = Cultura
        End Try
    End Sub

    <Fact>
    Public Sub CheckPartitaIva_CheckCodiceFiscale()
        Dim Ge As New GeneralCls
        Assert.True(Ge.CheckPartitaIva("12345678903", 0))
        Assert.False(Ge.CheckPartitaIva("12345678904", 0))
        Assert.False(Ge.CheckPartitaIva("1234567890A", 0))
        Assert.True(Ge.CheckPartitaIva("", 0, , False))
        Assert.True(Ge.CheckCodiceFiscale("rssmra85t10a562s", 0))
        Assert.False(Ge.CheckCodiceFiscale("RSSMRA85T10A562T", 0))
        Assert.False(Ge.CheckCodiceFiscale("RSSMRA85T10A562", 0))
    End Sub

    <Fact>
    Public Sub ConvValoreInStringa_BooleanZeroUno()
        Dim Ge As New GeneralCls
        Assert.Equal("1", Ge.ConvValoreInStringa(True))
        Assert.Equal("0", Ge.ConvValoreInStringa(False))
    End Sub
End Class
