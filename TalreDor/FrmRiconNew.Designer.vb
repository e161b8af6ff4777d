<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRiconNew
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

    Friend WithEvents PEsportaCsv As System.Windows.Forms.Button
    Friend WithEvents RipristinaOrdinamento As System.Windows.Forms.Button
    Friend WithEvents pStampa As System.Windows.Forms.Button
    Friend WithEvents NomeFileDaBanca As System.Windows.Forms.Label
    Friend WithEvents pSelezioneFile As System.Windows.Forms.Button
    Friend WithEvents LabelAvanzamento As System.Windows.Forms.Label
    Friend WithEvents pRefreshRicon As System.Windows.Forms.Button
    Friend WithEvents pCollegamentoAutoimatico As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelDescrConto As System.Windows.Forms.Label
    Friend WithEvents pCollegaRicon As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pRefreshRegCont As System.Windows.Forms.Button
    Friend WithEvents Banca As BrariZa.Rt
    Friend WithEvents LbConto As System.Windows.Forms.Label
    Friend WithEvents LbIban As System.Windows.Forms.Label
    Friend WithEvents pNuovaRegistrazione As System.Windows.Forms.Button
    Friend WithEvents LabelChius As BrariZa.LabelMultiLine
    Friend WithEvents EsercizioContabileX As BrariZa.RtCombo
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents LabelApert As BrariZa.LabelMultiLine
    Friend WithEvents EscludoChiusure As BrariZa.iDatiText
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pDeselezTuttoRegCont As System.Windows.Forms.Button
    Friend WithEvents pDeselezTuttoRicon As System.Windows.Forms.Button
    Friend WithEvents pVerifContropNonEsistenti As System.Windows.Forms.Button
    Friend WithEvents TotRegColl As BrariZa.McTotali
    Friend WithEvents TotRegNoColl As BrariZa.McTotali
    Friend WithEvents SaldoReg As BrariZa.McTotali
    Friend WithEvents TotRegSel As BrariZa.McTotali
    Friend WithEvents SaldoMov As BrariZa.McTotali
    Friend WithEvents TotMovColl As BrariZa.McTotali
    Friend WithEvents TotMovNoColl As BrariZa.McTotali
    Friend WithEvents TotMovSel As BrariZa.McTotali
    Friend WithEvents SaldoInizReg As BrariZa.McTotali
    Friend WithEvents TotQuadratura As BrariZa.McTotali
    Friend WithEvents GrigliaRegCont As BrariZa.GrigliaX
    Friend WithEvents pUtilita As System.Windows.Forms.Button
    Friend WithEvents FrameUtilita As BrariZa.Frame
    Friend WithEvents pEliminoColleg As System.Windows.Forms.Button
    Friend WithEvents pEliminoMovBanc As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GrigliaFilesImport As BrariZa.GrigliaX
    Friend WithEvents pChiudi As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LbDtReg As BrariZa.Label
    Friend WithEvents LbImporto As BrariZa.Label
    Friend WithEvents LbDescrMov As BrariZa.Label
    Friend WithEvents LbCauCbi As BrariZa.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents FrameMovSel As BrariZa.Frame
    Friend WithEvents LbNassegno As BrariZa.Label
    Friend WithEvents CkMinuscolo As System.Windows.Forms.CheckBox
    Friend WithEvents TipoImportRicon As BrariZa.Rt
    Friend WithEvents InfoLicN1 As BrariZa.InfoLicN
    Friend WithEvents PanelLicenza As System.Windows.Forms.Panel
    Friend WithEvents pChiudiPanelLicenza As System.Windows.Forms.Button
    Friend WithEvents pForzaRicon1 As System.Windows.Forms.Button
    Friend WithEvents pForzaRicon2 As System.Windows.Forms.Button
    Friend WithEvents pCercaRegContCorrispondente As System.Windows.Forms.Button
    Friend WithEvents pCercaMovBanCorrispondente As System.Windows.Forms.Button
    Friend WithEvents OptMovBanNoRicon As System.Windows.Forms.RadioButton
    Friend WithEvents OptMovBanRicon As System.Windows.Forms.RadioButton
    Friend WithEvents OptMovBanTutto As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents OptRegContNoRicon As System.Windows.Forms.RadioButton
    Friend WithEvents OptRegContRicon As System.Windows.Forms.RadioButton
    Friend WithEvents OptRegContTutto As System.Windows.Forms.RadioButton
    Friend WithEvents GrigliaRicon As BrariZa.GrigliaX
    Friend WithEvents FrameInserisciSaldo As BrariZa.Frame
    Friend WithEvents pChiudiSaldo As System.Windows.Forms.Button
    Friend WithEvents Saldo As BrariZa.iDatiText
    Friend WithEvents DtSaldo As BrariZa.iDatiText
    Friend WithEvents pConfermaSaldo As System.Windows.Forms.Button
    Friend WithEvents IdRicon As BrariZa.iDatiText
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
