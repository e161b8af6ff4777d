' Imports one customer or supplier record from an array of text fields into the Anagrafiche table,
' adding a row or editing the one found by Cfp and code. ImportaCliFor checks the code, VAT number
' and tax code, may rebuild numeric codes at a configured length, and asks the user before
' creating a duplicate VAT or tax code. It then passes each column to SettaCampo, which checks the
' value against the target field's type and length and writes it into the open recordset. All
' messages accumulate in StringaErrori with row numbers shown as Riga+1, and the record is saved
' only when SettaCampo reports no errors.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports Renci.SshNet
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports System.Net.WebResponse
Imports SelriTix
Imports GeneralCls
Imports MdbSQL
Imports Mpu
Imports Utility
Imports WincogeXml

Partial Module FunzioniComuni

#Region "Importa"

    ''' <summary>
    ''' StringaCampi holds the row's values in indexes 1 to 14 (code, country, VAT, tax code, names,
    ''' address, codes); index 0 is not read here. Returns False only when the code is missing, too
    ''' long, incompatible with auto-coding, or the user declines a duplicate; field errors found by
    ''' SettaCampo leave it True but skip the save.
    ''' </summary>
    Public Function ImportaCliFor(Cfp As String, Riga As Integer, StringaCampi() As String, ContoRiep As String, ByRef StringaErrori As String,
                                  db As MdbSQL.Mdb) As Boolean
        Dim TotErr As Integer
        Dim Nuovo As Boolean
        Dim ritorno As Boolean = True

        ' The recordset is disposed in the Finally block, so every early exit through GoTo endform
        ' still releases it.
        Dim rs As New MdbSQL.Recordset
        rs.Open(db, "Select * from Anagrafiche order by cfp,cod")
        Try

        Dim codice As String = StringaCampi(1)
        Dim IdPaese As String = StringaCampi(2)
        Dim pi As String = StringaCampi(3)
        Dim cf As String = StringaCampi(4)

        ' A VAT number given without a country is treated as Italian, so the VAT check further
        ' down applies to it.
        If IdPaese = "" And pi <> "" Then IdPaese = "IT"

        If codice = "" Then
            StringaErrori = StringaErrori & vbCrLf & "Riga " & (Riga + 1).ToString & " *** Impossibile importare il soggetto: Manca il codice"
            ritorno = False
            GoTo endform
        End If

        If Len(codice) > 10 Then
            StringaErrori = StringaErrori & vbCrLf & "Riga " & (Riga + 1).ToString & " *** Impossibile importare il soggetto: Codice " & codice & " troppo lungo"
            ritorno = False
            GoTo endform
        End If

        Dim CodAutoCliFor As Boolean
        Dim CodiceAutoCliForLunCod As Integer


        ' Auto-coding counts as enabled when the stored setting is any nonzero number.
        CodAutoCliFor = (Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "CodificaAutoCliFor")) <> 0)
        CodiceAutoCliForLunCod = CInt(Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "CodificaAutoCliForLunCod")))
        If CodAutoCliFor Then
            ' With auto-coding the code must be numeric, contain no dot and fit the configured
            ' length. For example, with length 6 the code "42" passes and is rebuilt from the
            ' number 42 at length 6, while "1.5" or "1234567" is rejected.
            If IsNumeric(codice) = 0 Or InStr(codice, ".") Or Len(codice) > CodiceAutoCliForLunCod Then
                StringaErrori = StringaErrori & vbCrLf & "Riga " & (Riga + 1).ToString & " *** Impossibile importare il soggetto: Il codice " & codice & " non è compatibile"
                ritorno = False
                GoTo endform
            Else
                If IsNumeric(codice) And Len(codice) < CodiceAutoCliForLunCod Then
                    codice = Ge.RiempieDiZeriSx(CLng(Val(codice)), CodiceAutoCliForLunCod)
                    ' Written back into the array, so the Find below and the "cod" field both use
                    ' the rebuilt code; the caller's array is changed as well.
                    StringaCampi(1) = codice
                End If
            End If
        End If
        If IdPaese = "IT" Then
            ' An invalid VAT number or tax code, and the country/tax-code mismatch below, only add
            ' a message; the import carries on.
            If pi <> "" And Not Ge.CheckPartitaIva(pi, 0, "PARTITA IVA", True) Then
                StringaErrori = StringaErrori & vbCrLf & "Riga " & (Riga + 1).ToString & " Codice " & codice & " : p.iva " & pi & " Errata"

            End If
        End If

        If cf <> "" And Not Ge.CheckPivaOppureCodFisc(cf, 0, "PARTITA IVA o CODICE FISCALE", True) Then
            StringaErrori = StringaErrori & vbCrLf & "Riga " & (Riga + 1).ToString & " Codice " & codice & " c.f. " & cf & " Errato"
        End If

        If cf <> "" And pi = "" And IdPaese <> "" Then
            StringaErrori = StringaErrori & vbCrLf & "Riga " & (Riga + 1).ToString & " Codice " & codice &
                                 " se indicato il codice fiscale e non la p.iva idpaese non deve essere inserito "

        End If


        ' Looks up the existing record by Cfp and code, then prepares either an insert or an edit.
        rs.Find(New Object() {"Cfp", Cfp, "Cod", StringaCampi(1)})      ' Recupero
        If rs.NoMatch Then      ' Aggiunge nuovo record
            rs.AddNew()
            Nuovo = True
        Else
            rs.Edit()
            Nuovo = False
        End If

        ' se e' nuovo controlla se esiste p.iva o codfisc
        If Nuovo And pi <> "" Then
            If db.Esiste("anagrafiche", "cfp", Cfp, "piva", pi) Then
                Dim codesistente As String = db.RicTabN("anagrafiche", "cod", "cfp", Cfp, "piva", pi)
                StringaErrori = StringaErrori & vbCrLf & "Riga " & (Riga + 1).ToString & " la partita iva " & pi & " è già presente sul codice " &
                                                       codesistente
                If MsgBox(" la partita iva " & pi & " è già presente sul codice " &
                                                       codesistente & vbLf & "proseguo ugualmente", vbQuestion + vbYesNo + vbDefaultButton2) <> vbYes Then
                    StringaErrori = StringaErrori & vbCrLf & "                            si è scelto di non proseguire "

                    ritorno = False
                    GoTo endform
                End If
            End If
        End If

        If Nuovo And cf <> "" Then
            If db.Esiste("anagrafiche", "cfp", Cfp, "codfisc", cf) Then
                Dim codesistente As String = db.RicTabN("anagrafiche", "cod", "cfp", Cfp, "codfisc", cf)
                StringaErrori = StringaErrori & vbCrLf & "Riga " & (Riga + 1).ToString & " il codice fiscale " & cf & " è già presente sul codice " &
                                                       codesistente
                If MsgBox(" il codice fiscale " & cf & " è già presente sul codice " &
                                                       codesistente & vbLf & "proseguo ugualmente", vbQuestion + vbYesNo + vbDefaultButton2) <> vbYes Then
                    StringaErrori = StringaErrori & vbCrLf & "                            si è scelto di non proseguire "

                    ritorno = False
                    GoTo endform
                End If
            End If
        End If

        ' Setta i campi
        rs.Field("cfp").Value = Cfp

        ' Each call returns 0 or 1, so TotErr counts the fields that failed their type or length
        ' check.
        TotErr = TotErr + SettaCampo(1, "cod", rs, StringaCampi, Riga, StringaErrori)
        TotErr = TotErr + SettaCampo(2, "idpaese", rs, StringaCampi, Riga, StringaErrori)
        TotErr = TotErr + SettaCampo(3, "Piva", rs, StringaCampi, Riga, StringaErrori)
        TotErr = TotErr + SettaCampo(4, "codfisc", rs, StringaCampi, Riga, StringaErrori)
        TotErr = TotErr + SettaCampo(5, "ragsoc1", rs, StringaCampi, Riga, StringaErrori)
        TotErr = TotErr + SettaCampo(6, "ragsoc2", rs, StringaCampi, Riga, StringaErrori)
        TotErr = TotErr + SettaCampo(7, "indirizzo", rs, StringaCampi, Riga, StringaErrori)
        TotErr = TotErr + SettaCampo(8, "cap", rs, StringaCampi, Riga, StringaErrori)
        TotErr = TotErr + SettaCampo(9, "localita", rs, StringaCampi, Riga, StringaErrori)
        TotErr = TotErr + SettaCampo(10, "prov", rs, StringaCampi, Riga, StringaErrori)
        TotErr = TotErr + SettaCampo(11, "nazione", rs, StringaCampi, Riga, StringaErrori)
        TotErr = TotErr + SettaCampo(12, "PA", rs, StringaCampi, Riga, StringaErrori)
        TotErr = TotErr + SettaCampo(13, "CodDestFatXml", rs, StringaCampi, Riga, StringaErrori)
        TotErr = TotErr + SettaCampo(14, "PecFatXml", rs, StringaCampi, Riga, StringaErrori)

        ' The summary account is set on every imported record, new or existing.
        rs.Field("Conto").Value = ContoRiep

        ' When any field failed, Update is not called and the function still returns True; the
        ' logged messages are the only result.
        If TotErr = 0 Then
            rs.Update()
            If Nuovo Then
                ' The confirmation message lists country, VAT and tax code from columns 2, 3 and
                ' 4.
                StringaErrori = StringaErrori & vbCrLf & "Riga " & (Riga + 1).ToString & " Importato nuovo soggetto " & StringaCampi(1) &
                                                       " p.iva/cf " & StringaCampi(2) & " " & StringaCampi(3) & "/" & StringaCampi(4)
            Else
                StringaErrori = StringaErrori & vbCrLf & "Riga " & (Riga + 1).ToString & " Aggiornato dati anagrafici " & StringaCampi(1) &
                                           " p.iva/cf " & StringaCampi(2) & " " & StringaCampi(3) & "/" & StringaCampi(4)
            End If
        End If


endform:
        Finally
            rs.Dispose()
        End Try
        Return ritorno

    End Function


    ''' <summary>
    ''' Checks one column against the recordset field's type and length and writes it into the
    ''' field; returns 1 if the check failed, otherwise 0. A column index beyond the array is
    ''' skipped and the field is left untouched, so shorter rows are accepted. The value is written
    ''' even after a failed check, because the caller decides whether to save.
    ''' </summary>
    Private Function SettaCampo(Colonna As Integer,
                                NomeCampo As String,
                                rs As MdbSQL.Recordset,
                                StringaCampi() As String,
                                riga As Integer,
                                ByRef StringaErrori As String) As Integer
        Dim TotErr As Integer = 0
        If Colonna <= StringaCampi.Length - 1 Then
            Dim dataTypeCampoRs As Type = rs.Field(NomeCampo).tipo

            ' Controlla il tipo del campo
            If dataTypeCampoRs Is GetType([String]) Then
                If StringaCampi(Colonna) <> "" Then
                    ' Strips one pair of surrounding double quotes, e.g. "ROSSI" in quotes becomes
                    ' ROSSI; the length check requires more than one character, so a lone quote is
                    ' kept. The length test below runs on the stripped value.
                    If (StringaCampi(Colonna)).First = Chr(34) And (StringaCampi(Colonna)).Last = Chr(34) And StringaCampi(Colonna).Length > 1 Then
                        StringaCampi(Colonna) = StringaCampi(Colonna).Substring(1, StringaCampi(Colonna).Length - 2)
                    End If
                End If
                If StringaCampi(Colonna).Length > rs.Field(NomeCampo).Lun Then
                    StringaErrori = StringaErrori & vbCrLf & "Riga " & (riga + 1).ToString & " col. " & Colonna.ToString & " " & NomeCampo & " " &
                                        StringaCampi(Colonna) & " più lungo di  " & rs.Field(NomeCampo).Lun.ToString
                    TotErr = 1
                End If
            ElseIf dataTypeCampoRs Is GetType([Decimal]) Then
                ' An empty numeric or Boolean column becomes "0" before validation, so blanks are
                ' stored as zero or False.
                If StringaCampi(Colonna) = "" Then StringaCampi(Colonna) = "0"
                If Not IsNumeric(StringaCampi(Colonna)) Then
                    StringaErrori = StringaErrori & vbCrLf & "Riga " & (riga + 1).ToString & " col. " & Colonna.ToString & " " & NomeCampo & " " &
                                                StringaCampi(Colonna) & " valore non numerico"
                    TotErr = 1
                End If
            ElseIf dataTypeCampoRs Is GetType([Boolean]) Then
                If StringaCampi(Colonna) = "" Then StringaCampi(Colonna) = "0"
                If Not IsNumeric(StringaCampi(Colonna)) Then
                    StringaErrori = StringaErrori & vbCrLf & "Riga " & (riga + 1).ToString & " col. " & Colonna.ToString & " " & NomeCampo & " " &
                                                StringaCampi(Colonna) & " valore non numerico"
                    TotErr = 1
                End If
            Else
                ' Any other field type only gets the length check.
                If StringaCampi(Colonna).Length > rs.Field(NomeCampo).Lun Then
                    StringaErrori = StringaErrori & vbCrLf & "Riga " & (riga + 1).ToString & " col. " & Colonna.ToString & " " & NomeCampo & " " &
                                                                   StringaCampi(Colonna) & " più lungo di  " & rs.Field(NomeCampo).Lun.ToString
                    TotErr = 1
                End If
            End If

            Try
                ' Non-Boolean values are cut to the field length before trimming. For example,
                ' with Lun 5, "AB   CDE" becomes "AB   " and then "AB"; the value is assigned as
                ' text and converted by the recordset.
                If rs.Field(NomeCampo).tipo IsNot GetType([Boolean]) Then
                    If StringaCampi(Colonna).Length > rs.Field(NomeCampo).Lun Then
                        rs.Field(NomeCampo).Value = StringaCampi(Colonna).Substring(0, rs.Field(NomeCampo).Lun).Trim
                    Else
                        rs.Field(NomeCampo).Value = StringaCampi(Colonna).Trim
                    End If
                Else
                    ' Only the exact text "1" gives True; "0", "-1" or "2" all store False.
                    If StringaCampi(Colonna) <> "1" Then
                        rs.Field(NomeCampo).Value = False
                    Else
                        rs.Field(NomeCampo).Value = True
                    End If
                End If
            Catch ex As Exception
                ' An exception from the assignment is only logged and is not counted in TotErr, so
                ' the record can still be saved without that field.
                StringaErrori = StringaErrori & vbCrLf & "Riga " & (riga + 1).ToString & " col. " & Colonna.ToString & " " & NomeCampo & " " &
                                                StringaCampi(Colonna) & ex.Message

            End Try

        End If

        Return TotErr
    End Function

#End Region
End Module
