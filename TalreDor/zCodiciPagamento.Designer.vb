<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class zCodiciPagamento
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Rt1 As BrariZa.Rt
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Frame3 As BrariZa.Frame
    Friend WithEvents PNuovo As BrariZa.Bottone
    Friend WithEvents PApri As BrariZa.Bottone
    Friend WithEvents PConfermaRigaX As BrariZa.Bottone
    Friend WithEvents pEliminaRigaX As BrariZa.Bottone
    Friend WithEvents FrameRigaX As BrariZa.Frame
    Friend WithEvents PConferma As BrariZa.Bottone
    Friend WithEvents PElimina As BrariZa.Bottone
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents Fisso As BrariZa.iDatiText
    Friend WithEvents Cod As BrariZa.iDatiText
    Friend WithEvents DescrizioneEstesa As BrariZa.iDatiText
    Friend WithEvents CausaleArt As BrariZa.Rt
    Friend WithEvents Conto As BrariZa.Rt
    Friend WithEvents PercImporto As BrariZa.iDatiText
    Friend WithEvents CreoRegistrazPagamento As BrariZa.iDatiText
    Friend WithEvents FrameRegPagamento As BrariZa.Frame
    Friend WithEvents DopoGiorni As BrariZa.iDatiText
    Friend WithEvents Label2 As Label
    Friend WithEvents pTest As Button
    Friend WithEvents DtFat As BrariZa.iDatiText
    Friend WithEvents DescrizioneRighe As BrariZa.iDatiText
    Friend WithEvents Damm2 As BrariZa.iDatiText
    Friend WithEvents Aamm As BrariZa.iDatiText
    Friend WithEvents Aamm2 As BrariZa.iDatiText
    Friend WithEvents Damm As BrariZa.iDatiText
    Friend WithEvents GGSpost2 As BrariZa.iDatiText
    Friend WithEvents ComboAamm2 As ComboBox
    Friend WithEvents AaGG2 As BrariZa.iDatiText
    Friend WithEvents ComboDamm2 As ComboBox
    Friend WithEvents DaGG2 As BrariZa.iDatiText
    Friend WithEvents GGSpost As BrariZa.iDatiText
    Friend WithEvents ComboAamm As ComboBox
    Friend WithEvents AaGG As BrariZa.iDatiText
    Friend WithEvents ComboDamm As ComboBox
    Friend WithEvents DaGG As BrariZa.iDatiText
    Friend WithEvents GGFisso As BrariZa.iDatiText
    Friend WithEvents GiornoFisso As BrariZa.iDatiText
    Friend WithEvents FineMese As BrariZa.iDatiText
    Friend WithEvents DataFattura As BrariZa.iDatiText
    Friend WithEvents ComboMesi As System.Windows.Forms.ComboBox
    Friend WithEvents PercImporto_r As BrariZa.iDatiText
    Friend WithEvents Tipo As BrariZa.Rt
    Friend WithEvents Rata As BrariZa.iDatiText
    Friend WithEvents Posi As BrariZa.iDatiText
    Friend WithEvents DopoMesi As BrariZa.iDatiText
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents pEseguiTest As Button
    Friend WithEvents Importo As BrariZa.iDatiText
    Friend WithEvents DtFat2 As BrariZa.iDatiText
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents Frame6 As BrariZa.Frame
    Friend WithEvents DtScad As BrariZa.iDatiText
    Friend WithEvents PCreaDescrizione As Button
    Friend WithEvents FrameTest As BrariZa.Frame
    Friend WithEvents TabControl1 As BrariZa.McTab
    Friend WithEvents TabNuovoApri As BrariZa.McTabPage
    Friend WithEvents TabInserimentoDati As BrariZa.McTabPage
    Friend WithEvents TabControlInserimentoDati As BrariZa.McTab
    Friend WithEvents TabDati2 As BrariZa.McTabPage
    Friend WithEvents TabDati1 As BrariZa.McTabPage
    Friend WithEvents GrigliaRigheX As BrariZa.GrigliaX
    Friend WithEvents Frame5 As BrariZa.Frame
    Friend WithEvents Label15 As BrariZa.LabelMultiLine
    Friend WithEvents Frame7 As BrariZa.Frame
    Friend WithEvents PInserimentoRate As Button
    Friend WithEvents PNuovaRigaX As BrariZa.Bottone
    Friend WithEvents DescrPerFat As BrariZa.iDatiText
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents McHelp3 As BrariZa.McHelp
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents LabelMultiLine1 As BrariZa.LabelMultiLine
    Friend WithEvents Banca As BrariZa.iDatiText
    Friend WithEvents Iban As BrariZa.iDatiText
    Friend WithEvents Bic As BrariZa.iDatiText
    Friend WithEvents ModoPagamento As BrariZa.Rt
    Friend WithEvents pStampa As Button
    Friend WithEvents ModoPagamentoTaInte As BrariZa.Rt
    Friend WithEvents FissoRighe As BrariZa.iDatiText
    Friend WithEvents CausaleArtNotaVar As BrariZa.Rt
    Friend WithEvents pDuplica As Button

    Const Scritta As String = "CODICE PAGAMENTO"
    Private Shared myLogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
End Class
