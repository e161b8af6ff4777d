Partial Class RegFatture
    Inherits System.Windows.Forms.Form

    Public Sub New()
        NuovoDoc = False
        NuovaRigaCorpo = False
        NuovaRiga = False
        NuovaRigaScad = False
        EN = New MdbSQL.Mengine()
        db = New MdbSQL.Mdb()
        Ge = New GeneralCls.GeneralCls()
        TaInte = New MdbSQL.Recordset("TaInte")
        TaInteFatt = New MdbSQL.Recordset("TaInteFatt")
        TaRigheCorpo = New MdbSQL.Recordset("TaRigheCorpo")
        TaRigheADG = New MdbSQL.Recordset("TaRigheAdg")
        TaRigheIva = New MdbSQL.Recordset("TaRigheIva")
        TaRigheMov = New MdbSQL.Recordset("TaRigheMov")
        TaRigheScad = New MdbSQL.Recordset("TaRigheScad")
        ListaArtOffFat = New List(Of Long)()
        ListaArtOrdFat = New List(Of Long)()
        ListaArtDdtFat = New List(Of Long)()
        SettaDatiInCorso = False
        NonFareTrovatoNelFormLoad = True
        CfpInteTrovatoInCorso = False
        NoFatXml = False
        RiservatoAutofatture = False
        OKSpRiba = False
        OkBollo = False
        NonSegnaloSeRigaHaScaricatoOrdine = False
        NoCodiceRigaTrovato = False
        SiCdC = False
        InitializeComponent()
    End Sub

    Friend WithEvents Data As BrariZa.iDatiText
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents CausaleArt As BrariZa.Rt
    Friend WithEvents Posi As BrariZa.iDatiText
    Friend WithEvents DescrizioneMov As BrariZa.iDatiText
    Friend WithEvents Anno As BrariZa.iDatiText
    Friend WithEvents ContoInte As BrariZa.Rt
    Friend WithEvents DtDoc As BrariZa.iDatiText
    Friend WithEvents CodIva As BrariZa.Rt
    Friend WithEvents IvaInd As BrariZa.iDatiText
    Friend WithEvents Iva As BrariZa.iDatiText
    Friend WithEvents Imponibile As BrariZa.iDatiText
    Friend WithEvents TotLordo As BrariZa.iDatiText
    Friend WithEvents Pagamento As BrariZa.Rt
    Friend WithEvents RitR1 As BrariZa.Rt
    Friend WithEvents RivaRevCharge As BrariZa.Rt
    Friend WithEvents ContoRevCharge As BrariZa.Rt
    Friend WithEvents CausaleArtRevCharge As BrariZa.Rt
    Friend WithEvents ArticoloRevChargeCosto As BrariZa.iDatiText
    Friend WithEvents DescrizioneRevCharge As BrariZa.iDatiText
    Friend WithEvents ImpRevCharge As BrariZa.iDatiText
    Friend WithEvents CKRevChargeCosto As System.Windows.Forms.CheckBox
    Friend WithEvents DataRevChargeAutofattura As BrariZa.iDatiText
    Friend WithEvents CFPInte As BrariZa.RtCombo
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents RIvaX As BrariZa.Rt
    Friend WithEvents ep As BrariZa.iDatiText
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Frame3 As BrariZa.Frame
    Friend WithEvents PNuovo As BrariZa.Bottone
    Friend WithEvents PApri As BrariZa.Bottone
    Friend WithEvents Frame4 As BrariZa.Frame
    Friend WithEvents PNuovaRiga As BrariZa.Bottone
    Friend WithEvents PConfermaRiga As BrariZa.Bottone
    Friend WithEvents pEliminaRiga As BrariZa.Bottone
    Friend WithEvents FrameRigaIva As BrariZa.Frame
    Friend WithEvents FrameRevChargeCosto As BrariZa.Frame
    Friend WithEvents Frame5 As BrariZa.Frame
    Friend WithEvents NDoc As BrariZa.iDatiText
    Friend WithEvents PConferma As BrariZa.Bottone
    Friend WithEvents PScorpora As BrariZa.Bottone
    Friend WithEvents PElimina As BrariZa.Bottone
    Friend WithEvents CKRevChargeAutofattura As System.Windows.Forms.CheckBox
    Friend WithEvents FrameRevChargeAutofattura As BrariZa.Frame
    Friend WithEvents ArticoloRevChargeAutofattura As BrariZa.iDatiText
    Friend WithEvents NprotRevChargeAutofattura As BrariZa.iDatiText
    Friend WithEvents DataRevChargeCosto As BrariZa.iDatiText
    Friend WithEvents ImpRitR1 As BrariZa.iDatiText
    Friend WithEvents EstRevChargeAutofattura As BrariZa.iDatiText
    Friend WithEvents FrameContropartite As BrariZa.Frame
    Friend WithEvents ImportoR3 As BrariZa.iDatiText
    Friend WithEvents cfpR3 As BrariZa.RtCombo
    Friend WithEvents ContoR3 As BrariZa.Rt
    Friend WithEvents ImportoR2 As BrariZa.iDatiText
    Friend WithEvents cfpR2 As BrariZa.RtCombo
End Class
