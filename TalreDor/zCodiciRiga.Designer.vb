Imports BrariZa

Partial Class zCodiciRiga
    Inherits System.Windows.Forms.Form

    Friend WithEvents AcqCfpFatture As BrariZa.RtCombo
    Friend WithEvents AcqPrezzo As BrariZa.iDatiText
    Friend WithEvents AcqSc1 As BrariZa.iDatiText

    Friend WithEvents AcqContropFatture As BrariZa.Rt
    Friend WithEvents AcqPrezzoCalcolatoInPerc As BrariZa.iDatiText
    Friend WithEvents GestLotti As BrariZa.iDatiText
    Friend WithEvents DecQ As BrariZa.iDatiText
    Friend WithEvents ConsentiNuoviProdottiDaMovimentazione As BrariZa.iDatiText
    Friend WithEvents PLeggeGiacenzaX As System.Windows.Forms.Button
    Friend WithEvents TabDati2 As BrariZa.McTabPage
    Friend WithEvents Barcode As BrariZa.iDatiText
    Friend WithEvents Fornitore As BrariZa.Rt
    Friend WithEvents btnVisualizza As System.Windows.Forms.Button
    Friend WithEvents CfpFornitore As BrariZa.RtCombo
    Friend WithEvents pStampa As System.Windows.Forms.Button
    Friend WithEvents NoMovMag As BrariZa.iDatiText
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents XAcqPrezzo As BrariZa.iDatiText
    Friend WithEvents XGiacenza As BrariZa.iDatiText
    Friend WithEvents TipoSpesaSanitaria As BrariZa.Rt
    Friend WithEvents Label10 As BrariZa.Label
    Friend WithEvents TabDati3 As BrariZa.McTabPage
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents FrameRigaDB As BrariZa.Frame
    Friend WithEvents QuantitaDB As BrariZa.iDatiText
    Friend WithEvents pChiudiRigaDB As System.Windows.Forms.Button
    Friend WithEvents CodFiglio As BrariZa.Rt
    Friend WithEvents NoteDB As BrariZa.iDatiText
    Friend WithEvents pEliminaRigaDB As BrariZa.Bottone
    Friend WithEvents pConfermaRigaDB As BrariZa.Bottone
    Friend WithEvents PosiDB As BrariZa.iDatiText
    Friend WithEvents GrigliaRigheDB As BrariZa.GrigliaX
    Friend WithEvents Frame4 As BrariZa.Frame
    Friend WithEvents GrigliaImplosioneDB As BrariZa.GrigliaX
    Friend WithEvents LblUnitaMisura As System.Windows.Forms.Label
    Friend WithEvents TipoCassa As BrariZa.Rt
    Friend WithEvents TabDati4 As BrariZa.McTabPage
    Friend WithEvents pEsplodeDB As System.Windows.Forms.Button
    Friend WithEvents QuantitaDaProdurre As BrariZa.iDatiText
    Friend WithEvents pNuovaRigaDB As System.Windows.Forms.Button
    Friend WithEvents pSchedaLavorazione As System.Windows.Forms.Button
    Friend WithEvents TV As System.Windows.Forms.TreeView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataInizioMovMag As BrariZa.iDatiText
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents OptValPrezzoUltimoAcq As System.Windows.Forms.RadioButton
    Friend WithEvents OptValPrezzoAcqAnagrafica As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As BrariZa.Label
    Friend WithEvents OptValPrezzoMedioAcq As System.Windows.Forms.RadioButton
    Friend WithEvents CkEsplodoLivelli As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As BrariZa.Label
    Friend WithEvents Frame6 As BrariZa.Frame
    Friend WithEvents Frame7 As BrariZa.Frame
    Friend WithEvents CodValore As BrariZa.iDatiText
    Friend WithEvents CodTipo As BrariZa.iDatiText
    Friend WithEvents pValorizzazione2 As System.Windows.Forms.Button
    Friend WithEvents QdaProd As BrariZa.iDatiText
    Friend WithEvents pDuplica As System.Windows.Forms.Button
    Friend WithEvents DtAggLIst As BrariZa.iDatiText
    Friend WithEvents Label11 As BrariZa.Label
    Friend WithEvents PosMag As BrariZa.iDatiText
    Friend WithEvents OptListiniVendita As System.Windows.Forms.RadioButton
End Class
