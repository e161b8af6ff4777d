' Helpers for building SQL text: Cw writes one comparison whose literal is formatted by the
' value's type, ToglieTrueFalse rewrites boolean words as -1 and 0, and ReplaceString replaces
' text using a chosen string comparison.
Imports System.Text
Imports Utility.Log

Module Modulo



    Function Cw(NomeCampo As String, Operatore As String, Valore As Object) As String
        Dim s As String
        ' Numbers use the general format, then commas become dots, so a culture that writes 3,5
        ' still gives 3.5. Types not tested anywhere below, and Nothing, leave s unassigned, so
        ' the function returns Nothing.
        If TypeOf Valore Is Decimal Or TypeOf Valore Is Integer Or TypeOf Valore Is Long Or TypeOf Valore Is Short Or TypeOf Valore Is Integer Or TypeOf Valore Is Long Or TypeOf Valore Is Byte Then
            s = NomeCampo & " " & Operatore & Format(Valore, "G") & " "
            s = s.Replace(",", ".")
        End If
        If TypeOf Valore Is Byte() Then
            ' Byte arrays become a hex literal: bytes 1 and 171 give 0x01AB.
            s = NomeCampo + " " + Operatore + "0x" + BitConverter.ToString(CType(Valore, Byte())).Replace("-", "") + " "
        End If
        If TypeOf Valore Is String Then
            ' Doubling each quote keeps the literal closed: O'Brien becomes 'O''Brien'.
            s = NomeCampo + " " + Operatore + "'" + CStr(Valore).Replace("'", "''") + "'" + " "
        End If
        If TypeOf Valore Is Boolean Then
            If Valore = True Then s = NomeCampo & " " & Operatore & -1 & " " : Return s
            If Valore = False Then s = NomeCampo & " " & Operatore & 0 & " " : Return s
        End If
        If TypeOf Valore Is Date Then
            Dim mese, giorno, anno As Integer
            With Valore
                mese = CInt(.Month)
                giorno = CInt(.day)
                anno = CInt(.year)
            End With
            ' The parts are not zero-padded, so month 3 and day 5 give -3-5.
            s = NomeCampo & " " & Operatore & "'" & anno & "-" & mese & "-" & giorno & "' "

        End If

        Return s
    End Function


    Function ToglieTrueFalse(Sq As String) As String

        ' Matching ignores case and context, so TRUE inside a longer word or a quoted string is
        ' replaced too. Each pass rescans from the start until none remain.
        Dim p = InStr(Sq.ToUpper, "TRUE")

        Do While p > 0
            Sq = Mid$(Sq, 1, p - 1) & "-1" & Mid$(Sq, p + Len("TRUE"), 99999)
            p = InStr(Sq.ToUpper, "TRUE")
        Loop

        p = InStr(Sq.ToUpper, "FALSE")

        Do While p > 0
            Sq = Mid$(Sq, 1, p - 1) & "0" & Mid$(Sq, p + Len("FALSE"), 99999)
            p = InStr(Sq.ToUpper, "FALSE")
        Loop

        Return Sq
    End Function

    ' cerca, in ignore case, tutte le occorrenze (non case-sensitive) di una stringa e la
    ' sostituisce con un'altra mantenendo le occorrenze costruite rispetto
    ' all'originale.
    ' Parametri:
    ' - str: stringa da esaminare
    ' - oldValue: stringa da cercare
    ' - newValue: stringa di sostituzione 
    ' - comparison: StringComparison.OrdinalIgnoreCase per confronto non case-sensitive, oppure
    '   StringComparison.Ordinal per confronto case-sensitive standard
    Function ReplaceString(str As String, oldValue As String, newValue As String, comparison As StringComparison) As String
        Dim sb As New StringBuilder()

        Dim previousIndex As Integer = 0
        Dim index As Integer = str.IndexOf(oldValue, comparison)
        While index <> -1
            sb.Append(str.Substring(previousIndex, index - previousIndex))
            sb.Append(newValue)
            ' The search resumes after the match, so matches never overlap: "aAa" with "a",
            ' ignoring case, gives "bbb".
            index += oldValue.Length

            previousIndex = index
            index = str.IndexOf(oldValue, index, comparison)
        End While
        ' This appends the text after the last match, or the whole string when nothing matched.
        sb.Append(str.Substring(previousIndex))

        Return sb.ToString()
    End Function

End Module
