' These routines do two jobs for a registration identified by Articolo. First, they reduce its
' movimenti rows to one debit-side and one credit-side account/cfp pair, or to the literal
' "Diversi" when a side has several rows, and CreaContropAutomaticheNuovo writes the opposite
' side's pair back onto each row. Second, they run confirmation-time checks on dates, causale,
' entry number, protocol number and document number, querying articoli or fatture through
' db.Esiste and db.UltimoValore and reporting through message boxes. The date and entry checks
' return True when things are fine, while the three Verifica functions return True on a problem.
' The two protocol checks release the articoli lock on every failing path, so they expect the
' caller to hold it.
Imports Microsoft
Imports MdbSQL
Imports GeneralCls

Partial Module FunzioniComuni

    ''' <summary>
    ''' Reads every movimenti row of Articolo in Posi order and, for each side separately, counts
    ''' the rows with a positive amount and remembers the conto and cfp of the largest one. The
    ''' outputs are cleared first, so a side with no positive rows returns empty strings. One row
    ''' returns its own conto and cfp. Two or more return "Diversi" with the cfp left empty: debits
    ''' of 100 and 300 give NRd = 2, so ContoD = "Diversi" and CfpD = "".
    ''' </summary>
    Public Sub DiversiX_SqlNuovo(ByVal Articolo As Long, ByRef CfpD As String, ByRef ContoD As String, ByRef CfpA As String,
                            ByRef ContoA As String, ByVal db As Mdb)
        Dim NRd As Integer
        Dim NRa As Integer
        Dim ImpoDare As Decimal
        Dim ImpoAvere As Decimal
        Dim Id As Long
        CfpD = ""
        ContoD = ""
        CfpA = ""
        ContoA = ""
        Dim MxImD As Decimal
        Dim MxImA As Decimal
        Dim MxConD As String = ""
        Dim MxCfpD As String = ""
        Dim MxConA As String = ""
        Dim MxCfpA As String = ""

        Dim TaSca As New MdbSQL.Recordset(db,
                                           "SELECT * FROM movimenti WHERE " & Ge.Cw("Articolo", "=", Articolo) & " ORDER BY Posi")
        Do Until TaSca.NoMatch
            ImpoDare = 0
            ' A null amount counts as 0. Because only amounts above 0 are counted, rows with null,
            ' zero or negative values never affect that side.
            If Not IsDBNull(TaSca.Field("impodare").Value) Then
                ImpoDare = TaSca.Field("impodare").Value
            End If
            ImpoAvere = 0
            If Not IsDBNull(TaSca.Field("impoavere").Value) Then
                ImpoAvere = TaSca.Field("impoavere").Value
            End If
            If ImpoDare > 0 Then
                NRd = NRd + 1
                ' The strict greater-than means that on equal amounts the row that comes first by
                ' Posi keeps its conto and cfp.
                If ImpoDare > MxImD Then
                    MxImD = ImpoDare
                    Id = TaSca.Field("id").Value
                    MxConD = TaSca.Field("conto").Value
                    MxCfpD = TaSca.Field("cfp").Value
                End If
            End If
            If ImpoAvere > 0 Then
                NRa = NRa + 1
                If ImpoAvere > MxImA Then
                    MxImA = ImpoAvere
                    Id = TaSca.Field("id").Value
                    MxConA = TaSca.Field("conto").Value
                    MxCfpA = TaSca.Field("cfp").Value
                End If
            End If
            TaSca.MoveNext()
        Loop

        TaSca.Dispose()

        ' NRd = 0 falls through both branches, so ContoD and CfpD stay as the empty strings set at
        ' the start.
        If NRd = 1 Then
            ContoD = MxConD
            CfpD = MxCfpD
        Else
            If NRd > 1 Then
                ContoD = "Diversi"
            End If
        End If

        If NRa = 1 Then
            ContoA = MxConA
            CfpA = MxCfpA
        Else
            If NRa > 1 Then
                ContoA = "Diversi"
            End If
        End If

    End Sub
    ''' <summary>
    ''' Performs the same reduction as DiversiX_SqlNuovo but only over rows whose DtCorrisp matches,
    ''' and in two passes. The first pass records the id of the row holding the largest debit and
    ''' the largest credit, and counts rows whose amount is nonzero, so negative amounts count here.
    ''' The second pass finds those ids again and fills the outputs. For example, debits of 50 and
    ''' -20 give NRd = 2, so ContoD becomes "Diversi".
    ''' </summary>
    Public Sub CorrispDiversiX_Sql(ByVal Articolo As Long, ByRef CfpD As String, ByRef ContoD As String, ByRef CfpA As String,
                            ByRef ContoA As String, ByVal db As Mdb, ByVal DtCorrisp As Date)
        Dim NRd As Integer
        Dim NRa As Integer
        Dim IdMaxImD As Long
        Dim IdMaxImA As Long
        Dim MaxImD As Decimal
        Dim MaxImA As Decimal
        Dim TaSca As New MdbSQL.Recordset(db,
                                           "Select * from movimenti where " & Ge.Cw("Articolo", "=", Articolo) & " and " &
                                           Ge.Cw("DtCorrisp", "=", DtCorrisp) & " order by Posi")
        ' The maxima start at 0, so a side whose amounts are all zero or negative keeps id 0 and
        ' its outputs are only filled if some row has id 0.
        Do Until TaSca.NoMatch
            If TaSca.Field("impodare").Value > MaxImD Then
                MaxImD = TaSca.Field("impodare").Value
                IdMaxImD = TaSca.Field("id").Value
            End If

            If TaSca.Field("impoavere").Value > MaxImA Then
                MaxImA = TaSca.Field("impoavere").Value
                IdMaxImA = TaSca.Field("id").Value
            End If
            If TaSca.Field("impodare").Value <> 0 Then NRd = NRd + 1
            If TaSca.Field("impoavere").Value <> 0 Then NRa = NRa + 1
            TaSca.MoveNext()
        Loop
        CfpD = ""
        ContoD = ""
        ContoA = ""
        CfpA = ""

        ' The first loop ended at NoMatch, so the recordset must be rewound before the lookup
        ' pass.
        TaSca.MoveFirst()
        Do Until TaSca.NoMatch
            If TaSca.Field("id").Value = IdMaxImD Then
                If NRd = 1 Then
                    ContoD = TaSca.Field("conto").Value
                    CfpD = TaSca.Field("cfp").Value
                Else
                    ' With several rows on the side only ContoD is set; CfpD keeps the empty
                    ' string assigned above.
                    ContoD = "Diversi"
                End If
            End If
            If TaSca.Field("id").Value = IdMaxImA Then
                If NRa = 1 Then
                    ContoA = TaSca.Field("conto").Value
                    CfpA = TaSca.Field("cfp").Value
                Else
                    ContoA = "Diversi"
                End If
            End If
            TaSca.MoveNext()
        Loop

        TaSca.Dispose()

    End Sub
    ''' <summary>
    ''' Takes an already open recordset of one registration's rows and does nothing when
    ''' ContropAutomatiche is False. The first pass finds the conto/CFP of the largest debit and the
    ''' largest credit and counts the rows with nonzero amounts. The second pass gives each debit
    ''' row the credit pair and each credit row the debit pair, and sets DiversiControp when that
    ''' opposite side has more than one row.
    ''' </summary>
    Public Sub CreaContropAutomaticheNuovo(ByVal TaRigheMov As MdbSQL.Recordset, ByVal ContropAutomatiche As Boolean)
        Dim MaxImD As Decimal
        Dim MaxImA As Decimal
        Dim CfpD As String
        Dim ContoD As String
        Dim ContoA As String
        Dim CfpA As String
        Dim NRd As Integer
        Dim NRa As Integer

        If ContropAutomatiche = False Then Exit Sub

        ' Only the credit-side pair is initialised here, so if no debit exceeds 0, CfpD and ContoD
        ' are still Nothing when they are written to credit rows.
        CfpA = String.Empty
        ContoA = String.Empty
        ' Refresh is called before each pass; the second loop depends on it to start again after
        ' the first loop reached NoMatch.
        TaRigheMov.Refresh()
        Do Until TaRigheMov.NoMatch
            If TaRigheMov.Field("ImpoDare").Value > MaxImD Then
                MaxImD = TaRigheMov.Field("ImpoDare").Value
                CfpD = TaRigheMov.Field("CFP").Value
                ContoD = TaRigheMov.Field("Conto").Value
            End If
            If TaRigheMov.Field("ImpoAvere").Value > MaxImA Then
                MaxImA = TaRigheMov.Field("ImpoAvere").Value
                CfpA = TaRigheMov.Field("CFP").Value
                ContoA = TaRigheMov.Field("Conto").Value
            End If

            If TaRigheMov.Field("ImpoDare").Value <> 0 Then NRd = NRd + 1
            If TaRigheMov.Field("ImpoAvere").Value <> 0 Then NRa = NRa + 1

            TaRigheMov.MoveNext()
        Loop

        TaRigheMov.Refresh()
        Do Until TaRigheMov.NoMatch
            ' Resetting first means a row with both amounts zero ends with empty references. A row
            ' with both amounts nonzero ends with the debit-side pair, because the credit block
            ' runs last and overwrites it.
            TaRigheMov.Field("CFPControp").Value = ""
            TaRigheMov.Field("ContoControp").Value = ""
            TaRigheMov.Field("DiversiControp").Value = False
            If TaRigheMov.Field("ImpoDare").Value <> 0 Then
                TaRigheMov.Field("CFPControp").Value = CfpA
                TaRigheMov.Field("ContoControp").Value = ContoA
                If NRa > 1 Then
                    TaRigheMov.Field("DiversiControp").Value = True
                End If
            End If
            If TaRigheMov.Field("ImpoAvere").Value <> 0 Then
                TaRigheMov.Field("CFPControp").Value = CfpD
                TaRigheMov.Field("ContoControp").Value = ContoD
                If NRd > 1 Then
                    TaRigheMov.Field("DiversiControp").Value = True
                End If
            End If
            ' Each row is saved individually before moving on.
            TaRigheMov.Update()
            TaRigheMov.MoveNext()
        Loop

    End Sub

    ''' <summary>
    ''' Data, DtDoc and CausaleArt are late-bound controls read through .value. Each failed check
    ''' shows MsgBlu next to its control and clears Ok, but checking goes on, so every problem is
    ''' shown in one pass. The function returns True only when all checks pass.
    ''' </summary>
    Public Function ControlliAllaConfermaDelleRegistrazioniN(ByVal E_UnaBolla As Boolean, ByVal Data As Object, ByVal DtDoc As Object,
                                                  ByVal Anno As Integer, ByVal CausaleArt As Object, ByVal db As Mdb,
                                                  ByVal Frm As System.Windows.Forms.Form, Optional ByVal Xspost As Integer = 0,
                                                  Optional ByVal Yspost As Integer = 0) As Boolean

        Dim Ok As Boolean = True

        If Data.value.Year <> Anno Then
            MsgBlu(Data, "data registrazione " & Ge.DtToString(Data.value) & " riferita ad anno diverso da " & Anno.ToString, Frm, 0, 0)
            Ok = False
        End If
        ' The value Ge.Dt010180 is treated as a document date that was never set.
        If DtDoc.value = Ge.Dt010180 Then
            MsgBlu(DtDoc, "impostare data documento", Frm, 0, 0)
            Ok = False
        End If
        If DtDoc.value > Data.value Then
            MsgBlu(DtDoc, "data documento successiva alla data registrazione", Frm, 0, 0)
            Ok = False
        End If

        ' When E_UnaBolla is True the causale check is skipped; otherwise the code must exist in
        ' causaliart.cod.
        If E_UnaBolla = False Then
            If db.Esiste("causaliart", "cod", CausaleArt.value) = False Then
                MsgBlu(CausaleArt, "inserire causale contabile", Frm, 0, 0)
                Ok = False
            End If
        End If

        Return Ok

    End Function

    ''' <summary>
    ''' Runs only for new documents. It compares Data with the last Dt that db.UltimoValore returns
    ''' from Articoli for the same Riva, then asks the user. It returns False only when the answer
    ''' is No, and No is the default button.
    ''' </summary>
    Public Function VerifSeDataInferioreAllUltimoDocumento(ByVal NuovoDoc As Boolean, ByVal Riva As String, ByVal Data As Date,
                                                           ByVal TipoDoc As String, ByVal db As Mdb) As Boolean
        Dim UltimaData As Object
        Dim Ris As Boolean = True

        If NuovoDoc = True Then
            UltimaData = db.UltimoValore("Articoli", "Dt", New Object() {"Riva", Riva}, False)
            If Data < UltimaData Then
                If MsgBox("La data " & Ge.DtToString(Data) & " è inferiore alla data " & Ge.DtToString(UltimaData) & " dell'ultimo documento inserito" & vbCrLf & "proseguo ugualmente ?",
                           MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then

                    Ris = False
                End If
            End If
        End If

        Return Ris

    End Function
    ''' <summary>
    ''' A zero Articolo yields False. For a new document that collides with an existing number,
    ''' Articolo is replaced through ByRef with the UltimoValore result plus one, and Ris is forced
    ''' to True, which also overrides an earlier zero failure. For example, 120 already in use with
    ''' UltimoValore returning 150 becomes 151. On an edit, the check fails only when the number was
    ''' changed from the loaded record's value to one that already exists.
    ''' </summary>
    Public Function ControlliNArticolo(ByVal Nuovodoc As Boolean, ByRef Articolo As Long, ByVal TaInte As MdbSQL.Recordset,
                                      ByVal Anno As Integer, ByVal db As Mdb) As Boolean
        Dim Ris As Boolean = True

        If Articolo = 0 Then
            MsgBox("Impossibile forzare numero di registrazione = 0", MsgBoxStyle.Information)
            Ris = False
        End If

        If Nuovodoc = True Then
            If db.Esiste("articoli", "Articolo", Articolo) = True Then
                Dim myNArt As Long = db.UltimoValore("articoli", "Articolo", Nothing, False) + 1
                Articolo = myNArt
                Ris = True
            End If
        Else '+++++++++++++++++++++++++++++++++++++ modifica documento +++++++++++++++++++++++++++++++++++++++++++++++++

            If Articolo <> TaInte.Field("Articolo").Value Then
                If db.Esiste("articoli", "Articolo", Articolo) = True Then
                    MsgBox("* E' stato forzato numero di articolo " & Articolo.ToString & " già esistente", MsgBoxStyle.Exclamation)
                    Ris = False
                End If
            End If
        End If

        Return Ris

    End Function
    ''' <summary>
    ''' Finds the highest NProt in Articoli for the type, Riva and year, also filtering by
    ''' TipoArtCorrelato when one is given. It then reads the EST of that protocol and returns
    ''' "number/EST" in NprotEst, along with the matching ARTICOLO and the bare number. If no row
    ''' comes back, the ByRef outputs are left as the caller passed them. For example, MaxDiNProt 42
    ''' with Est "B" gives NprotEst = "42/B".
    ''' </summary>
    Public Sub UltimaRegistrazione(ByVal Rivax As String, ByVal TipoDocx As String, ByVal Annox As Integer, ByVal TipoArtCorrelato As String,
                                   ByRef ArticoloX As Long, ByRef Nprotx As String, ByRef NprotEst As String, ByVal db As Mdb)
        Dim MaxDiNProt As Long = 0

        ' A non-empty Riva blanks the document type, so the search is by Riva with an empty
        ' tipodoc.
        If Rivax <> "" Then TipoDocx = ""

        Dim TaInte1 As New MdbSQL.Recordset

        Dim Sql As String = "SELECT Max(Articoli.NProt) AS MaxDiNProt FROM Articoli"

        Sql &= " where " & Ge.Cw("tipodoc", "=", TipoDocx) &
               " and " & Ge.Cw("Riva", "=", Rivax) &
               " and " & Ge.Cw("Anno", "=", Annox)

        If TipoArtCorrelato <> "" Then Sql &= " and " & Ge.Cw("TipoArtCorrelato", "=", TipoArtCorrelato)

        TaInte1.Open(db, Sql)
        If TaInte1.NoMatch = False Then
            MaxDiNProt = TaInte1.Field("MaxDiNProt").Value
            Dim Est As String = db.UltimoValore("ARTICOLI", "EST", New Object() {"TIPODOC", TipoDocx, "RIVA", Rivax, "NPROT", MaxDiNProt, "Anno", Annox}, False)
            NprotEst = MaxDiNProt.ToString
            If Est <> "" Or Est <> Nothing Then
                NprotEst &= "/" & Est
            End If

            ' The entry number is found by year, type, Riva, protocol and EST, which ties it to
            ' the exact protocol just reported.
            Dim myArt As Long = db.RicTabN("Articoli", "ARTICOLO", "ANNO", Annox, "TIPODOC", TipoDocx, "RIVA", Rivax,
                                           "NPROT", MaxDiNProt, "EST", Est)
            ArticoloX = myArt
            Nprotx = MaxDiNProt
        End If
        TaInte1.Dispose()

    End Sub
    ''' <summary>
    ''' Returns the last protocol plus one. When TipoDoc is set and Riva is empty, it reads fatture
    ''' filtered by Anno and Tipodoc. Every other combination reads articoli filtered by Anno,
    ''' TipoDoc and riva exactly as passed, including empty values. A last value of 17 yields 18.
    ''' </summary>
    Public Function AssegnaNProt(ByVal Anno As Integer, ByVal TipoDoc As String, ByVal Riva As String, ByVal db As Mdb) As Long
        Dim Nprot As Long = 0

        If TipoDoc <> "" And Riva = "" Then
            Nprot = db.UltimoValore("fatture", "NProt", New Object() {"Anno", Anno, "Tipodoc", TipoDoc}, False)
        End If

        If TipoDoc <> "" And Riva <> "" Then
            Nprot = db.UltimoValore("articoli", "NProt", New Object() {"Anno", Anno, "TipoDoc", TipoDoc, "riva", Riva}, False)
        End If

        If TipoDoc = "" And Riva <> "" Then
            Nprot = db.UltimoValore("articoli", "NProt", New Object() {"Anno", Anno, "TipoDoc", TipoDoc, "riva", Riva}, False)
        End If

        If TipoDoc = "" And Riva = "" Then
            Nprot = db.UltimoValore("articoli", "NProt", New Object() {"Anno", Anno, "TipoDoc", TipoDoc, "riva", Riva}, False)
        End If

        Nprot = Nprot + 1

        Return Nprot

    End Function

    ''' <summary>
    ''' Returns True when there is a problem (zero number or duplicate), the opposite of the other
    ''' checks here. A duplicate on a new document returns True even when the user accepts the
    ''' proposed number, so the caller has to stop or check again.
    ''' Whenever it returns True, it has released the articoli lock that the caller holds.
    ''' </summary>
    Public Function VerificaProtGiaEsistente(ByVal Nuovodoc As Boolean, ByVal Annox As Integer,
                                       ByVal TipoDocx As String, ByVal Rivax As String,
                                       ByVal Nprot As BrariZa.iDatiText, ByVal Est As BrariZa.iDatiText,
                                       ByVal TaInte As MdbSQL.Recordset, ByVal db As Mdb) As Boolean
        Dim Ris As Boolean = False
        Dim NprotNew As Long

        Dim ErrProtGiaEsite As String

        ' This check does not return early, so the duplicate checks below still run after it.
        If Nprot.Value = 0 Then
            db.UnLockTabella("articoli")
            MsgBox(ErrProtGiaEsite & "Impossibile forzare numero di protocollo = 0", MsgBoxStyle.Information)
            Ris = True
        End If

        ' As in UltimaRegistrazione, a non-empty Rivax blanks TipoDocx, so the duplicate lookup
        ' matches by Riva.
        If Rivax <> "" Then TipoDocx = ""

        If Nuovodoc = True Then '+++++++++++++++++++++++++++++++++++++ nuovo documento +++++++++++++++++++++++++++++++++++++++++++++++++
            If db.Esiste("articoli", "Anno", Annox, "TipoDoc", TipoDocx, "riva", Rivax, "NProt", Nprot.Value, "Est", Est.Value) = True Then
                ' The proposed number comes from articoli filtered by Anno and riva only, plus
                ' one. If protocol 25 already exists and the last value is 30, the prompt offers
                ' 31, and accepting it also clears Est.
                NprotNew = db.UltimoValore("articoli", "NProt", New Object() {"Anno", Annox, "riva", Rivax}, False) + 1
                db.UnLockTabella("articoli")
                If MsgBox(ErrProtGiaEsite & "Numero di protocollo " & Nprot.Value.ToString & Est.Value & " già esistente" & vbLf &
                          " assegno il numero " & NprotNew.ToString & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                    Nprot.Value = NprotNew
                    Est.Value = ""
                End If
                Ris = True
            End If
        Else '+++++++++++++++++++++++++++++++++++++ modifica documento +++++++++++++++++++++++++++++++++++++++++++++++++

            ' On an edit, the lookup runs only when the number or suffix differs from the loaded
            ' record, so an unchanged protocol never matches itself.
            If TaInte.Field("nprot").Value <> Nprot.Value Or TaInte.Field("est").Value <> Est.Value Then
                If db.Esiste("ARTICOLI", "anno", Annox, "TipoDoc", TipoDocx, "riva", Rivax, "nprot", Nprot.Value, "est", Est.Value) = True Then
                    db.UnLockTabella("articoli")
                    MsgBox(ErrProtGiaEsite & "E' stato modificato il n. protocollo " & TaInte.Field("nprot").Value.ToString & TaInte.Field("est").Value & vbLf &
                           " con il protocollo " & Nprot.Value.ToString & Est.Value & " che è già esistente", MsgBoxStyle.Critical)
                    Ris = True
                End If
            End If
        End If

        Return Ris

    End Function

    ''' <summary>
    ''' Applies the protocol duplicate check to FATTURE, keyed by Anno, TipoDoc, nprot and est with
    ''' no Riva, and prefixes each message with the document type. It returns True when there is a
    ''' problem and releases the articoli lock on every such path. There is no zero-number check
    ''' here.
    ''' </summary>
    Public Function VerificaProtGiaEsistenteBolle(ByVal Nuovodoc As Boolean, ByVal Annox As Integer, ByVal TipologiaDoc As String,
                                      ByVal TipoDocx As String, ByVal Nprot As BrariZa.iDatiText, ByVal Est As BrariZa.iDatiText,
                                      ByVal NDoc As BrariZa.iDatiText, ByVal TaInteFat As MdbSQL.Recordset, ByVal db As Mdb) As Boolean
        Dim Ris As Boolean = False
        Dim NprotNew As Long
        Dim ErrProtGiaEsite As String = "Tipo documento " & TipoDocx & vbLf
        If Nuovodoc = True Then '+++++++++++++++++++++++++++++++++++++ nuovo documento +++++++++++++++++++++++++++++++++++++++++++++++++
            If db.Esiste("FATTURE", "Anno", Annox, "TipoDoc", TipoDocx, "nprot", Nprot.Value, "est", Est.Value) = True Then
                NprotNew = db.UltimoValore("fatture", "NProt", New Object() {"Anno", Annox, "Tipodoc", TipoDocx}, False) + 1
                db.UnLockTabella("articoli")
                If MsgBox(ErrProtGiaEsite & "Numero di protocollo " & Nprot.Value.ToString & Est.Value & " già esistente" & vbLf &
                          " assegno il numero " & NprotNew.ToString & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                    Nprot.Value = NprotNew
                    Est.Value = ""

                    ' When the user accepts the new protocol, NDoc takes the same number if the
                    ' type's CFP is "C", if TipologiaDoc is "f-ORD", or if the type has nfatauto
                    ' set; otherwise NDoc keeps its value.
                    If db.RicTabN("TipiFatture", "CFP", "Cod", TipoDocx) = "C" Or TipologiaDoc = "f-ORD" Then
                        NDoc.Value = NprotNew.ToString
                    End If

                    If db.RicTabN("tipifatture", "nfatauto", "cod", TipoDocx) = True Then
                        NDoc.Value = NprotNew.ToString
                    End If

                End If
                Ris = True
            End If
        Else '+++++++++++++++++++++++++++++++++++++ modifica documento +++++++++++++++++++++++++++++++++++++++++++++++++

            ' As for articoli, an edit that keeps the stored protocol and suffix skips the lookup.
            If TaInteFat.Field("nprot").Value <> Nprot.Value Or TaInteFat.Field("est").Value <> Est.Value Then
                If db.Esiste("FATTURE", "Anno", Annox, "TipoDoc", TipoDocx, "nprot", Nprot.Value, "est", Est.Value) = True Then
                    db.UnLockTabella("articoli")
                    MsgBox(ErrProtGiaEsite & "E' stato modificato il n. protocollo " & TaInteFat.Field("nprot").Value.ToString & TaInteFat.Field("est").Value & vbLf &
                           " con il protocollo " & Nprot.Value.ToString & Est.Value & " che è già esistente", MsgBoxStyle.Critical)
                    Ris = True
                End If
            End If
        End If

        Return Ris

    End Function

    ''' <summary>
    ''' Returns True when there is a problem: an NDoc of "0" or "" is refused, and a duplicate is
    ''' looked up in articoli by Anno, TipoDoc, riva and NDoc. Unlike the protocol checks, it keeps
    ''' TipoDoc even when riva is set, and it does not touch the articoli lock.
    ''' </summary>
    Public Function VerificaNDocGiaEsistente(ByVal Nuovodoc As Boolean, ByVal Annox As Integer,
                                       ByVal TipoDocx As String, ByVal Rivax As String,
                                       ByVal NDoc As String, ByVal TaInte As MdbSQL.Recordset, db As Mdb) As Boolean
        Dim Ris As Boolean = False
        Dim ErrProtGiaEsite As String

        If NDoc = "0" Or NDoc = "" Then
            MsgBox(ErrProtGiaEsite & "Impossibile forzare numero documento = '' o zero", MsgBoxStyle.Information)
            Ris = True
        End If

        If Nuovodoc = True Then '+++++++++++++++++++++++++++++++++++++ nuovo documento +++++++++++++++++++++++++++++++++++++++++++++++++
            If db.Esiste("articoli", "Anno", Annox, "TipoDoc", TipoDocx, "riva", Rivax, "NDoc", NDoc) = True Then
                MsgBox(ErrProtGiaEsite & "Numero documento " & NDoc & " già esistente", MsgBoxStyle.Critical)
                Ris = True
            End If
        Else '+++++++++++++++++++++++++++++++++++++ modifica documento +++++++++++++++++++++++++++++++++++++++++++++++++

            ' On an edit, comparing against the loaded record's NDoc stops an unchanged number
            ' from being reported as its own duplicate.
            If TaInte.Field("NDoc").Value <> NDoc Then
                If db.Esiste("ARTICOLI", "anno", Annox, "TipoDoc", TipoDocx, "riva", Rivax, "NDoc", NDoc) = True Then
                    MsgBox(ErrProtGiaEsite & "E' stato modificato il numero documento " & TaInte.Field("ndoc").Value.ToString & vbLf &
                           " con il numero " & NDoc & " che è già esistente", MsgBoxStyle.Critical)
                    Ris = True
                End If
            End If
        End If

        Return Ris

    End Function


End Module
