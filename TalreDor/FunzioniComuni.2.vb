' Shared helpers for forms and printed reports. McTabIndex sets tab order by on-screen position,
' recursing into containers and numbering with a counter Ti that is not declared here, so
' numbering continues across every call. DocApertoX with MsgDocApertoX, and RigaAperta, ask the
' user before open data or an open row is left. The heading routines fill named fields of a report
' object from the company name and from settings read through Ge.ReadINIfile. The other routines
' build the text and filter pieces printed in registers, and the last two create session tables
' and extract view queries on the SQL Server connection and transaction held by db.
Imports System.Data.OleDb
Imports MdbSQL
Imports MpuRe2
Imports CertificazioneUnica
Imports Utility

Partial Module FunzioniComuni

#Region "Funzioni sulle frames - controls"



    ''' <summary>
    ''' Frm is late bound, so any control with Controls, name and tag works. Own inputs are sorted
    ''' by top, then left, and numbered in that order. For example, controls at (10,200), (10,50)
    ''' and (40,0) get successive values in the order left 50, left 200, top 40. Containers are
    ''' handled by the recursive calls before this level is numbered, so their children take the
    ''' lower Ti values.
    ''' </summary>
    Public Sub McTabIndex(ByVal Frm As Object)
        '=== "tabindex"
        Dim Ordine As New DataTable
        Dim Item As Object
        Dim i As Integer

        Ordine.Columns.Add("Nome", Type.GetType("System.String"))
        Ordine.Columns.Add("Y", Type.GetType("System.Int32"))
        Ordine.Columns.Add("X", Type.GetType("System.Int32"))

        '*** non c'e piu il tag su Form !!! **** su Frame Imponibile
        If Frm.name = "FrameImponibile" Then
        End If
        ' A tag of NO only raises a warning when Ge.DaNoi is set; the controls are still
        ' reordered.
        If ValoreTag(Frm, "Tag") = "NO" Then
            If Ge.DaNoi Then MsgBox("McTabIndex: su oggetto " + Frm.name + " c'e TAG=NO")
        End If

        For i = 0 To Frm.Controls.Count - 1
            Item = Frm.Controls(i)

            ' The match is on the bare class name, in upper case, so the namespace and the letter
            ' case of the type do not matter.
            If Item.GetType().Name.ToUpper = "IDATITEXT" Or Item.GetType().Name.ToUpper = "RT" Or
                Item.GetType().Name.ToUpper = "RTCOMBO" Or Item.GetType().Name.ToUpper = "BUTTON" Or
                Item.GetType().Name.ToUpper = "BOTTONE" Then
                If Item.visible And Item.enabled Then
                    ' Hidden or disabled inputs get no row, so they keep their current TabIndex.
                    Ordine.Rows.Add(Item.name, Item.top, Item.left)
                End If
            End If
        Next

        'on aggiunge anche i tabIndex che sono in frames
        For i = 0 To Frm.Controls.Count - 1
            Item = Frm.Controls(i)
            If Item.GetType().Name.ToUpper <> "IDATITEXT" And Item.GetType().Name.ToUpper <> "RT" And
                Item.GetType().Name.ToUpper <> "RTCOMBO" And Item.GetType().Name.ToUpper <> "BUTTON" And
                    Item.GetType().Name.ToUpper <> "BOTTONE" Then
                ' Every control that is not an input, including labels and panels, is scanned
                ' recursively. One with no children adds nothing.
                McTabIndex(Item)
            End If
        Next


        Dim PosView As New DataView(Ordine)
        ' Ascending Y first, so a row higher on the form always comes before any control to its
        ' right further down.
        PosView.Sort = "Y,X"


        For i = 0 To PosView.Count - 1
            ' Controls are found again by name in the same container. Ti also advances for a row
            ' with an empty name, which leaves a gap in the numbering.
            If PosView(i).Item("Nome") <> "" Then
                Frm.controls(PosView(i).Item("Nome")).tabindex = Ti
            End If
            Ti = Ti + 1
        Next

    End Sub

    ''' <summary>
    ''' Tag is read as "/"-separated parts of the form Campo=Valore, and the first part whose start
    ''' matches Campo, ignoring case, wins. For example, tag "Tag=no/Ord=3" with Campo "Tag" gives
    ''' the part "Tag=no". The "=" is at 0-based index 3, so Mid starts at 1-based position 5 and
    ''' returns "NO". A missing object, an empty tag or no match gives "".
    ''' </summary>
    Private Function ValoreTag(ByVal Oggetto As Object, ByVal Campo As String) As String
        Dim Valore As String = ""

        If Oggetto Is Nothing Then
            Return ""
        End If

        If Oggetto.tag IsNot Nothing And Campo <> "" Then
            Dim Parti() As String = CommonExtend.Split(Oggetto.tag.ToString, "/")
            For h As Integer = 0 To Parti.Count - 1
                If Mid(Parti(h), 1, Len(Campo)).ToUpper = Campo.ToUpper Then
                    ' The +2 converts the 0-based IndexOf into the 1-based position after "=". At
                    ' most 100 characters are taken.
                    Valore = Mid(Parti(h), Parti(h).IndexOf("=") + 2, 100)
                    Exit For
                End If
            Next
        End If

        Return Valore.ToUpper
    End Function


    ''' <summary>
    ''' Returns 0 when nothing needs doing, 1 when the user chose to stay and the previous tab was
    ''' reselected, and 2 when the user accepted leaving. PosPrec is Static, so one remembered
    ''' position is shared by every TabControl that calls this.
    ''' </summary>
    Public Function DocApertoX(ByVal Sender As System.Windows.Forms.TabControl, ByVal TabInserimentoDati_Text As String, ByVal frm_text As String) As Integer
        ' Rev. 1 - porta anche i risultati
        Static PosPrec As Long = -1
        Dim Ret As Integer

        If PosPrec = -1 Then
            ' inizializz.
            PosPrec = Sender.SelectedIndex
            ' The first call only records the current tab; False converts to 0.
            Return False ' (0 o 1 o 2 )
        End If

        ' Only a jump back to the first tab from a later one counts as leaving the data entry.
        If Sender.SelectedIndex = 0 And PosPrec > 0 And Sender.TabCount > 1 Then
            ' siamo tornati indietro FORZATAMENTE (clic diretto su TAB)
            Dim CtlNo As Object = CType(Sender.FindForm, Object).controls(0)
            Dim RxRet As Integer = MsgDocApertoX(TabInserimentoDati_Text, frm_text)
            If RxRet = 1 Then
                ' rimontiamo sul tabulatore precedente
                Sender.SelectedIndex = PosPrec
                Ret = 1
            Else
                PosPrec = -1
                Ret = 2
            End If
        End If

        ' inizializz.
        PosPrec = Sender.SelectedIndex
        Return Ret ' (0 o 1 o 2 )
    End Function

    ''' <summary>
    ''' An empty tab text means no document is open, so 2 is returned without asking. Otherwise No,
    ''' which is the default button, gives 1 (stay) and Yes gives 2 (discard).
    ''' </summary>
    Public Function MsgDocApertoX(ByVal TabInserimentoDati_Text As String, _
                        ByVal Frm_Text As String) As Integer
        Dim Ret As Integer

        If TabInserimentoDati_Text = "" Then
            Ret = 2
        Else
            If MsgBox("finestra aperta :" & vbLf & vbLf & UCase(TabInserimentoDati_Text) & vbLf & vbLf & "si vuole chiudere senza salvare i dati inseriti o modificati", _
                MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Frm_Text) = MsgBoxResult.No Then
                Ret = 1
            Else
                Ret = 2
            End If
        End If
        MsgDocApertoX = Ret
    End Function

    ''' <summary>
    ''' Returns 0 when the user agrees to drop the open row. The recordset then goes back to its
    ''' first record, and the frame is hidden and tagged. Returns -1 when the user refuses, or when
    ''' asking is not allowed and only a notice is shown. A hidden frame reaches the end without a
    ''' Return, so the Integer default 0 comes back.
    ''' </summary>
    Public Function RigaAperta(FrameRiga As Object, TaRighe As Recordset, Optional ByVal Descrizione As String = "",
    Optional ByVal ChiedoProseguo As Boolean = True) As Integer

        If FrameRiga.VISIBLE = True Then
            If ChiedoProseguo Then
                If MsgBox("RIGA " & Descrizione & " APERTA : proseguo ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                    TaRighe.MoveFirst()
                    FrameRiga.Visible = False
                    FrameRiga.tag = "Not Visible"
                    Return 0
                Else
                    Return -1
                End If
            Else
                MsgBox("RIGA " & Descrizione & " APERTA", MsgBoxStyle.Information)
                Return -1
            End If
        End If
    End Function

#End Region

#Region "Intestazioni di foglio"

    ''' <summary>
    ''' Fills the heading fields of an MpuRe2.Mpu report by name. The company line joins the company
    ''' name, year and accounting period with spaces. NoDatiDitta skips the block with the company's
    ''' data and VAT numbers.
    ''' </summary>
    Public Sub IntestaFoglio2(db As Mdb, st As MpuRe2.Mpu, Optional ByVal Titolo As String = "",
                              Optional ByVal Criteri As String = "",
                              Optional ByVal Anno As String = "",
                              Optional ByVal EsercizioContabile As String = "",
                              Optional ByVal ScrittaPagN As String = "Pag.",
                              Optional ByVal NoDatiDitta As Boolean = False,
                              Optional ByVal NoDataStampa As Boolean = False)


        st.StCampo("DittaAnno", "Ditta " & DbDitta.NomeDitta & " " & Anno & " " & EsercizioContabile)
        st.StCampo("AnnoPagina", ScrittaPagN)

        If NoDataStampa = False Then
            ' The print time is written only when the setting Varie/DataStampa reads as -1. Val of
            ' an empty or non-numeric setting gives 0, so no date is printed.
            If Val(Ge.ReadINIfile(db, "Varie", "DataStampa", "")) = -1 Then
                st.StCampo("DataStampa", Now.ToString)
            End If
        End If

        st.StCampo("Titolo", Titolo)
        st.StCampo("Criteri", Criteri)

        If NoDatiDitta = False Then
            Dim StDatiDitta As String = ""
            ' Two lines: the stored company text, then VAT number and tax code on the next line.
            StDatiDitta = Ge.ReadINIfile(db, "DatiDitta", "DatiDitta", "") & vbCrLf
            StDatiDitta += "P.IVA " & Ge.ReadINIfile(db, "DatiDitta", "piva", "") & "  cod.fisc." & Ge.ReadINIfile(db, "DatiDitta", "codfisc", "")
            st.StCampo("DatiDitta", StDatiDitta)
        End If

    End Sub

    ''' <summary>
    ''' Same heading for a SelriTix.Mpu report, but the company data block is always written and the
    ''' company field is named in lower case.
    ''' </summary>
    Public Sub IntestaFoglio(ByVal db As Mdb, ByVal st As SelriTix.Mpu, Optional ByVal Titolo As String = "",
                             Optional ByVal Criteri As String = "",
                             Optional ByVal Anno As String = "",
                             Optional ByVal EsercizioContabile As String = "",
                             Optional ByVal ScrittaPagN As String = "Pag.",
                             Optional ByVal NoDataStampa As Boolean = False)

        st.StCampo("dittaanno", "Ditta " & DbDitta.NomeDitta & " " & Anno & " " & EsercizioContabile)
        st.StCampo("AnnoPagina", ScrittaPagN)

        If NoDataStampa = False Then
            If Val(Ge.ReadINIfile(db, "Varie", "DataStampa", "")) = -1 Then
                st.StCampo("DataStampa", Now.ToString)
            End If
        End If

        st.StCampo("Titolo", Titolo)
        st.StCampo("Criteri", Criteri)

        Dim StDatiDitta As String = ""
        StDatiDitta = Ge.ReadINIfile(db, "DatiDitta", "DatiDitta", "") & vbCrLf
        StDatiDitta += "P.IVA " & Ge.ReadINIfile(db, "DatiDitta", "piva", "") & "  cod.fisc." & Ge.ReadINIfile(db, "DatiDitta", "codfisc", "")

        st.StCampo("DatiDitta", StDatiDitta)

    End Sub

    ''' <summary>
    ''' Short heading with only the company line built from the caller's text, the optional print
    ''' time and the company data. No title, criteria or page label is set.
    ''' </summary>
    Public Sub StDittaAnno(ByVal SCRITTA As String, ByVal db As Mdb, ByVal St As SelriTix.Mpu, Optional ByVal NoDataStampa As Boolean = False)

        Dim STo As String
        STo = "Ditta " & DbDitta.NomeDitta & " " & SCRITTA
        St.StCampo("dittaanno", STo)

        If NoDataStampa = False Then
            If Val(Ge.ReadINIfile(db, "Varie", "DataStampa", "")) = -1 Then
                St.StCampo("DataStampa", Now.ToString)
            End If
        End If

        STo = Ge.ReadINIfile(db, "DatiDitta", "DatiDitta", "")
        STo = STo & vbCrLf & "P.IVA " & Ge.ReadINIfile(db, "DatiDitta", "piva", "")
        STo = STo & "  cod.fisc." & Ge.ReadINIfile(db, "DatiDitta", "codfisc", "")
        St.StCampo("datiditta", STo)
    End Sub


#End Region

#Region "Funzioni di Foglio"

    ''' <summary>
    ''' Overwrites both ByRef dates with the first and last dt values of articoli from the db
    ''' helpers, limited to year Anno. Anno 0 means all years.
    ''' </summary>
    Public Sub SettaDalAl(ByRef DaData As Date, ByRef AAData As Date, ByVal Anno As Integer, ByVal db As Mdb)


        If Anno <> 0 Then
            DaData = db.PrimoValore("articoli", "dt", "anno", Anno)
            AAData = db.UltimoValore("articoli", "dt", {"anno", Anno}, False)
        Else
            DaData = db.PrimoValore("articoli", "dt", Nothing)
            AAData = db.UltimoValore("articoli", "dt", Nothing, False)
        End If
    End Sub

    ''' <summary>
    ''' Same for due dates in scadenze, limited to the AP value. An empty AP means no filter.
    ''' </summary>
    Public Sub SettaDalAlScad(ByVal AP As String, ByRef DaData As Date, ByRef AAData As Date, ByVal db As Mdb)


        If AP <> "" Then
            DaData = db.PrimoValore("scadenze", "datascad", "AP", AP)
            AAData = db.UltimoValore("scadenze", "datascad", {"AP", AP}, False)
        Else
            DaData = db.PrimoValore("scadenze", "datascad")
            AAData = db.UltimoValore("scadenze", "datascad", {}, False)
        End If
    End Sub


#End Region

#Region "Funzioni per stampa"

    ''' <summary>
    ''' Ge.Dt010180 is treated as "no date". For example, NDoc "123" with a real date gives
    ''' "N.doc.123 del " plus the date text and a line break. When both parts are missing the result
    ''' is "" with no line break, so the caller adds no blank line.
    ''' </summary>
    Public Function N_e_DT_Doc(ByVal rs As Recordset) As String
        ' versione con tutti i numeri per intero  3/1/2008
        Dim NDOC, DtDoc, SCRITTA As String
        NDOC = "" : DtDoc = "" : SCRITTA = ""

        If rs.Field("NDoc").Value <> "" Then
            NDOC = "N.doc." & rs.Field("NDoc").Value
        End If

        If rs.Field("DtDoc").Value <> Ge.Dt010180 Then
            DtDoc = " del " & Ge.DtToString(rs.Field("DtDoc").Value)
        End If

        SCRITTA = ""
        If NDOC <> "" Then SCRITTA = SCRITTA & NDOC
        If DtDoc <> "" Then SCRITTA = SCRITTA & DtDoc
        If SCRITTA <> "" Then SCRITTA = SCRITTA & vbCrLf

        Return SCRITTA

    End Function

    ''' <summary>
    ''' The document date is added only when it differs from the registration date Dt. The result
    ''' carries no trailing line break, and no "del" comes before the date.
    ''' </summary>
    Public Function N_e_DT_Doc3(ByVal rs As Recordset) As String
        ' versione di N_e_DT_Doc per prima nota dove serve la data registrazione
        ' con tutti i numeri per intero   3/1/2008
        Dim NDOC, DtDoc, SCRITTA, DT As String
        SCRITTA = ""
        NDOC = ""
        DtDoc = ""
        If rs.Field("NDoc").Value <> "" Then
            NDOC = "N.doc. " & rs.Field("NDoc").Value
        End If

        If rs.Field("DtDoc").Value <> Ge.Dt010180 Then
            DtDoc = " " & Ge.DtToString(rs.Field("DtDoc").Value)
        End If

        If NDOC <> "" Then SCRITTA = SCRITTA & NDOC

        If rs.Field("DtDoc").Value <> rs.Field("Dt").Value Then
            If DtDoc <> "" Then SCRITTA = SCRITTA & DtDoc
        End If


        Return SCRITTA
    End Function

    ''' <summary>
    ''' The number is omitted when it equals the protocol number plus extension, for example NDoc
    ''' "4665S" with NProt 4665 and Est "S". The date needs to be a real date, differ from Dt and
    ''' fall after 1980. A date with no number gives a result that begins with a space.
    ''' </summary>
    Public Function N_e_DT_Doc2(ByVal rs As Recordset) As String
        ' versione di N_e_DT_Doc con N protocollo + Estremo 
        '             e visualizza anno solo se significativo

        '      ES N.4665/S del 25/02/2004
        Dim NDOC, DtDoc, SCRITTA As String
        SCRITTA = ""
        NDOC = ""
        DtDoc = ""
        If rs.Field("NDoc").Value <> "" Then
            If rs.Field("NDoc").Value <> (rs.Field("NProt").Value & rs.Field("Est").Value) Then
                NDOC = "" & rs.Field("NDoc").Value
            End If
        End If

        If rs.Field("DtDoc").Value <> Ge.Dt010180 And rs.Field("DtDoc").Value <> rs.Field("Dt").Value Then
            If Year(rs.Field("DtDoc").Value) > 1980 Then
                DtDoc = Ge.DtToString(rs.Field("DtDoc").Value)
            End If
        End If

        SCRITTA = ""
        If NDOC <> "" Then SCRITTA = SCRITTA & NDOC
        If DtDoc <> "" Then SCRITTA = SCRITTA & " " & DtDoc
        If SCRITTA <> "" Then SCRITTA = SCRITTA & vbCrLf

        Return SCRITTA
    End Function


    Public Function EstremiArticolo(ByVal rs As Recordset) As String
        Dim scritta As String

        ' Appending .date drops any time part of the registration date.
        scritta = "N.prot. " & rs.Field("NProt").Value & rs.Field("Est").Value & " - " & rs.Field("Dt").Value.date

        If rs.Field("Riva").Value <> "" Then
            scritta = scritta & " - Reg.IVA " & rs.Field("Riva").Value.ToString
        Else
            scritta = scritta & " - non iva "
        End If

        Return scritta
    End Function

    ''' <summary>
    ''' Declared without a return type, so it returns Object. It joins dascadap with "Ft ",
    ''' protocol, extension, VAT register and year of the related article, each read by its own
    ''' lookup on ARTICOLO. When a text exists, it is wrapped in parentheses. Otherwise the result
    ''' is "".
    ''' </summary>
    Public Function ArtAuto(rs As Recordset, db As MdbSQL.Mdb)
        Dim ScriAuto As String

        ScriAuto = ""

        If rs.Field("dascadap").Value <> "" Then
            ScriAuto = rs.Field("dascadap").Value
        End If

        If rs.Field("ArtCorrelato").Value <> 0 Then
            ScriAuto = ScriAuto + "Ft "
            ScriAuto = ScriAuto & db.RicTabN("articoli", "nprot", "ARTICOLO", rs.Field("ArtCorrelato").Value).ToString
            ScriAuto = ScriAuto & db.RicTabN("articoli", "est", "ARTICOLO", rs.Field("ArtCorrelato").Value).ToString
            ScriAuto = ScriAuto + "-r.iva " & db.RicTabN("articoli", "riva", "ARTICOLO", rs.Field("ArtCorrelato").Value)
            ScriAuto = ScriAuto & "-" & db.RicTabN("articoli", "anno", "ARTICOLO", rs.Field("ArtCorrelato").Value).ToString
        End If

        If ScriAuto <> "" Then ScriAuto = "(" & ScriAuto & ")"
        Return ScriAuto
    End Function

    ''' <summary>
    ''' Account code, a space, then the lower-case description found in anagrafiche by cfp and code.
    ''' Descriptions over 25 characters are cut to 22 plus "...", which keeps them at 25. A true
    ''' diversicontrop flag adds "+diversi".
    ''' </summary>
    Public Function LeggeContropartita(RsMovXConto As Recordset, db As Mdb)
        Dim ST, ST1 As String
        ST = ""
        ST = RsMovXConto.Field("CONTOcontrop").Value

        ST1 = db.RicTabN("anagrafiche", "descrizione1", "cfp", RsMovXConto.Field("CFPcontrop").Value,
                                    "cod", RsMovXConto.Field("CONTOcontrop").Value).ToString.ToLower
        If Len(ST1) > 25 Then
            ST1 = Mid(ST1, 1, 22) & "..."
        End If
        ST = ST & " " & ST1
        If RsMovXConto.Field("diversicontrop").Value = True Then
            ST = ST & " +diversi"
        End If

        Return ST
    End Function

    ''' <summary>
    ''' All outputs are reset first, so an account missing from both recordsets gives zeros and
    ''' AlmenoUnMovimento False. Both recordsets are searched by cfp and account code of the current
    ''' RsConti row. For example, initial totals of 500 debit and 200 credit give SaldoIniz 300.
    ''' Period totals of 100 debit and 50 credit then give Saldo 350.
    ''' </summary>
    Public Sub LeggeSommatorie(ByRef SaldoIniz As Decimal, ByRef Dare As Decimal, ByRef Avere As Decimal, ByRef Saldo As Decimal,
                                    RsSaldoIniz As Recordset,
                                    RsDareAvere As Recordset,
                                    RsConti As Recordset,
                                    ByRef AlmenoUnMovimento As Boolean)
        SaldoIniz = 0
        Dare = 0
        Avere = 0
        Saldo = 0
        AlmenoUnMovimento = False

        RsSaldoIniz.Find({"cfp", RsConti.Field("cfp").Value, "conto", RsConti.Field("cod").Value})
        If RsSaldoIniz.NoMatch = False Then
            AlmenoUnMovimento = True
            SaldoIniz = CDec(RsSaldoIniz.Field("SommaDiImpoDare").Value - RsSaldoIniz.Field("SommaDiImpoAvere").Value)
        End If

        RsDareAvere.Find({"cfp", RsConti.Field("cfp").Value, "conto", RsConti.Field("cod").Value})
        If RsDareAvere.NoMatch = False Then
            AlmenoUnMovimento = True
            Dare = RsDareAvere.Field("SommaDiImpoDare").Value
            Avere = RsDareAvere.Field("SommaDiImpoAvere").Value
        End If
        Saldo = SaldoIniz + (Dare - Avere)
    End Sub

    ''' <summary>
    ''' The clause starts with " and " so it can be appended to an existing condition. It excludes
    ''' the closing-entry types, including any type starting with "Chiusure". It is "" when closures
    ''' are kept.
    ''' </summary>
    Public Function cwChiusureAutomatiche(ByVal EscludoChiusure As Boolean) As String
        Dim Ret As String

        Ret = ""
        If EscludoChiusure Then
            Ret += " and not ("
            Ret += Ge.cw("TipoArtCorrelato", "=", "ChiusEcon")
            Ret += " or " & Ge.cw("TipoArtCorrelato", "=", "ChiusPP")
            Ret += " or  SUBSTRING(TipoArtCorrelato,1,8) = 'Chiusure'"
            Ret += " or " & Ge.cw("TipoArtCorrelato", "=", "ChiusPatr")
            Ret += " )"

        End If

        Return Ret
    End Function

#End Region

    ''' <summary>
    ''' Creates the session table NomeTabella (#Name), dropping a previous one of this connection.
    ''' With no Sql it is an empty copy of the permanent table Name, ready for AddNew; otherwise Sql
    ''' ("Select ... into #Name from ...") creates and fills it.
    ''' </summary>
    Public Sub CreaTabellaLocale(ByVal db As MdbSQL.Mdb, ByVal NomeTabella As String, Optional ByVal Sql As String = "")
        If Sql = "" Then
            db.CreaTabellaTmpDaTabella(NomeTabella.TrimStart("#"c))
        Else
            ' The table name is joined into the text because identifiers cannot be parameters.
            ' Session tables live in tempdb, so OBJECT_ID is looked up there. Dropping first is
            ' needed because SELECT INTO fails when the table already exists.
            Dim Drop As New SqlClient.SqlCommand("IF OBJECT_ID(@Nome) IS NOT NULL DROP TABLE " & NomeTabella, db.Cn, db.Trans)
            Drop.Parameters.AddWithValue("@Nome", "tempdb.." & NomeTabella)
            Drop.ExecuteNonQuery()
            ' Both commands use db.Trans, since ADO.NET requires it on a connection with a pending
            ' transaction. They also use the same connection, so the # table stays visible to
            ' later commands of this session.
            Call New SqlClient.SqlCommand(Sql, db.Cn, db.Trans).ExecuteNonQuery()
        End If
    End Sub

    ''' <summary>
    ''' The query of a view as stored in the database, without its "CREATE VIEW name AS" head, so
    ''' that a grid can run it against a session copy of the table. "" when the view does not exist.
    ''' </summary>
    Public Function EstraeStringaSqlDaVista(ByVal db As MdbSQL.Mdb, ByVal NomeVista As String) As String
        Dim Cmd As New SqlClient.SqlCommand("SELECT OBJECT_DEFINITION(OBJECT_ID(@Vista))", db.Cn, db.Trans)
        Cmd.Parameters.AddWithValue("@Vista", NomeVista)
        ' OBJECT_DEFINITION returns NULL when the object is not found or cannot be seen, and that
        ' arrives as DBNull.
        Dim Definizione As Object = Cmd.ExecuteScalar()
        If Definizione Is Nothing OrElse Definizione Is DBNull.Value Then Return ""
        ' The pattern removes only the head at the start. For example, "CREATE VIEW dbo.V AS
        ' SELECT a FROM t" becomes "SELECT a FROM t".
        Return System.Text.RegularExpressions.Regex.Replace(CStr(Definizione), "^\s*CREATE\s+VIEW\s+\S+\s+AS\s+", "",
                                                            System.Text.RegularExpressions.RegexOptions.IgnoreCase).Trim()
    End Function

End Module
