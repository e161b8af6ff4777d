' Partial code of a Windows Forms user control that keeps several code fields in step with combo
' boxes whose items begin with a short code. Each SelectedIndexChanged handler copies the leading
' code of the chosen item into its value control. Each Posiziona method does the reverse: it
' selects the item whose leading code matches a stored value. Enter and Leave handlers widen a
' combo while it has focus and narrow it back to 21 pixels afterwards. The remaining handlers show
' a progress count, hide a panel once a file name is set, or do nothing.
Imports GeneralCls.Estrazioni
Imports GeneralCls.DllBusiness
Imports GeneralCls.[Const]
Imports GeneralCls.GeneralFunction
Imports GeneralCls.testi
Imports rg.biz.Database
Imports Funzioni.Estrazione

Partial Public Class ComunFattureDll
    Inherits System.Windows.Forms.UserControl

    Public Delegate Sub ChiudiEventHandler()
    Public Delegate Sub FineLavoroEventHandler()

    ''' <summary>
    ''' The Nome and GrigliaSiNo fields are declared with Dim, so they are private to the structure.
    ''' Only Posizione can be read from outside.
    ''' </summary>
    Public Structure Riga
        Dim Nome As String
        Public Posizione As Integer
        Dim GrigliaSiNo As Boolean
        ''' <summary>
        ''' Posizione is passed as a String and converted to Integer on assignment, so "3" is stored
        ''' as 3. Text that is not numeric fails the conversion.
        ''' </summary>
        Sub New(ByVal nome As String, ByVal Posizione As String, ByVal GrigliaSiNo As Boolean)
            Me.Nome = nome
            Me.Posizione = Posizione
            Me.GrigliaSiNo = GrigliaSiNo
        End Sub
    End Structure

    Private Sub ComboIdPaese_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboIdPaese.SelectedIndexChanged
        ' The first two characters of the item are taken as the code and trimmed. For an item such
        ' as "AB Name", IdPaese becomes "AB".
        IdPaese.Value = Trim(Mid(ComboIdPaese.SelectedItem, 1, 2))
    End Sub

    ''' <summary>
    ''' An empty code selects item 0. Otherwise the first item whose first two characters equal the
    ''' code is selected. If nothing matches, the current selection is left unchanged.
    ''' </summary>
    Private Sub PosizionaComboIdPaese(ByVal ComboIdPaese As ComboBox, ByVal IdPaese As String)
        Dim i As Integer
        If IdPaese = "" Then
            ComboIdPaese.SelectedIndex = 0
        Else
            For i = 0 To ComboIdPaese.Items.Count - 1
                ' The comparison is exact and untrimmed, so the stored code must match both the
                ' case and the length of the item's prefix.
                If IdPaese = Mid$(ComboIdPaese.Items.Item(i), 1, 2) Then
                    ComboIdPaese.SelectedIndex = i
                    Exit Sub
                End If
            Next i
        End If
    End Sub

    Private Sub ComboIdPaese_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboIdPaese.Enter
        ' The combo widens on focus so the full item text can be read. The Leave handler shrinks
        ' it back to a narrow box.
        ComboIdPaese.Width = 300
    End Sub

    Private Sub ComboIdPaese_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboIdPaese.Leave
        ComboIdPaese.Width = 21
    End Sub

    Private Sub ComboProvincia_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboProvincia.SelectedIndexChanged
        Provincia.Value = Trim(Mid(ComboProvincia.SelectedItem, 1, 2))
    End Sub

    ''' <summary>
    ''' Uses the same rules as PosizionaComboIdPaese: empty selects item 0, and an unmatched code
    ''' leaves the selection unchanged.
    ''' </summary>
    Private Sub PosizionaComboProvincia(ByVal ComboProvincia As ComboBox, ByVal Provincia As String)
        Dim i As Integer
        If Provincia = "" Then
            ComboProvincia.SelectedIndex = 0
        Else
            For i = 0 To ComboProvincia.Items.Count - 1
                If Provincia = Mid$(ComboProvincia.Items.Item(i), 1, 2) Then
                    ComboProvincia.SelectedIndex = i
                    Exit Sub
                End If
            Next i
        End If
    End Sub

    Private Sub ComboProvincia_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboProvincia.Enter
        ComboProvincia.Width = 200
    End Sub

    Private Sub ComboProvincia_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboProvincia.Leave
        ComboProvincia.Width = 21
    End Sub


    Private Sub ComboTipoDocumento_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboTipoDocumento.SelectedIndexChanged
        ' Codes here are four characters long. Trim removes padding, so an item starting "X1  "
        ' yields "X1".
        TipoDocumento.Value = Trim(Mid(ComboTipoDocumento.SelectedItem, 1, 4))
    End Sub

    ''' <summary>
    ''' Matching uses the untrimmed four-character prefix, unlike the trimmed value written by the
    ''' SelectedIndexChanged handler.
    ''' </summary>
    Private Sub PosizionaComboTipoDocumento(ByVal ComboTipoDocumento As ComboBox, ByVal TipoDocumento As String)
        Dim i As Integer
        If TipoDocumento = "" Then
            ComboTipoDocumento.SelectedIndex = 0
        Else
            For i = 0 To ComboTipoDocumento.Items.Count - 1
                If TipoDocumento = Mid$(ComboTipoDocumento.Items.Item(i), 1, 4) Then
                    ComboTipoDocumento.SelectedIndex = i
                    Exit Sub
                End If
            Next i
        End If
    End Sub

    Private Sub ComboTipoDocumento_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboTipoDocumento.Enter
        ComboTipoDocumento.Width = 250
    End Sub

    Private Sub ComboTipoDocumento_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboTipoDocumento.Leave
        ComboTipoDocumento.Width = 21
    End Sub

    Private Sub ComboAliquota1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboAliquota1.SelectedIndexChanged
        ' Val reads the leading number from the first two characters. "22 text" gives 22, and "4
        ' text" gives 4, because Val stops at the space.
        Aliquota1.Value = Val(Mid(ComboAliquota1.SelectedItem, 1, 2))
    End Sub

    Private Sub ComboAliquota2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboAliquota2.SelectedIndexChanged
        Aliquota2.Value = Val(Mid(ComboAliquota2.SelectedItem, 1, 2))
    End Sub

    Private Sub ComboAliquota3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboAliquota3.SelectedIndexChanged
        Aliquota3.Value = Val(Mid(ComboAliquota3.SelectedItem, 1, 2))
    End Sub

    Private Sub ComboAliquota4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboAliquota4.SelectedIndexChanged
        Aliquota4.Value = Val(Mid(ComboAliquota4.SelectedItem, 1, 2))
    End Sub

    ''' <summary>
    ''' Shared by all four rate combos. The rate is compared as text with the untrimmed
    ''' two-character prefix, and an empty rate selects item 0.
    ''' </summary>
    Private Sub PosizionaComboAliquota(ByVal ComboAliquota As ComboBox, ByVal Aliquota As String)
        Dim i As Integer
        If Aliquota = "" Then
            ComboAliquota.SelectedIndex = 0
        Else
            For i = 0 To ComboAliquota.Items.Count - 1
                If Aliquota = Mid$(ComboAliquota.Items.Item(i), 1, 2) Then
                    ComboAliquota.SelectedIndex = i
                    Exit Sub
                End If
            Next i
        End If
    End Sub

    Private Sub ComboCodicecarica_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboCodicecarica.SelectedIndexChanged
        InteCodiceCarica.Value = Trim(Mid(ComboCodicecarica.SelectedItem, 1, 2))
    End Sub

    ''' <summary>
    ''' Unlike the other Posiziona methods, this one has no empty-value case. The prefix is trimmed
    ''' before comparing, and when no item matches, the selection stays as it was.
    ''' </summary>
    Private Sub PosizionaComboCodiceCarica(ByVal Combocodicecarica As ComboBox, ByVal CodiceCarica As String)
        Dim i As Integer


        For i = 0 To Combocodicecarica.Items.Count - 1
            If CodiceCarica = Trim(Mid$(Combocodicecarica.Items.Item(i), 1, 2)) Then
                Combocodicecarica.SelectedIndex = i
                Exit Sub
            End If
        Next i

    End Sub

#Region "reg"


    Private Sub NomeFileCsvDaTalreDor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NomeFileCsvDaTalreDor.TextChanged
        ' The panel is hidden only when the text is non-empty and differs from the control's own
        ' name string. Clearing the text does not show the panel again.
        If NomeFileCsvDaTalreDor.Text <> "" And NomeFileCsvDaTalreDor.Text <> "NomeFileCsvDaTalreDor" Then
            pIndietro.Visible = False
        End If
    End Sub

    Private Sub xml_Avanzamento(ByVal t As Integer) Handles xml.Avanzamento
        ' Refresh repaints the label at once with the count raised by the Avanzamento event,
        ' rather than waiting for the next paint cycle.
        Label13.Text = t.ToString
        Label13.Refresh()
    End Sub


    Private Sub InteProgressivoInvio_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles InteProgressivoInvio.zLeave

    End Sub

    Private Sub McTab1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles McTab1.Load

    End Sub

    Private Sub Natura3_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Natura3.zLeave

    End Sub

    Private Sub GrdFiles_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdFiles.CellContentClick

    End Sub

    Private Sub McTab2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles McTab2.Load

    End Sub

#End Region

End Class
