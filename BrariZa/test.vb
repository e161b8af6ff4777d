Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.Design

Public Enum WizardPageStyle
    Standard                 ' Standard wizard page.
    Welcome                ' Welcome page.
    Finish                 ' Finish page.
    Custom                 ' Custom page.
    Interior = Standard
    Senza = Custom
End Enum

Public Class TestDesignProperty
    Inherits UITypeEditor

    ''' <summary>
    ''' Kept as a field so the Click handler can close the drop-down that EditValue opened.
    ''' </summary>
    Private edSvc As Object

    'Determine the edit style of the drop-down editor.
    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        Return UITypeEditorEditStyle.DropDown
    End Function 'GetEditStyle 

    'Displays the UI for value selection.
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

        Dim listBox1 As New ListBox()
        'Attaches the ValueChanged event to the 
        'listBox1.Click event.
        AddHandler listBox1.Click, AddressOf ValueChanged

        ' Uses the IWindowsFormsEditorService  
        edSvc = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
        listBox1.Items.Add(GetType(String))
        listBox1.Items.Add(GetType(Decimal))
        listBox1.Items.Add(GetType(Short))
        listBox1.Items.Add(GetType(Date))
        listBox1.Items.Add(GetType(Boolean))

        ' Sets the value of the selected item.
        If Not (value Is Nothing) Then
            ' A value that is not one of the five listed types leaves nothing selected.
            listBox1.SelectedItem = value
        End If

        ' Use the DropDownControl method to drop the ListBox.
        edSvc.DropDownControl(listBox1)
        ' If nothing is selected, this returns Nothing instead of the incoming value.
        value = CType(listBox1.SelectedItem, Type)
        Return value

    End Function 'EditValue

    ' Handles the ListBox Click event 
    ' and drops up the ListBox control.
    Private Sub ValueChanged(ByVal sender As Object, ByVal e As EventArgs)

        ' Close the drop-down UI.
        If Not (edSvc Is Nothing) Then
            edSvc.CloseDropDown()
        End If
    End Sub 'ValueChanged
End Class 'TestDesignProperty
