' Validates IBAN strings and builds the address, subject and body of a document e-mail, both
' reading lookup tables through the database object passed in. TestIban first requires a
' two-letter country prefix present in the NAZIONI table. It then either recomputes the mod-97
' check digits (Italian IBANs only) or compares the total length against a fixed length per
' country. Every path jumps to the fine label, which supplies a default message and can show it to
' the user. SettaDatiEmailDestinatario returns its three results through ByRef arguments, taking
' subject and body templates from TIPIFATTURE and falling back to built-in Italian text.
Imports System.Data.OleDb
Imports System.Math
Imports System.Windows.Forms
Imports GeneralCls.GeneralCls


Partial Module FunzioniComuni

    '-------------------------------------------------------------------------------
    '   Nome:           TestIban
    '   Oggetto:        Controlla correttezza iban
    '-------------------------------------------------------------------------------
    Function TestIban(ByVal orig_iban As String, ByVal db As MdbSQL.Mdb, Optional ByVal SegnaloSeErrato As Boolean = False, Optional ByVal SegnaloSeCorretto As Boolean = False, Optional ByVal ChiedoProseguoSeErrato As Boolean = False) As Boolean
        ' Returns True when the IBAN passes; the optional flags only decide which message boxes
        ' appear, and ChiedoProseguoSeErrato lets the user turn a failure into True.
        Dim s As String, sNaz As String, sChk As String

        ' Risultato starts as Nothing, which VB compares equal to "", so branches that never
        ' assign it get their text at fine.
        Dim Risultato As String
        Dim ret As Boolean
        Dim IbanAnalizzato As Boolean

        ret = True
        ' verifica lunghezza minima
        If Len(orig_iban) < 2 Then
            ' Fewer than two characters cannot hold a country code, so the NAZIONI lookup is
            ' skipped entirely.
            ret = False
            Risultato = "Iban " & orig_iban & " errato"
            GoTo fine
        End If

        sNaz = Mid(orig_iban, 1, 2)

        ' verifica che l'iban inizi con una sigla paese
        If Not db.Esiste("NAZIONI", "COD", sNaz) Then
            ret = False
            Risultato = "Iban " & orig_iban & " sigla paese errata"
            GoTo fine
        End If

        ' Only the Italian branch sets this, which tells fine not to replace its message with a
        ' length message.
        IbanAnalizzato = False
        Select Case sNaz
            Case "IT"
                'Controllo del codice italiano

                IbanAnalizzato = True

                Dim mapping As String
                Dim alfabeto As String
                Dim lunghezza As Integer
                Dim carat As String
                Dim CodControllo As String
                Dim coniban As String, coniban1 As String, consost As String, resto As String

                alfabeto = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
                ' Chars 5-27 are the 23-character Italian BBAN; any length other than 27 is
                ' rejected below together with the checksum.
                coniban = Mid(orig_iban, 5, 23)
                ' Characters 3-4 are the check digits as written, later compared with the
                ' recomputed ones.
                consost = Mid(orig_iban, 3, 2)
                ' Appending the country code with 00 in place of the check digits gives the
                ' rearranged IBAN whose value mod 97 determines the real check digits.
                coniban1 = coniban & "IT00"
                mapping = ""
                lunghezza = Len(coniban1)

                For i As Integer = 1 To lunghezza
                    carat = Mid(coniban1, i, 1)
                    ' Letters become two-digit numbers from A=10 to Z=35 and digits pass through
                    ' unchanged, so the tail IT00 becomes 182900 (I=73-65+10=18, T=29).
                    If InStr(alfabeto, carat) < 1 Then
                        mapping += carat
                    Else
                        mapping += Trim(Str(Asc(carat) - Asc("A") + 10))
                    End If
                Next
                '
                s = ""
                lunghezza = Len(mapping)
                ' The mapped number is far too long for Val, so it is reduced in 6-digit slices:
                ' the previous remainder (at most two digits) is prefixed to the next slice,
                ' keeping each value within eight digits. For example, a first slice of 123456
                ' leaves 72, and the next step evaluates 72 followed by the next six digits.
                For i As Integer = 1 To lunghezza Step 6
                    s = Trim(Str(Val(s & Mid(mapping, i, 6)) Mod 97))
                Next
                '
                sChk = Microsoft.VisualBasic.Right("0" & Trim(Str(98 - Val(s))), 2)
                ' Both must hold: matching check digits and the full 27-character Italian length,
                ' since Mid silently returns a shorter BBAN for short input.
                If consost <> sChk Or Len(orig_iban) <> 27 Then
                    ret = False
                    Risultato = "Iban " & orig_iban & " errato"
                    GoTo fine
                Else
                    Risultato = "Iban " & orig_iban & " italiano formalmente corretto"
                    GoTo fine
                End If
            ' The other countries get a length check only, with no checksum or character test, so
            ' they leave Risultato empty for fine to fill.
            Case "NI", "LC"
                'Verifichiamo la lunghezza
                If Len(orig_iban) <> 32 Then
                    ret = False
                    GoTo fine
                Else
                    ret = True
                    GoTo fine
                End If
            Case "MT", "SC"
                'Verifichiamo la lunghezza
                If Len(orig_iban) <> 31 Then
                    ret = False
                    GoTo fine
                Else
                    ret = True
                    GoTo fine
                End If
            Case "JO", "KW", "MU"
                'Verifichiamo la lunghezza
                If Len(orig_iban) <> 30 Then
                    ret = False
                    GoTo fine
                Else
                    ret = True
                    GoTo fine
                End If
            Case "BR", "EG", "PS", "QA", "UA"
                'Verifichiamo la lunghezza
                If Len(orig_iban) <> 29 Then
                    ret = False
                    GoTo fine
                Else
                    ret = True
                    GoTo fine
                End If
            Case "AL", "AZ", "BJ", "DI", "BF", "CY", "CI", "SV", "GT", "HN", "LB", "ML", "MA", "NE", "PL", "DO", "TG", "HU"
                'Verifichiamo la lunghezza
                If Len(orig_iban) <> 28 Then
                    ret = False
                    GoTo fine
                Else
                    ret = True
                    GoTo fine
                End If
            Case "CM", "TD", "KM", "CG", "FR", "GA", "DJ", "GR", "GQ", "MG", "MR", "MC", "CF", "SM"
                'Verifichiamo la lunghezza
                If Len(orig_iban) <> 27 Then
                    ret = False
                    GoTo fine
                Else
                    ret = True
                    GoTo fine
                End If
            Case "DZ", "IR", "IS", "TR"
                'Verifichiamo la lunghezza
                If Len(orig_iban) <> 26 Then
                    ret = False
                    GoTo fine
                Else
                    ret = True
                    GoTo fine
                End If
            Case "AO", "CV", "GW", "MZ", "PT", "ST"
                'Verifichiamo la lunghezza
                If Len(orig_iban) <> 25 Then
                    ret = False
                    GoTo fine
                Else
                    ret = True
                    GoTo fine
                End If
            Case "AD", "SA", "VG", "MD", "PK", "CZ", "SK", "RO", "ES", "SE", "TN"
                'Verifichiamo la lunghezza
                If Len(orig_iban) <> 24 Then
                    ret = False
                    GoTo fine
                Else
                    ret = True
                    GoTo fine
                End If
            Case "AE", "GI", "IQ", "IL", "TL"
                'Verifichiamo la lunghezza
                If Len(orig_iban) <> 23 Then
                    ret = False
                    GoTo fine
                Else
                    ret = True
                    GoTo fine
                End If
            Case "BH", "BG", "CR", "GE", "DE", "IE", "ME", "GB", "RS"
                'Verifichiamo la lunghezza
                If Len(orig_iban) <> 22 Then
                    ret = False
                    GoTo fine
                Else
                    ret = True
                    GoTo fine
                End If
            Case "HR", "LV", "LI", "CH"
                'Verifichiamo la lunghezza
                If Len(orig_iban) <> 21 Then
                    ret = False
                    GoTo fine
                Else
                    ret = True
                    GoTo fine
                End If
            Case "AT", "BA", "EE", "KZ", "XK", "LT", "LU"
                'Verifichiamo la lunghezza
                If Len(orig_iban) <> 20 Then
                    ret = False
                    GoTo fine
                Else
                    ret = True
                    GoTo fine
                End If
            Case "MK", "SI"
                'Verifichiamo la lunghezza
                If Len(orig_iban) <> 19 Then
                    ret = False
                    GoTo fine
                Else
                    ret = True
                    GoTo fine
                End If
            Case "DK", "FI", "GL", "FO", "NL"
                'Verifichiamo la lunghezza
                If Len(orig_iban) <> 18 Then
                    ret = False
                    GoTo fine
                Else
                    ret = True
                    GoTo fine
                End If
            Case "BE", "BI"
                'Verifichiamo la lunghezza
                If Len(orig_iban) <> 16 Then
                    ret = False
                    GoTo fine
                Else
                    ret = True
                    GoTo fine
                End If
            Case "NO"
                'Verifichiamo la lunghezza
                If Len(orig_iban) <> 15 Then
                    ret = False
                    GoTo fine
                Else
                    ret = True
                    GoTo fine
                End If
            ' A prefix found in NAZIONI but not listed here fails with an explanatory message;
            ' with ChiedoProseguoSeErrato the user can still accept it.
            Case Else
                'In un primo momento andremo a segnalare
                'la lista degli iban non processati
                ret = False
                Risultato = "Iban estero " & orig_iban & " non è possibile il controllo"
                GoTo fine
        End Select
fine:
        ' Fills the message for the length-only branches, which set ret but not Risultato.
        If (Not IbanAnalizzato) And (Risultato = "") Then
            ' caso controllo lunghezza
            If ret = False Then
                Risultato = "Iban estero " & orig_iban & " lunghezza errata"
            Else
                Risultato = "Iban estero " & orig_iban & " lunghezza corretta"
            End If
        End If

        If SegnaloSeErrato And ret = False Then
            If ChiedoProseguoSeErrato Then
                ' vbDefaultButton2 makes No the default, so pressing Enter keeps the failure.
                If MsgBox(Risultato & vbCrLf & " proseguo ugualmente", vbYesNo Or vbInformation Or vbDefaultButton2) = vbYes Then
                    ' Returning here skips the SegnaloSeCorretto message, so a user-accepted IBAN
                    ' shows no second box.
                    ret = True
                    TestIban = ret
                    Exit Function
                End If
            Else
                MsgBox(Risultato, vbInformation)
            End If
        End If
        ' The success message is shown only when asked, including the length-only "lunghezza
        ' corretta" text.
        If SegnaloSeCorretto And ret = True Then
            MsgBox(Risultato, vbInformation)
        End If

        TestIban = ret
    End Function

    ''' <summary>
    ''' Fills Email, Oggetto and Messaggio for document TipoDoc number NDoc dated DtDoc, addressed
    ''' to the account found by Cfp and Conto in anagrafiche.
    ''' </summary>
    Public Sub SettaDatiEmailDestinatario(ByVal TipoDoc As String, ByVal NDoc As String, ByVal DtDoc As Date, ByVal Cfp As String, ByVal Conto As String, db As MdbSQL.Mdb, ByRef Email As String, ByRef Oggetto As String, ByRef Messaggio As String)
        '--- Carica email conto
        Email = db.RicTabN("anagrafiche", "Email", "CFP", Cfp, "COD", Conto)
        ' The address is lowercased before being returned.
        Email = Email.ToLower

        Dim doc As String = db.RicTabN("TIPIFATTURE", "DescrPerFat", "COD", TipoDoc)
        ' d has spaces on both sides so it can be appended directly or substituted into a
        ' template, e.g. " N. 15 del " plus the formatted date and a trailing space.
        Dim d As String = " N. " & NDoc & " del " & Ge.DtToString(DtDoc) & " "
        '--- Carica testo oggetto
        Oggetto = db.RicTabN("TIPIFATTURE", "EmailOggetto", "COD", TipoDoc)
        ' An empty template falls back to fixed text built from the document description plus d.
        If Oggetto = "" Then
            Oggetto = "Invio " & doc & d
        Else
            ' String.Replace substitutes every $1 in the template; a template without $1 is
            ' returned unchanged and never contains the number or date.
            Oggetto = Oggetto.Replace("$1", d)
        End If
        '--- Carica testo messaggio
        Messaggio = db.RicTabN("TIPIFATTURE", "EmailMessaggio", "COD", TipoDoc)
        ' The body follows the same rule as the subject: stored template with $1 replaced,
        ' otherwise fixed text.
        If Messaggio = "" Then
            Messaggio = "In allegato inviamo " & doc & d
        Else
            Messaggio = Messaggio.Replace("$1", d)
        End If
    End Sub
End Module
