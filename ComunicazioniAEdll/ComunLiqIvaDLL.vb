' Declares the fields of a designer-generated partial user control: three tab pages inside a tab
' control, several labels, a checkbox and two buttons. It also holds a helper object and exposes
' one event, Chiudi. Layout and behaviour come from the other part of the partial class.
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ComunLiqIvaDLL
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to this control's events, and assigning a
    ''' new instance to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents pLinkAgenziaEntrate As System.Windows.Forms.Button
    Friend WithEvents Tab0 As BrariZa.McTabPage
    Friend WithEvents LabelMultiLine7 As BrariZa.LabelMultiLine
    Friend WithEvents LabelMultiLine6 As BrariZa.LabelMultiLine
    Friend WithEvents LabelMultiLine2 As BrariZa.LabelMultiLine
    Friend WithEvents LabelMultiLine1 As BrariZa.LabelMultiLine
    Friend WithEvents LabelTitolo As System.Windows.Forms.Label
    Friend WithEvents Tab2 As BrariZa.McTabPage
    Friend WithEvents pChiudi As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As BrariZa.McTab
    Friend WithEvents Tab1 As BrariZa.McTabPage
    Friend WithEvents LabelIstruzioni As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelMultiLine8 As BrariZa.LabelMultiLine
    Friend WithEvents LabelMultiLine9 As BrariZa.LabelMultiLine
    Friend WithEvents CheckNoControlli As System.Windows.Forms.CheckBox
    Friend WithEvents LabelMultiLine10 As BrariZa.LabelMultiLine
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' The initializer runs at construction, so each instance of the control gets its own
    ''' GeneralCls object.
    ''' </summary>
    Private Ge As New GeneralCls.GeneralCls

    ''' <summary>
    ''' Handlers must match the ChiudiEventHandler delegate, and RaiseEvent does nothing while no
    ''' handler is attached.
    ''' </summary>
    Public Event Chiudi As ChiudiEventHandler

End Class
