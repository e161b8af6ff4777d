' Event handlers for a form that records receipts, plus a list type that sorts and removes
' duplicates. The extra-counterparts checkbox keeps the panel for the second and third counterpart
' enabled while either one holds an account or an amount. The two buttons open modal dialogs.
' After each dialog closes, the handler checks that any amount placed in the second counterpart
' has an account, and points the user to that field if it does not.
Imports BrariZa
Imports System.Data.OleDb


Partial Public Class RegistrazioneCorrispettivi
    Inherits System.Windows.Forms.Form

    Private Sub CkAltreContropartite_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CkAltreContropartite.CheckedChanged
        If CkAltreContropartite.Checked Then
            PanelControp2e3.Enabled = True
        Else
            ' Unchecking is refused while data remains. Setting Checked back to True fires this
            ' handler again, which takes the first branch and keeps the panel enabled.
            If ContoR2.Value <> "" Or ContoR3.Value <> "" Or ImportoR2.Value <> 0 Or ImportoR3.Value <> 0 Then
                CkAltreContropartite.Checked = True
            Else
                PanelControp2e3.Enabled = False
            End If
        End If
    End Sub

    Private Sub PCostoDed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PCostoDed.Click
        ' The cost dialog needs a taxable base first. The check runs on the sum, so Imponibile 100
        ' with IvaInd -100 still counts as missing.
        If Imponibile.Value + IvaInd.Value <> 0 Then
            FrmCostoDed_RegistrazioniIva.ShowDialog()
            If ImportoR2.Value <> 0 And ContoR2.Value = "" Then
                FunzioniComuni.MsgBlu(ContoR2, "inserire contropartita 'costi non deducibili'", Me, 0, 0)
                ContoR2.Focus()
            End If
        Else
            FunzioniComuni.MsgBlu(Imponibile, "prima di selezionare 'costo non deducibile' bisogna inserire imponibile e premere 'calcola iva' oppure totale lordo e 'scorpora'", Me, 0, 0)
        End If
    End Sub

    Private Sub PRisconti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PRisconti.Click
        FrmRisconti_RegistrazioniIva.ShowDialog()
        If ImportoR2.Value <> 0 And ContoR2.Value = "" Then
            ' The prompt depends on TipoRiva: code "03" asks for the 'attivi' account, and any
            ' other code asks for the 'passivi' one.
            If TipoRiva = "03" Then
                FunzioniComuni.MsgBlu(ContoR2, "inserire contropartita 'risconti attivi'", Me, 0, 0)
            Else
                FunzioniComuni.MsgBlu(ContoR2, "inserire contropartita 'risconti passivi'", Me, 0, 0)
            End If
            ContoR2.Focus()
        End If
    End Sub

    Private Sub TabControlInserimentoDati_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlInserimentoDati.Load
    End Sub

    Private Sub ObbligoTotFatDiControllo_zLeave_1(ByVal Valore As Object, ByVal ValorePrec As Object) Handles ObbligoTotFatDiControllo.zLeave
    End Sub

    Public Class McArrayList
        Inherits ArrayList
#Region "implementation"
        ''' <summary>
        ''' Reduces the list to distinct values in ascending order. After sorting, an item is kept
        ''' only when it differs from the next one, and the last item is always kept, so [3,1,3,2]
        ''' becomes [1,2,3]. An empty list stays empty.
        ''' </summary>
        Public Sub Group()
            Dim NewList As New ArrayList
            'ottengo prima una lista ordinata
            Sort()
            For i As Integer = 0 To Count - 1
                If i < Count - 1 Then
                    If Item(i) <> Item(i + 1) Then NewList.Add(Item(i))
                Else
                    'l'ultimo lo devo aggiungere per forza
                    NewList.Add(Item(i))
                End If
            Next
            ' Results are built in a separate list and copied back, so the loop over Count never
            ' sees the list change under it.
            Clear()
            For i As Integer = 0 To NewList.Count - 1
                Add(NewList(i))
            Next
        End Sub
#End Region
    End Class
End Class
