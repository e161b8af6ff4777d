Imports BrariZa
Imports Xunit

' The controls are WinForms ones: one test at a time, on one thread.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test creates its control either bare or on a form it shows, then sets a property or calls a
''' method and reads back the control's value, child controls or raised events.
''' </summary>
Public Class ControlliTests

    <Fact>
    Public Sub iDatiText_Decimale_FormattatoConDecimaliEZeroVuoto()
        Dim T As New iDatiText With {.zTipo = GetType(Decimal)}
        T.Value = 1234.5D
        ' The expected text comes from the same Format pattern, so the check follows the current
        ' culture's separators: under an English culture 1234.5 gives 1,234.50.
        Assert.Equal(Format(1234.5D, "###,###,###,###.00"), T.Controls("T1").Text)
        Assert.Equal(1234.5D, T.Value)
        ' A zero value must leave the box empty, not show 0.00.
        T.Value = 0
        Assert.Equal("", T.Controls("T1").Text)
    End Sub

    <Fact>
    Public Sub iDatiText_Data_ScrittaELettaDallaMaschera()
        Dim T As New iDatiText With {.zTipo = GetType(Date)}
        T.Value = #3/5/2041#
        Assert.Equal("05/03/41", T.Controls("M1").Text)
        ' The mask holds only a two-digit year, so 2041 is written as 41 and read back as 1941.
        ' The test expects the century to be lost on the way back.
        Assert.Equal(#3/5/1941#, T.Value)
    End Sub

    <Fact>
    Public Sub Bottone_NomeDelDesigner_ApplicaIlPreset()
        ' The text starts as a designer-style default name, which is the case this test covers.
        ' Setting Conferma must store DOC_Conferma and fill in the text, a bold font and an image.
        Dim B As New Bottone With {.Text = "Bottone1"}
        B.zTipo = Bottone.TipiBottone.Conferma
        Assert.Equal(Bottone.TipiBottone.DOC_Conferma, B.zTipo)
        Assert.Equal("Conferma", B.Text)
        Assert.True(B.Font.Bold)
        Assert.NotNull(B.Image)
    End Sub

    ' McTab and Wizard start undocked, so a designer's Fill is written to the form.
    <Fact>
    Public Sub McTabEWizard_DockFill_SiSalvaNelDesigner()
        For Each T As Control In {New McTab With {.Dock = DockStyle.Fill}, New Wizard With {.Dock = DockStyle.Fill}}
            ' ShouldSerializeValue returns true only when Dock differs from the property's
            ' default, so this proves that Fill would be written into the form's code.
            Assert.True(ComponentModel.TypeDescriptor.GetProperties(T)("Dock").ShouldSerializeValue(T))
        Next
    End Sub

    <Fact>
    Public Sub Wizard_AvantiIndietroEConfermaSullUltimaPagina()
        Dim F As New Form, W As New Wizard
        Dim P1 As New WizardPage With {.Name = "WizardPage1", .Style = WizardPageStyle.Senza}
        ' The first page uses style Senza and the last one uses Finish. The checks on Label1 and
        ' on the cancel button's caption depend on these styles.
        Dim P2 As New WizardPage With {.Name = "WizardPage2", .Style = WizardPageStyle.Finish}
        F.Controls.Add(W)
        W.zPages.AddRange(New WizardPage() {P1, P2})
        Dim Passaggi As New List(Of Integer)
        ' Each page switch records its new index, so Next followed by Back must give 1 and then 0.
        AddHandler W.AfterSwitchPages, Sub(s, e) Passaggi.Add(e.NewIndex)
        F.Show()
        Assert.Same(P1, W.SelectedPage)
        Assert.False(P1.Controls("Label1").Visible)
        W.BTNNext()
        Assert.Same(P2, W.SelectedPage)
        ' On the last page, the button named BTNbuttonCancel is expected to read Conferma.
        Assert.Equal("Conferma", W.Controls("BTNbuttonCancel").Text)
        W.BTNBack()
        Assert.Same(P1, W.SelectedPage)
        Assert.Equal({1, 0}, Passaggi)
        F.Close()
    End Sub

    <Fact>
    Public Sub InfoLic_SenzaLicenzaMostraQualeServe()
        Dim F As New Form With {.Text = "Pagamento ritenute"}, L As New InfoLic
        F.Controls.Add(L)
        F.Show()
        L.Tipo = InfoLic.Tipi.Modulo
        ' GeProva's LicenzaValida always returns False, so once Ge is set the control must stay
        ' visible and explain in Label1 which licence is needed.
        L.Ge = New McPdfClsTests.GeProva
        Assert.True(L.Visible)
        Assert.Contains("TalreDor COMPENSI", L.Controls("Label1").Text)
        F.Close()
    End Sub

    <Fact>
    Public Sub McMsgBox_RestituisceIlBottonePremuto()
        ' The dialog's constructor does not return until a button is pressed. A timer on the same
        ' message loop therefore finds the dialog, stops itself and clicks the child at index 2.
        Dim Clic As New Timer With {.Interval = 100}
        AddHandler Clic.Tick, Sub()
                                  For Each F As Form In Application.OpenForms
                                      If TypeOf F Is McMsgBox.FrmMcMsgBox Then
                                          Clic.Stop()
                                          CType(F.Controls(2), Button).PerformClick()
                                          Exit For
                                      End If
                                  Next
                              End Sub
        Clic.Start()
        Dim M As New McMsgBox.FrmMcMsgBox("Seleziono il documento?", Nothing, {"SI", "NO"}, 0, 0)
        ' That click must be reported as button number 2.
        Assert.Equal(2, M.Bottone.Numero)
    End Sub

End Class
