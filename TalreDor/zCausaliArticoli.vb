' Declares the designer-managed half of a Windows Forms window built from BrariZa controls:
' buttons, text fields, combos, frames, tabs, a grid and total boxes. The Dispose override
' releases the component container before the base form tears down its handle and child controls.
' Every control is a WithEvents field, so event handlers can be bound to it with Handles clauses.
' The class also fixes the main table name "CausaliArt" and the "CAUSALE CONTABILE" title as
' constants, and keeps one logger shared by every instance.
Imports BrariZa
Imports GeneralCls
Imports Extensions
Imports MdbSQL
Imports Utility

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class zCausaliArticoli
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if releasing the components throws, so the
        ' window handle is still freed.
        Try
            ' When disposing is False the call comes from the finalizer, and managed objects must
            ' not be touched then. The container is Nothing until a component that needs it has
            ' been added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposes its child controls and destroys the native window.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new instance to one moves any Handles-bound
    ''' handlers from the old object to the new one. Setting a field to Nothing detaches them.
    ''' </summary>
    Friend WithEvents Rt1 As BrariZa.Rt
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents Frame3 As BrariZa.Frame
    Friend WithEvents PNuovo As BrariZa.Bottone
    Friend WithEvents PApri As BrariZa.Bottone
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents Cod As BrariZa.iDatiText
    Friend WithEvents Fisso As BrariZa.iDatiText
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Ripete As BrariZa.iDatiText
    Friend WithEvents CfpA As BrariZa.RtCombo
    Friend WithEvents ContoA As BrariZa.Rt
    Friend WithEvents CfpD As BrariZa.RtCombo
    Friend WithEvents ContoD As BrariZa.Rt
    Friend WithEvents ImportoSpese As BrariZa.iDatiText
    Friend WithEvents ContoSpese As BrariZa.Rt
    Friend WithEvents ContoCassaBanca As BrariZa.Rt
    Friend WithEvents ContoArrot As BrariZa.Rt
    Friend WithEvents TabControl1 As BrariZa.McTab
    Friend WithEvents TabInserimentoDati As BrariZa.McTabPage
    Friend WithEvents TabNuovoApri As BrariZa.McTabPage
    Friend WithEvents PElimina As BrariZa.Bottone
    Friend WithEvents PConferma As BrariZa.Bottone
    Friend WithEvents TabControlInserimentoDati As BrariZa.McTab
    Friend WithEvents TabDati1 As BrariZa.McTabPage
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents Bottone1 As BrariZa.Bottone
    Friend WithEvents CauPagScadPassive As BrariZa.Rt
    Friend WithEvents CauPagScadAttive As BrariZa.Rt
    Friend WithEvents Frame4 As BrariZa.Frame
    Friend WithEvents AutoPrimaNota As BrariZa.iDatiText
    Friend WithEvents Frame5 As BrariZa.Frame
    Friend WithEvents PConfermaStCausali As BrariZa.Bottone
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents Frame6 As BrariZa.Frame
    Friend WithEvents AntD As BrariZa.iDatiText
    Friend WithEvents AntA As BrariZa.iDatiText
    Friend WithEvents pDuplica As BrariZa.Bottone
    Friend WithEvents RegimeDiCassa As BrariZa.Rt
    ''' <summary>
    ''' pStampa is a plain System.Windows.Forms.Button, like InserisciSaldo, InserisciSbilancio,
    ''' pRegPreImp and pEliminaTutteLeRighe, not a BrariZa.Bottone. Code that looks for
    ''' Bottone-typed controls will not find these.
    ''' </summary>
    Friend WithEvents pStampa As System.Windows.Forms.Button
    Friend WithEvents McHelp3 As BrariZa.McHelp
    Friend WithEvents TabDati2 As BrariZa.McTabPage
    Friend WithEvents FrameRigaMov As BrariZa.Frame
    Friend WithEvents CdCR1 As BrariZa.Rt
    Friend WithEvents Label12 As BrariZa.Label
    Friend WithEvents Posi As BrariZa.iDatiText
    Friend WithEvents McHelp4 As BrariZa.McHelp
    Friend WithEvents Ant As BrariZa.iDatiText
    Friend WithEvents InserisciSaldo As System.Windows.Forms.Button
    Friend WithEvents ContoR1 As BrariZa.Rt
    Friend WithEvents InserisciSbilancio As System.Windows.Forms.Button
    Friend WithEvents AntFatt As BrariZa.iDatiText
    Friend WithEvents ImpoDare As BrariZa.iDatiText
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents cfpR1 As BrariZa.RtCombo
    Friend WithEvents DescrizioneMov As BrariZa.iDatiText
    Friend WithEvents nl As BrariZa.iDatiText
    Friend WithEvents FrameControp As BrariZa.Frame
    Friend WithEvents DiversiControp As BrariZa.iDatiText
    Friend WithEvents CfpControp As BrariZa.RtCombo
    Friend WithEvents ContoControp As BrariZa.Rt
    Friend WithEvents pEliminaRigaMov As BrariZa.Bottone
    Friend WithEvents PConfermaRigaMov As BrariZa.Bottone
    Friend WithEvents ImpoAvere As BrariZa.iDatiText
    Friend WithEvents GrigliaRigheMov As BrariZa.GrigliaX
    Friend WithEvents PNuovaRigaMov As BrariZa.Bottone
    Friend WithEvents ContropAutomatiche As BrariZa.iDatiText
    ''' <summary>
    ''' Sbilancio, TotAvere and TotDare share the McTotali type. They sit beside the row grid
    ''' GrigliaRigheMov and the per-row ImpoDare/ImpoAvere fields.
    ''' </summary>
    Friend WithEvents Sbilancio As BrariZa.McTotali
    Friend WithEvents TotAvere As BrariZa.McTotali
    Friend WithEvents TotDare As BrariZa.McTotali
    Friend WithEvents DescrizionePreImp As BrariZa.iDatiText
    Friend WithEvents Labelxxx As BrariZa.LabelMultiLine
    Friend WithEvents PanelAutomatismi As System.Windows.Forms.Panel
    Friend WithEvents pRegPreImp As System.Windows.Forms.Button
    Friend WithEvents RegPreImp As BrariZa.iDatiText
    Friend WithEvents LabelMultiLine1 As BrariZa.LabelMultiLine
    Friend WithEvents pEliminaTutteLeRighe As System.Windows.Forms.Button

    ''' <summary>
    ''' A Const is substituted at compile time wherever it is referenced, so changing this table
    ''' name requires rebuilding all code that uses it.
    ''' </summary>
    Const Tabe As String = "CausaliArt"         'Tabella Principale Su cui Lavora la Maschera.
    Const Scritta As String = "CAUSALE CONTABILE"  ' Titolo che compare sulla maschera del form.
    ''' <summary>
    ''' Being Shared, this field is set once, when the type is first initialized, and all form
    ''' instances use that same logger. Reassigning LOGGERINIT.myLogger afterwards does not update
    ''' this copied reference.
    ''' </summary>
    Private Shared myLogger As Extensions.Logger = LOGGERINIT.myLogger

End Class
