''' <summary>
''' One page of a Wizard. Its "Label1" shows the page number in the designer; Wizard hides it at run
''' time. Only a Finish page changes the wizard's buttons.
''' </summary>
Public Class WizardPage
    Inherits System.Windows.Forms.Panel

    Public Property Style As WizardPageStyle = WizardPageStyle.Standard

    Public Sub New()
        Dim Label1 As New System.Windows.Forms.Label
        Label1.Name = "Label1"
        Label1.AutoSize = True
        Me.Controls.Add(Label1)
    End Sub
End Class
