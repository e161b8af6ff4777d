''' <summary>
''' Helpers for row-editing forms and XML output. RigaAperta checks whether an edit frame is still
''' open and, when asked, lets the user discard it. XmlElementoSenzaLivelli writes one flat XML
''' element from a data control, using ConvValoreInStringa to format the value for the Tipo mode,
''' either "LiqIva" or "Fatt". Any value that converts to an empty string produces no element at
''' all.
''' </summary>
Module FunzioniComuni

    Dim ge As GeneralCls.GeneralCls
    ''' <summary>
    ''' Returns True only when the frame is visible and stays open. Answering Yes (No is the default
    ''' button) hides the frame, tags it "Not Visible" and returns False. A hidden frame also
    ''' returns False.
    ''' </summary>
    Public Function RigaAperta(ByVal FrameRiga As Object, Optional ByVal Descrizione As String = "", Optional ByVal ChiedoProseguo As Boolean = True) As Boolean
        If FrameRiga.VISIBLE = True Then
            If ChiedoProseguo = True Then
                If MsgBox("RIGA " + Descrizione + " APERTA : chiudo senza salvare variazioni ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                    FrameRiga.Visible = False
                    FrameRiga.tag = "Not Visible"
                    Return False
                Else
                    Return True
                End If
            Else
                MsgBox("RIGA " + Descrizione + " APERTA", MsgBoxStyle.Information)
                Return True
            End If
        End If
        Return False
    End Function

    'METODO PER SCRIVERE ELEMENTI SEMPLICI SENZA LIVELLI
    Public Sub XmlElementoSenzaLivelli(ByVal Tipo As String, ByVal OggettoIdati As BrariZa.iDatiText, ByVal Obbligatorio As Boolean, ByVal Xml As McXML)
        Dim Nome As String = OggettoIdati.Name
        Dim Valore As String
        If OggettoIdati.zNomeCampoField <> "" Then
            Nome = OggettoIdati.zNomeCampoField
        End If
        Valore = ConvValoreInStringa(Tipo, OggettoIdati.Value, OggettoIdati.zMaxDecimali)
        ' An empty result skips the element entirely, for example Nothing, a false Boolean under
        ' "Fatt" or an unsupported type.
        If Valore <> "" Then
            Xml.Elemento(Nome, "", Valore)
            Xml.Chiudi(Nome)
        End If
    End Sub

    Public Function ConvValoreInStringa(ByVal Tipo As String, ByVal Valore As Object, Optional ByVal NumDecimali As Integer = -1) As String
        ' An unknown Tipo only shows a warning and processing continues, so Boolean and Date
        ' values then fall through to an empty string.
        If Tipo <> "LiqIva" And Tipo <> "Fatt" Then
            MsgBox("tipo errato")
        End If
        'Convertibili: String, Int16, Date, Boolean, Decimal
        Dim Ritorno As String = ""
        If Valore Is Nothing Then
            Return ""
        End If
        Dim vType As Type = Valore.GetType
        Select Case vType
            Case GetType(String)
                Valore = Valore.ToString.Replace("&", "E") 'toglie il "&"
                Ritorno = Valore
            Case GetType(Boolean)
                If Tipo = "LiqIva" Then
                    If Valore = False Then
                        Ritorno = "0"
                    Else
                        Ritorno = "1"
                    End If
                End If
                If Tipo = "Fatt" Then
                    If Valore = False Then
                        Ritorno = ""
                    Else
                        Ritorno = "SI"
                    End If
                End If
            Case GetType(Date)
                If Tipo = "LiqIva" Then
                    Ritorno = Format(Valore, "ddMMyyyy")
                End If
                If Tipo = "Fatt" Then
                    Ritorno = Format(Valore, "yyyy-MM-dd")
                End If
            Case GetType(Int16)
                Ritorno = Valore
            Case GetType(Decimal)
                ' The default is two decimals. The separator follows the current culture, so under
                ' a comma culture 1.5 gives "1,50", and "Fatt" turns that into "1.50".
                If NumDecimali = -1 Then
                    NumDecimali = 2
                End If
                Ritorno = Format(Valore, "0." + New String("0"c, NumDecimali))
                If Tipo = "Fatt" Then
                    Ritorno = Ritorno.Replace(",", ".")
                End If
            Case Else
                ' Types outside the list, Int32 included, return an empty string after the
                ' message.
                MsgBox("ConvValoreInStringa: " + Valore.ToString + "tipo: " + Valore.GetType.ToString + " non previsto", MsgBoxStyle.Critical)
        End Select

        Return Ritorno
    End Function

End Module
