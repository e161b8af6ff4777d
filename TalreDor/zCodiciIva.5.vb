' Copies code records from one recordset into another, compares single fields between them, fills
' a list box with the names of `.DIT` folders found under a base directory, and handles a few
' button and change events. Grid refreshes are delegated to `GrigliaRighi_rRefresh`.
Partial Public Class zCodiciIva
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigns 22 named fields from the current row of `RsCodIvaOrig` to the current row of
    ''' `RsCodIva`. It only sets values, so both recordsets must already be positioned on the
    ''' intended rows.
    ''' </summary>
    Private Sub SettaCampiCodiceIva(ByVal RsCodIvaOrig As MdbSQL.Recordset, ByVal RsCodIva As MdbSQL.Recordset)
        RsCodIva.Field("Cod").Value = RsCodIvaOrig.Field("Cod").Value
        RsCodIva.Field("AcqVend").Value = RsCodIvaOrig.Field("AcqVend").Value
        RsCodIva.Field("Descrizione").Value = RsCodIvaOrig.Field("Descrizione").Value
        RsCodIva.Field("Note").Value = RsCodIvaOrig.Field("Note").Value
        RsCodIva.Field("Perc").Value = RsCodIvaOrig.Field("Perc").Value
        RsCodIva.Field("PercInd").Value = RsCodIvaOrig.Field("PercInd").Value
        RsCodIva.Field("Ventilazione").Value = RsCodIvaOrig.Field("Ventilazione").Value
        RsCodIva.Field("CampoElenco").Value = RsCodIvaOrig.Field("CampoElenco").Value
        RsCodIva.Field("Fisso").Value = RsCodIvaOrig.Field("Fisso").Value
        RsCodIva.Field("PercCostoNonDed").Value = RsCodIvaOrig.Field("PercCostoNonDed").Value
        RsCodIva.Field("Predef").Value = RsCodIvaOrig.Field("Predef").Value
        RsCodIva.Field("ContoCostiNonDed").Value = RsCodIvaOrig.Field("ContoCostiNonDed").Value
        RsCodIva.Field("NoSpesom").Value = RsCodIvaOrig.Field("NoSpesom").Value
        RsCodIva.Field("AV").Value = RsCodIvaOrig.Field("AV").Value
        RsCodIva.Field("Natura").Value = RsCodIvaOrig.Field("Natura").Value
        RsCodIva.Field("Detraibile").Value = RsCodIvaOrig.Field("Detraibile").Value
        RsCodIva.Field("Deducibile").Value = RsCodIvaOrig.Field("Deducibile").Value
        RsCodIva.Field("NoComunLiqIva").Value = RsCodIvaOrig.Field("NoComunLiqIva").Value
        RsCodIva.Field("SplitPayCodRitA").Value = RsCodIvaOrig.Field("SplitPayCodRitA").Value
        RsCodIva.Field("Bollo").Value = RsCodIvaOrig.Field("Bollo").Value
        RsCodIva.Field("MarcaDaBollo").Value = RsCodIvaOrig.Field("MarcaDaBollo").Value
        RsCodIva.Field("SpBollo").Value = RsCodIvaOrig.Field("SpBollo").Value
    End Sub

    Private Sub ConfrontaCampiCodiva(ByVal NomeCampo As String, ByVal RsCodIvaOrig As MdbSQL.Recordset, _
                             ByVal RsCodIva As MdbSQL.Recordset, ByRef f As String)
        Dim Orig As String, Dest As String
        ' The rest of the method runs only when the field's value differs between the two
        ' recordsets.
        If RsCodIva.Field(NomeCampo).Value <> RsCodIvaOrig.Field(NomeCampo).Value Then
            Orig = RsCodIva.Field(NomeCampo).Value.ToString
            Dest = RsCodIvaOrig.Field(NomeCampo).Value.ToString
            ' Text longer than 40 characters is cut to its first 39 characters plus "...", so a
            ' 45-character value becomes 42 characters.
            If Orig.Length > 40 Then
                Orig = Orig.Substring(0, 39) & "..."
            End If
            If Dest.Length > 40 Then
                Dest = Dest.Substring(0, 39) & "..."
            End If
            ' Empty values are shown as 'vuoto' so that a blank side is still visible in the text.
            If Orig = "" Then
                Orig = "'vuoto'"
            End If
            If Dest = "" Then
                Dest = "'vuoto'"
            End If
            CC(f, vbTab & vbTab & vbTab & "Campo " & NomeCampo & ": " & Orig & " <> " & Dest)
        End If
    End Sub

    Private Sub RiempieListDitte(ByVal ListDitte As ListBox)
        ' Clearing first keeps repeated calls from adding the same names twice.
        ListDitte.Items.Clear()
        Try
            Dim d As New IO.DirectoryInfo(Utility.Util.DirTxtLegge())
            Dim dirs As IO.DirectoryInfo() = d.GetDirectories("*.DIT")
            Dim dirDefa As String
            dirDefa = GetSetting("TalreDor", "Cartelle", "ArchivioPredefinito", "")

            For i As Integer = 0 To dirs.Length - 1
                ' `Mid` is 1-based, so starting at `Len - 3` takes the last four characters: for
                ' "ROSSI.DIT" (length 9) it reads from position 6, giving ".DIT". Only names that
                ' end in ".DIT", in any case, are added.
                If Mid(dirs(i).Name.ToUpper, Len(dirs(i).Name) - 3, 4) = ".DIT" Then
                    ' Keeps the text before the first ".DIT": for "ROSSI.DIT", `InStr` returns 6
                    ' and the first 5 characters, "ROSSI", are added.
                    ListDitte.Items.Add(Mid(dirs(i).Name, 1, InStr(dirs(i).Name.ToUpper, ".DIT") - 1))
                End If
            Next
            ListDitte.SelectedItem = "DittaEsempio"
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub ApreRighi_Click(sender As Object, e As EventArgs) Handles ApreRighi.Click
        ApreForm(zRighi, Start, True, True)
    End Sub

    Private Sub Refresh_Click(sender As Object, e As EventArgs) Handles Refresh.Click
        GrigliaRighi_rRefresh()
    End Sub

    Private Sub TuttiGliAnnoRighi_zChange(Valore As Object, ValorePrec As Object) Handles TuttiGliAnnoRighi.zChange
        GrigliaRighi_rRefresh()
        ' `AnnoRighi` is disabled while the flag is `True` and enabled otherwise.
        If Valore = True Then
            AnnoRighi.Enabled = False
        Else
            AnnoRighi.Enabled = True
        End If
    End Sub

    Private Sub TabInserimentoDati_Click(sender As Object, e As EventArgs) Handles TabInserimentoDati.Click

    End Sub

End Class
