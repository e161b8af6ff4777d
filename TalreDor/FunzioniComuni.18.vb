' Checks the party data of an invoice row and reports each broken rule as a line of Italian text.
' The party data covers country code, VAT number, tax code, company name versus first and last
' name, and the address. Every function builds its message the same way. It chooses a prefix from
' the row number and appends one vbCrLf-led line for each failed check. When at least one line
' exists and ScrivoSuFileMsg is True, it puts a "riga … Fattura …" header in front and writes a
' dashed separator plus the message to the StreamWriter. The text is also returned, so an empty
' result means the row passed.
Imports System.Data.OleDb
Imports iTextSharp.text
Imports Newtonsoft

Partial Module FunzioniComuni

    ''' <summary>
    ''' Runs the country, VAT and tax code rules of TestPivaCf and then the name rules of
    ''' TestDenominazione, in that order, so the caller gets one header and one file entry instead
    ''' of two.
    ''' </summary>
    Public Function TestPivaCfDenominazioneXXXXX(ByVal Riga As Int64, ByVal Estremi As String, ByVal IdPaese As String, ByVal PartitaIva As String, ByVal CodiceFiscale As String, ByVal Denominazione As String, ByVal Nome As String, ByVal Cognome As String, ByVal Fi As IO.StreamWriter, ByVal db As MdbSQL.Mdb, Optional ScrivoSuFileMsg As Boolean = True)
        TestPivaCfDenominazioneXXXXX = ""
        Dim Mess As String = ""
        Dim SiglaRiga As String
        ' Row 0 gets the prefix "- " and any other row gets "X - ". For example, Riga 7 with an
        ' empty VAT number produces "X - Essendo valorizzato IdPaese…".
        If Riga <> 0 Then
            SiglaRiga = "X - "
        Else
            SiglaRiga = "- "
        End If
        ' The country code selects the rule set. "IT" requires a VAT number. "" treats the subject
        ' as Italian without VAT and requires the tax code. Any other value is foreign: it needs a
        ' VAT number and forbids the tax code.
        Select Case IdPaese
            Case "IT"
                If PartitaIva = "" Then
                    Mess = Mess & vbCrLf & SiglaRiga & "Essendo valorizzato IdPaese bisogna anche valorizzare la Partita IVA"
                End If
                ' This check runs whether or not the field is empty, so one field can add both a
                ' missing-value line and an "errata"/"errato" line.
                If Ge.CheckPivaOppureCodFisc(PartitaIva, 0, "", False) = False Then
                    Mess = Mess & vbCrLf & SiglaRiga & "Partita iva " & PartitaIva & " errata"
                End If
                If Ge.CheckPivaOppureCodFisc(CodiceFiscale, 0, "", False) = False Then
                    Mess = Mess & vbCrLf & SiglaRiga & "Codice fiscale " & CodiceFiscale & " errato"
                End If
            Case ""
                If PartitaIva <> "" Then
                    Mess = Mess & vbCrLf & SiglaRiga & "Non essendo valorizzato IdPaese non bisogna valorizzare la Partita IVA"
                End If
                If CodiceFiscale = "" Then
                    Mess = Mess & vbCrLf & SiglaRiga & "Non essendo valorizzato IdPaese il sogetto viene considerato come italiano senza partita iva: in questo caso bisogna valorizzare il codice fiscale"
                End If
                If Ge.CheckPivaOppureCodFisc(CodiceFiscale, 0, "", False) = False Then
                    Mess = Mess & vbCrLf & SiglaRiga & "Codice fiscale " & CodiceFiscale & " errato"
                End If
            ' In the foreign branch only presence or absence is tested, and neither number is
            ' passed to Ge.CheckPivaOppureCodFisc.
            Case Else
                If PartitaIva = "" Then
                    Mess = Mess & vbCrLf & SiglaRiga & "Soggetto estero: Essendo valorizzato IdPaese bisogna anche valorizzare la Partita IVA"
                End If
                If CodiceFiscale <> "" Then
                    Mess = Mess & vbCrLf & SiglaRiga & "Soggetto estero: Non bisogna valorizzare il codice fiscale"
                End If
        End Select
        ' Worked cases: a filled Denominazione with Nome set and Cognome empty adds both the first
        ' and the second line. All three fields empty adds only the third line. A filled
        ' Denominazione alone passes.
        If Denominazione <> "" AndAlso Nome & Cognome <> "" Then
            Mess = Mess & vbCrLf & SiglaRiga & "Quando è compilata la denominazione non bisogna compilare Nome e Cognome (che sono alternativi alla denominazione)"
        End If
        If Nome & Cognome <> "" AndAlso (Nome = "" Or Cognome = "") Then
            Mess = Mess & vbCrLf & SiglaRiga & "Nome e cognome: bisogna compilare entrambi i campi"
        End If
        If Denominazione & Nome & Cognome = "" Then
            Mess = Mess & vbCrLf & SiglaRiga & "Bisogna compilare la denominazione oppure il nome e cognome"
        End If
        ' The header is added only when writing to Fi, and Fi is used only here. With
        ' ScrivoSuFileMsg False, the returned text has no header and starts with vbCrLf.
        If Mess <> "" And ScrivoSuFileMsg = True Then
            Mess = "riga " & Riga & "   Fattura " & Estremi & Mess
            Fi.WriteLine("----------------------------------------------------------------------------")
            Fi.WriteLine(Mess)
        End If
        ' Returns an empty string when every rule passed; otherwise returns the lines, with the
        ' header when it was written.
        TestPivaCfDenominazioneXXXXX = Mess
    End Function

    ''' <summary>
    ''' Applies only the country-driven VAT and tax code rules, building, writing and returning the
    ''' message exactly as the combined check does.
    ''' </summary>
    Public Function TestPivaCf(ByVal Riga As Int64, ByVal Estremi As String, ByVal IdPaese As String, ByVal PartitaIva As String, ByVal CodiceFiscale As String, ByVal Fi As IO.StreamWriter, ByVal db As MdbSQL.Mdb, Optional ScrivoSuFileMsg As Boolean = True)
        TestPivaCf = ""
        Dim Mess As String = ""
        Dim SiglaRiga As String
        If Riga <> 0 Then
            SiglaRiga = "X - "
        Else
            SiglaRiga = "- "
        End If
        Select Case IdPaese
            Case "IT"
                If PartitaIva = "" Then
                    Mess = Mess & vbCrLf & SiglaRiga & "Essendo valorizzato IdPaese bisogna anche valorizzare la Partita IVA"
                End If
                If Ge.CheckPivaOppureCodFisc(PartitaIva, 0, "", False) = False Then
                    Mess = Mess & vbCrLf & SiglaRiga & "Partita iva " & PartitaIva & " errata"
                End If
                If Ge.CheckPivaOppureCodFisc(CodiceFiscale, 0, "", False) = False Then
                    Mess = Mess & vbCrLf & SiglaRiga & "Codice fiscale " & CodiceFiscale & " errato"
                End If
            Case ""
                If PartitaIva <> "" Then
                    Mess = Mess & vbCrLf & SiglaRiga & "Non essendo valorizzato IdPaese non bisogna valorizzare la Partita IVA"
                End If
                If CodiceFiscale = "" Then
                    Mess = Mess & vbCrLf & SiglaRiga & "Non essendo valorizzato IdPaese il sogetto viene considerato come italiano senza partita iva: in questo caso bisogna valorizzare il codice fiscale"
                End If
                If Ge.CheckPivaOppureCodFisc(CodiceFiscale, 0, "", False) = False Then
                    Mess = Mess & vbCrLf & SiglaRiga & "Codice fiscale " & CodiceFiscale & " errato"
                End If
            Case Else
                If PartitaIva = "" Then
                    Mess = Mess & vbCrLf & SiglaRiga & "Soggetto estero: Essendo valorizzato IdPaese bisogna anche valorizzare la Partita IVA"
                End If
                If CodiceFiscale <> "" Then
                    Mess = Mess & vbCrLf & SiglaRiga & "Soggetto estero: Non bisogna valorizzare il codice fiscale"
                End If
        End Select
        If Mess <> "" And ScrivoSuFileMsg = True Then
            Mess = "riga " & Riga & "   Fattura " & Estremi & Mess
            Fi.WriteLine("----------------------------------------------------------------------------")
            Fi.WriteLine(Mess)
        End If
        TestPivaCf = Mess
    End Function

    ''' <summary>
    ''' Applies only the name rules: either the company name or the complete first and last name
    ''' pair must be filled, never both.
    ''' </summary>
    Public Function TestDenominazione(ByVal Riga As Int64, ByVal Estremi As String, ByVal Denominazione As String, ByVal Nome As String, ByVal Cognome As String, ByVal Fi As IO.StreamWriter, ByVal db As MdbSQL.Mdb, Optional ScrivoSuFileMsg As Boolean = True)
        TestDenominazione = ""
        Dim Mess As String = ""
        Dim SiglaRiga As String
        If Riga <> 0 Then
            SiglaRiga = "X - "
        Else
            SiglaRiga = "- "
        End If
        If Denominazione <> "" AndAlso Nome & Cognome <> "" Then
            Mess = Mess & vbCrLf & SiglaRiga & "Quando è compilata la denominazione non bisogna compilare Nome e Cognome (che sono alternativi alla denominazione)"
        End If
        ' Flags a half-filled pair. Nome "Mario" with an empty Cognome passes the concatenation
        ' test, but one side is empty, so a line is added.
        If Nome & Cognome <> "" AndAlso (Nome = "" Or Cognome = "") Then
            Mess = Mess & vbCrLf & SiglaRiga & "Nome e cognome: bisogna compilare entrambi i campi"
        End If
        ' The concatenation is empty only when all three fields are empty.
        If Denominazione & Nome & Cognome = "" Then
            Mess = Mess & vbCrLf & SiglaRiga & "Bisogna compilare la denominazione oppure il nome e cognome"
        End If
        If Mess <> "" And ScrivoSuFileMsg = True Then
            Mess = "riga " & Riga & "   Fattura " & Estremi & Mess
            Fi.WriteLine("----------------------------------------------------------------------------")
            Fi.WriteLine(Mess)
        End If
        TestDenominazione = Mess
    End Function

    ''' <summary>
    ''' Checks the address fields against the same country split: IdPaese "IT" or empty is Italian,
    ''' anything else is foreign.
    ''' </summary>
    Public Function TestSede(ByVal Riga As Int64, ByVal Estremi As String, ByVal IdPaese As String, ByVal Denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal Comune As String, ByVal Provincia As String, ByVal SiglaNazione As String, ByVal Fi As IO.StreamWriter, ByVal db As MdbSQL.Mdb, Optional ScrivoSuFileMsg As Boolean = True)
        TestSede = String.Empty
        Dim Mess As String = String.Empty
        Dim SiglaRiga As String
        If Riga <> 0 Then
            SiglaRiga = "X - "
        Else
            SiglaRiga = "- "
        End If
        ' Italian branch: indirizzo, Comune, Provincia and SiglaNazione are required, and the
        ' province and nation codes are also looked up.
        If IdPaese = "IT" Or IdPaese = "" Then
            If indirizzo = "" Then
                Mess = Mess & vbCrLf & SiglaRiga & "Manca Indirizzo"
            End If
            ' A filled CAP must be exactly 5 characters, and an empty CAP is not reported. "0012"
            ' fails and "00120" passes; only the length is tested, not the digits.
            If cap <> "" And Not Len(cap) = 5 Then
                Mess = Mess & vbCrLf & SiglaRiga & "CAP " & cap & " errato"
            End If
            If Comune = "" Then
                Mess = Mess & vbCrLf & SiglaRiga & "Manca località (o comune)"
            End If
            If Provincia = "" Then
                Mess = Mess & vbCrLf & SiglaRiga & "Manca Provincia"
            End If
            ' db.Esiste is called with table Province or Nazioni, column Cod and the given code,
            ' and a False result adds the "errata" line. The lookup also runs on an empty value,
            ' so a missing code can add two lines.
            If db.Esiste("Province", "Cod", Provincia) = False Then
                Mess = Mess & vbCrLf & SiglaRiga & "Sigla provincia " & Provincia & " errata"
            End If
            If SiglaNazione = "" Then
                Mess = Mess & vbCrLf & SiglaRiga & "Manca Sigla Nazione"
            End If
            If db.Esiste("Nazioni", "Cod", SiglaNazione) = False Then
                Mess = Mess & vbCrLf & SiglaRiga & "Sigla nazione " & SiglaNazione & " errata"
            End If
        Else
            If indirizzo = "" Then
                Mess = Mess & vbCrLf & SiglaRiga & "Manca Indirizzo"
            End If
            If Comune = "" Then
                Mess = Mess & vbCrLf & SiglaRiga & "Manca località (o comune)"
            End If
            If cap <> "" Then
                Mess = Mess & vbCrLf & SiglaRiga & "Il Cap non si deve compilare per i soggetti non italiani"
            End If
            If Provincia <> "" Then
                Mess = Mess & vbCrLf & SiglaRiga & "La provincia non si deve compilare per i soggetti non italiani"
            End If
        End If
        ' The same header-and-write step as the other checks, so callers can treat every Test
        ' function's output alike.
        If Mess <> "" And ScrivoSuFileMsg = True Then
            Mess = "riga " & Riga & "   Fattura " & Estremi & Mess
            Fi.WriteLine("----------------------------------------------------------------------------")
            Fi.WriteLine(Mess)
        End If
        TestSede = Mess
    End Function

End Module
