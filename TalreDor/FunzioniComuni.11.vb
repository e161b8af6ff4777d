' Shared accounting helpers that work through an Mdb connection and Recordset objects.
' CorrispCreaRigheIvaCliFor_Nuovo deletes and rebuilds the summary VAT, customer/supplier and type
' 6 journal lines for one Articolo and DtCorrisp. It works from the totals of the VAT rows and
' from the movement rows of that date. IntegritaReferenzialeAnagrafica and
' EsisteGiaAltroElementoPredefinito query the database before an edit is allowed.
' ImpostaTabIndexNonUsato builds its sort keys with RiempieDiZeriSx. CFPTrovato configures a
' late-bound lookup control from a C/F/P type code.
Imports System.Net.Mail

Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports BrariZa.MountainControlBox
Imports MdbSQL
Imports MdbSQL.Mdb
Imports Extensions
Partial Module FunzioniComuni
    ''' <summary>
    ''' Rebuilds the generated lines (tiporiga 4, 5 and 6) for one Articolo and DtCorrisp. It reads
    ''' only the rows of TaRigheIva and TaRigheMov whose DtCorrisp equals the argument, so both
    ''' recordsets may hold other dates. The amounts come back from DareAvereFattureN through Impo
    ''' and AvereRicalc and are written as impodare and impoavere.
    ''' </summary>
    Public Sub CorrispCreaRigheIvaCliFor_Nuovo(ByVal Riva As String, ByVal TipoRiva As String,
                                               ByVal CFPInte As String, ByVal ContoInte As String,
                                               ByVal ep As Boolean, ByVal NotaVar As String,
                                               ByVal TaRigheMov As Recordset, ByVal TaRigheIva As Recordset,
                                               ByVal db As MdbSQL.Mdb, ByVal Articolo As Long, ByVal DtCorrisp As Date)
        Dim Impo As Decimal
        Dim DareRicalc As Decimal
        Dim AvereRicalc As Decimal
        ' Running the delete first means a second call replaces the earlier generated lines
        ' instead of adding more. The Refresh calls below happen after it.
        Dim sqlC As String = "delete from movimenti where (tiporiga=4 Or tiporiga=5 Or tiporiga=6) And " &
                             Ge.Cw("Articolo", "=", Articolo) & " And " &
                             Ge.Cw("DtCorrisp", "=", DtCorrisp)
        db.Execute(sqlC, True)
        ' Set to True when at least one VAT row matches the date. If it stays False, nothing is
        ' written, but the delete above has already run.
        Dim PrimaTestChiave As Boolean = False
        TaRigheIva.Refresh()
        Dim Imponibile As Decimal
        Dim Iva As Decimal
        Dim IvaNoRevch As Decimal
        Dim IvaRevch As Decimal
        Dim IvaTot As Decimal
        Dim IvaIndetr As Decimal
        Dim TotIvaINdetr As Decimal
        Dim TotIvaLordo As Decimal
        ' Sums the matching VAT rows. TotIvaLordo takes totlordo, and TotIvaINdetr takes
        ' imponibile + iva + ivaInd. The VAT is split by the revch flag into IvaNoRevch and
        ' IvaRevch.
        Do Until TaRigheIva.NoMatch
            If TaRigheIva("DtCorrisp").Value = DtCorrisp Then
                PrimaTestChiave = True
                'TOT
                TotIvaLordo += TaRigheIva("totlordo").Value
                TotIvaINdetr += TaRigheIva("imponibile").Value + TaRigheIva("iva").Value + TaRigheIva("ivaInd").Value
                'IVA
                If TaRigheIva("revch").Value = False Then
                    IvaNoRevch += TaRigheIva("iva").Value
                Else
                    IvaRevch += TaRigheIva("iva").Value
                End If
                IvaIndetr += TaRigheIva("ivaInd").Value
                Imponibile += TaRigheIva("imponibile").Value
            End If
            TaRigheIva.MoveNext()
        Loop
        Dim ControVal As Decimal = 0
        Dim ControConto As String = ""
        Dim ControCfp As String = ""
        Dim ControValIndetr As Decimal = 0
        Dim ControContoIndetr As String = ""
        Dim ControCfpIndetr As String = ""

        TaRigheMov.Refresh()
        ' Scans the matching movement rows twice over in one pass. Type 3 rows add their
        ' dare+avere to ControValIndetr, and the cfp/conto of the last such row is kept.
        ' Separately, the row with the largest dare+avere supplies ControCfp/ControConto.
        Do Until TaRigheMov.NoMatch
            If TaRigheMov("DtCorrisp").Value = DtCorrisp Then
                If TaRigheMov("TIPORIGA").Value = 3 Then
                    ControValIndetr += TaRigheMov("IMPODARE").Value + TaRigheMov("IMPOAVERE").Value
                    ControCfpIndetr = TaRigheMov("cfp").Value
                    ControContoIndetr = TaRigheMov("conto").Value
                End If

                ' The comparison is strict, so on a tie the first row wins. For amounts 100, 250,
                ' 250, the second row is chosen.
                If TaRigheMov("impodare").Value + TaRigheMov("impoavere").Value > ControVal Then
                    ControVal = TaRigheMov("impodare").Value + TaRigheMov("impoavere").Value
                    ControCfp = TaRigheMov("CFP").Value
                    ControConto = TaRigheMov("CONTO").Value
                End If
            End If
            TaRigheMov.MoveNext()
        Loop
        If PrimaTestChiave Then
            Dim Pos As Long
            ' No VAT line is written when the non-reverse-charge total is zero.
            If IvaNoRevch <> 0 Then
                ' Takes the next Posi after the highest one for tiporiga 4 of this Articolo,
                ' across all dates. With an existing maximum of 400000003 the new line gets
                ' 400000004. With none it starts at 400000000.
                Pos = db.UltimoValore("Movimenti", "Posi", New Object() {"Tiporiga", 4, "Articolo", Articolo}, False)
                If Pos = 0 Then
                    Pos = 400000000
                Else
                    Pos += 1
                End If
                TaRigheMov.AddNew()
                TaRigheMov("Posi").Value = Pos
                TaRigheMov("CFP").Value = "P"
                ' Without ep the register's contoIva is used. With ep, ContoIvaSosp is used,
                ' falling back to contoIva when that field is blank.
                If ep = False Then
                    TaRigheMov("Conto").Value = db.RicTabN("registriIva", "contoIva", New Object() {"cod", Riva})
                Else
                    TaRigheMov("Conto").Value = db.RicTabN("registriIva", "ContoIvaSosp", New Object() {"cod", Riva})
                    If TaRigheMov("Conto").Value = "" Then
                        TaRigheMov("Conto").Value = db.RicTabN("registriIva", "contoIva", New Object() {"cod", Riva})
                    End If

                End If
                DareAvereFattureN("IVA", NotaVar, IvaNoRevch, TipoRiva, Impo, AvereRicalc)
                TaRigheMov("impodare").Value = Impo
                TaRigheMov("impoavere").Value = AvereRicalc

                TaRigheMov("tiporiga").Value = 4
                TaRigheMov("descrizione").Value = ""
                TaRigheMov("CFPControp").Value = CFPInte
                TaRigheMov("ContoControp").Value = ContoInte
                TaRigheMov("DiversiControp").Value = True
                TaRigheMov("Articolo").Value = Articolo
                TaRigheMov("DtCorrisp").Value = DtCorrisp
                TaRigheMov.Update()
            End If
            ' The reverse-charge VAT line uses the fixed Posi 400000010 rather than the next free
            ' value.
            If IvaRevch <> 0 Then
                'è un semplice ipotesi
                Pos = 400000010
                TaRigheMov.AddNew()
                TaRigheMov("Posi").Value = Pos
                TaRigheMov("CFP").Value = "P"
                ' The message is only a warning. The line is still written afterwards with the
                ' reverse-charge account.
                If ep = True Then
                    MsgBox("le fatt. rev charge non possono essere In sospensione iva")
                End If
                ' Uses contoIvarevch of the register, or contoIva when that is blank.
                TaRigheMov("Conto").Value = db.RicTabN("registriIva", "contoIvarevch", New Object() {"cod", Riva})
                If TaRigheMov("Conto").Value = "" Then
                    TaRigheMov("Conto").Value = db.RicTabN("registriIva", "contoIva", New Object() {"cod", Riva})
                End If
                DareAvereFattureN("IVA", NotaVar, IvaRevch, TipoRiva, Impo, AvereRicalc)
                TaRigheMov("impodare").Value = Impo
                TaRigheMov("impoavere").Value = AvereRicalc
                TaRigheMov("tiporiga").Value = 4
                TaRigheMov("descrizione").Value = ""
                TaRigheMov("CFPControp").Value = CFPInte
                TaRigheMov("ContoControp").Value = ContoInte
                TaRigheMov("DiversiControp").Value = True
                TaRigheMov("Articolo").Value = Articolo
                TaRigheMov("DtCorrisp").Value = DtCorrisp
                TaRigheMov.Update()
            End If
            ' The tiporiga 5 line is always written once any VAT row matched, and it is numbered
            ' from 500000000 in the same way.
            Pos = db.UltimoValore("Movimenti", "Posi", New Object() {"Tiporiga", 5, "Articolo", Articolo}, False)
            If Pos = 0 Then
                Pos = 500000000
            Else
                Pos += 1
            End If
            TaRigheMov.AddNew()
            TaRigheMov("Posi").Value = Pos
            TaRigheMov("CFP").Value = CFPInte
            TaRigheMov("Conto").Value = ContoInte
            ' For TipoRiva "02" or "07" the gross total is posted. For any other code the line
            ' carries imponibile + iva + ivaInd.
            If TipoRiva = "02" Or TipoRiva = "07" Then
                DareAvereFattureN("CLIFOR", NotaVar, TotIvaLordo, TipoRiva, Impo, AvereRicalc)
            Else
                DareAvereFattureN("CLIFOR", NotaVar, TotIvaINdetr, TipoRiva, Impo, AvereRicalc)
            End If
            TaRigheMov("impodare").Value = Impo
            TaRigheMov("impoavere").Value = AvereRicalc
            TaRigheMov("tiporiga").Value = 5
            TaRigheMov("descrizione").Value = ""
            ' Its counterpart is the movement row with the largest amount found in the scan above.
            TaRigheMov("CFPControp").Value = ControCfp
            TaRigheMov("ContoControp").Value = ControConto
            TaRigheMov("DiversiControp").Value = True
            TaRigheMov("Articolo").Value = Articolo
            TaRigheMov("DtCorrisp").Value = DtCorrisp
            TaRigheMov.Update()
            ' Written only when the type 3 movement rows of this date have a non-zero total. It
            ' uses their last cfp/conto as counterpart.
            If ControValIndetr <> 0 Then
                ' Same numbering rule as the VAT line, in the band from 600000000.
                Pos = db.UltimoValore("Movimenti", "Posi", New Object() {"Tiporiga", 6, "Articolo", Articolo}, False)
                If Pos = 0 Then
                    Pos = 600000000
                Else
                    Pos += 1
                End If
                TaRigheMov.AddNew()
                TaRigheMov("Posi").Value = Pos
                TaRigheMov("CFP").Value = CFPInte
                TaRigheMov("Conto").Value = ContoInte
                If TipoRiva = "02" Or TipoRiva = "07" Then
                    DareAvereFattureN("RITCLIFOR", NotaVar, ControValIndetr, TipoRiva, Impo, AvereRicalc)

                Else
                    DareAvereFattureN("RITCLIFOR", NotaVar, ControValIndetr, TipoRiva, Impo, AvereRicalc)
                End If
                TaRigheMov("impodare").Value = Impo
                TaRigheMov("impoavere").Value = AvereRicalc
                TaRigheMov("tiporiga").Value = 6
                TaRigheMov("descrizione").Value = ""
                TaRigheMov("CFPControp").Value = ControCfpIndetr
                TaRigheMov("ContoControp").Value = ControContoIndetr
                TaRigheMov("DiversiControp").Value = True
                TaRigheMov("Articolo").Value = Articolo
                TaRigheMov("DtCorrisp").Value = DtCorrisp
                TaRigheMov.Update()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True when every adjacent pair of non-zero values is strictly increasing. Any pair
    ''' containing a zero is skipped. (1, 0, 3, 2) fails on 3 ≥ 2. (5, 0, 3) returns True because 5
    ''' and 3 are never compared. With zero or one value the loop does not run, and the result is
    ''' True.
    ''' </summary>
    Public Function VerificaOrdineCrescente(ByVal ParamArray quantita() As Decimal) As Boolean
        For I = 0 To quantita.Length - 2
            If Not (quantita(I) = 0 Or quantita(I + 1) = 0) Then
                If quantita(I) >= quantita(I + 1) Then Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Gives every row whose Nl is 0 the value Id+10000 in each of the six tables, so Id 7 becomes
    ''' Nl 10007. Rows that already have an Nl keep it.
    ''' </summary>
    Public Sub SettaNlDappertutto(ByVal db As Mdb)
        db.Execute("Update Movimenti Set Nl=Id+10000 where Nl=0", True)
        db.Execute("Update MovIva Set Nl=Id+10000 where Nl=0", True)
        db.Execute("Update Scadenze Set Nl=Id+10000 where Nl=0", True)
        db.Execute("Update Pagamenti Set Nl=Id+10000 where Nl=0", True)
        db.Execute("Update Fatture_r Set Nl=Id+10000 where Nl=0", True)
        db.Execute("Update MovCesp_r Set Nl=Id+10000 where Nl=0", True)
    End Sub
    ''' <summary>
    ''' Returns True when the account/party code is referenced anywhere in the listed tables, and
    ''' then sets MsgRest. It returns False with MsgRest untouched when nothing matches or when
    ''' TaInte_cod is empty. An empty code skips every check.
    ''' </summary>
    Public Function IntegritaReferenzialeAnagrafica(ByVal Cfp As String, ByVal TaInte_cod As String,
                                                    ByVal db As Mdb, ByRef MsgRest As String, Optional VisualizzoMessaggio As Boolean = True) As Boolean
        Dim Msg As String = String.Empty
        If TaInte_cod = "" Then Return False
        ' Most checks match the pair (type, code). The block for "P" below matches the code alone
        ' in single-column fields.
        If db.Esiste("anagrafiche", "cfpfatture", Cfp, "contropfatture", TaInte_cod) Then
            Msg &= vbLf & "- anagrafica clienti o fornitiìori (campi cfpfatture e contropfatture)"
        End If
        If db.Esiste("causaliart", "cfpd", Cfp, "contod", TaInte_cod) Then
            Msg &= vbLf & "- causaliart (campi cfpd e contod)"
        End If
        If db.Esiste("causaliart", "cfpa", Cfp, "contoa", TaInte_cod) Then
            Msg &= vbLf & "- causaliart (campi cfpa e contoa)"
        End If
        If Cfp = "P" Then
            If db.Esiste("anagrafiche", "conto", TaInte_cod) Then
                Msg &= vbLf & "- anagrafica clienti (campo conto riepilogativo)"
            End If

            If db.Esiste("causaliart", "contocassabanca", TaInte_cod) Then
                Msg &= vbLf & "- causaliart (campo contocassabanca)"
            End If
            If db.Esiste("causaliart", "contoarrot", TaInte_cod) Then
                Msg &= vbLf & "- causaliart (campo contoarrot)"
            End If
            If db.Esiste("causaliart", "contospese", TaInte_cod) Then
                Msg &= vbLf & "- causaliart (campo contospese)"
            End If
            If db.Esiste("pagamento", "conto", TaInte_cod) Then
                Msg &= vbLf & "- pagamento (campo conto)"
            End If
            If db.Esiste("registriiva", "contoiva", TaInte_cod) Then
                Msg &= vbLf & "- registriiva (campo contoiva)"
            End If
            If db.Esiste("registriiva", "contoivasosp", TaInte_cod) Then
                Msg &= vbLf & "- registriiva (campo contoivasosp)"
            End If
            If db.Esiste("registriiva", "controp74ter", TaInte_cod) Then
                Msg &= vbLf & "- registriiva (campo controp74ter)"
            End If
            If db.Esiste("ritenute", "conto", TaInte_cod) Then
                Msg &= vbLf & "- ritenute (campo conto)"
            End If
        End If
        If db.Esiste("movimenti", "cfp", Cfp, "conto", TaInte_cod) Then
            Msg &= vbLf & "- movimenti (campi cfp e conto)"
        End If
        If db.Esiste("movimenti", "cfpcontrop", Cfp, "contocontrop", TaInte_cod) Then
            Msg &= vbLf & "- movimenti (campi cfpcontrop e contocontrop)"
        End If
        If db.Esiste("registriiva", "cfp", Cfp, "conto", TaInte_cod) Then
            Msg &= vbLf & "- registriiva (campi cfp e conto)"
        End If
        If db.Esiste("registriiva", "cfpfatture", Cfp, "contropfatture", TaInte_cod) Then
            Msg &= vbLf & "- registriiva (campi cfpfatture e contropfatture)"
        End If
        If db.Esiste("ordsett", "cfp", Cfp, "conto", TaInte_cod) Then
            Msg &= vbLf & "- ordini settimanali (campi cfp e conto)"
        End If
        If db.Esiste("causaliart_r", "cfp", Cfp, "conto", TaInte_cod) Then
            Msg &= vbLf & "- moviment preimpostati (campi cfp e conto)"
        End If
        If db.Esiste("causaliart_r", "cfpcontrop", Cfp, "contocontrop", TaInte_cod) Then
            Msg &= vbLf & "- movimenti preimpostati (campi cfpcontrop e contocontrop)"
        End If
        If db.Esiste("AutoApprFattXml_r", "cfp1", Cfp, "conto1", TaInte_cod) Then
            Msg &= vbLf & "- AutoApprFattXml_r (campi cfp1 e conto1)"
        End If
        If db.Esiste("AutoApprFattXml_r", "cfp2", Cfp, "conto2", TaInte_cod) Then
            Msg &= vbLf & "- AutoApprFattXml_r (campi cfp1 e conto1)"
        End If
        If db.Esiste("AutoApprFattXml_r", "cfp3", Cfp, "conto3", TaInte_cod) Then
            Msg &= vbLf & "- AutoApprFattXml_r (campi cfp1 e conto1)"
        End If
        ' Each hit has already added a line starting with vbLf. The final text reads, for example,
        ' "Cliente C00123 non si può modificare ... In" followed by one line per table.
        If Msg <> "" Then
            Dim CfpEst As String = ""
            Select Case Cfp
                Case "C"
                    CfpEst = "Cliente"
                Case "F"
                    CfpEst = "Fornitore"
                Case "P"
                    CfpEst = "Conto"
                Case Else
                    CfpEst = "???"
            End Select
            MsgRest = CfpEst & " " & Cfp & TaInte_cod & " non si può modificare o eliminare perchè è stato utilizzato In" & Msg
            ' Callers that pass VisualizzoMessaggio = False receive the text only through MsgRest
            ' and show it themselves.
            If VisualizzoMessaggio Then MsgBox(MsgRest, MsgBoxStyle.Exclamation)
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' CodiceCee is late-bound and must expose Value. Its current value seeds the search, the
    ''' dialog is shown modally, and whatever VisCee.ContoRestituito holds afterwards is written
    ''' back, even when nothing was picked.
    ''' </summary>
    Public Sub CeeZbinocolo(ByVal CodiceCee)
        VisCee.TestoDaCercareAllEntrata = CodiceCee.Value
        VisCee.ShowDialog()
        CodiceCee.Value = VisCee.ContoRestituito
    End Sub
    ''' <summary>
    ''' Assigns TabIndex in visual order from top to bottom, then left to right. The sorted ListBox
    ''' orders keys of the form "YYYY XXXX" followed by the name. For example, "0120 0030txtCod"
    ''' sorts before "0120 0200txtDes".
    ''' </summary>
    Public Sub ImpostaTabIndexNonUsato(ByVal Frm)
        Dim controlLst As New ListBox
        controlLst.Sorted = True
        Dim Controllo As Control
        controlLst.Items.Clear()
        For Each Controllo In Frm.Controls
            ' Y and X are padded to four digits, so the name always starts at character 10, which
            ' the Mid calls below rely on. A coordinate above 9999 makes RiempieDiZeriSx return
            ' "err" and breaks that position.
            controlLst.Items.Add(RiempieDiZeriSx(Controllo.Location.Y, 4) & " " & RiempieDiZeriSx(Controllo.Location.X, 4) & Controllo.Name)
        Next

        Dim i As Int32 = 0
        For i = 0 To controlLst.Items.Count - 1
            ' Shows a message box for every control before setting its index, so the routine stops
            ' once for each control on the form.
            MsgBox(Mid(controlLst.Items(i), 10, 100))
            Frm.Controls.Item(Mid(controlLst.Items(i), 10, 100)).TabIndex = i
        Next
    End Sub
    
    ''' <summary>
    ''' Starts from 31 and lowers it only in the listed cases. Month 4, 6, 9 or 11 with gg = 31
    ''' gives 30. Any February of a leap year gives 29, so 2000 counts but 1900 does not. A non-leap
    ''' February gives 28 only when gg &gt; 28; for gg ≤ 28 the result stays 31.
    ''' </summary>
    Public Function RestGiorno_31_30_29_28(ByVal gg As Integer, ByVal mm As Integer, ByVal AA As Integer) As Integer
        Dim GiorniMese As Integer = 31
        If mm = 2 And gg > 28 Then GiorniMese = 28
        If mm = 2 And ((AA Mod 4 = 0 And AA Mod 100 <> 0) Or AA Mod 400 = 0) Then GiorniMese = 29
        If gg = 31 AndAlso (mm = 4 Or mm = 6 Or mm = 9 Or mm = 11) Then GiorniMese = 30
        Return GiorniMese
    End Function
    ''' <summary>
    ''' Left-pads the decimal text of Valore with zeros to Lung characters. (42, 4) gives "0042",
    ''' and (1234, 4) returns "1234" unchanged. (12345, 4) shows a message and returns the string
    ''' "err" instead of raising an error.
    ''' </summary>
    Public Function RiempieDiZeriSx(ByVal Valore As Long, ByVal Lung As Integer) As String
        Dim Vv As String
        Vv = Valore
        Dim Lunga As Integer = Lung - Len(Vv)
        If Lunga < 0 Then
            MsgBox("RiempieDiZeriSx " & vbCrLf & "valore " & Vv & " lung." & Lung & " errato")
            Return "err"
        Else
            Dim Zeri As String
            ' When no padding is needed Zeri stays Nothing, which & treats as an empty
            ' string.
            If Lunga > 0 Then Zeri = New String("0", Lunga)
            Return Zeri & Vv
        End If

    End Function
    ''' <summary>
    ''' Only when the Predef control is ticked, it looks for another row of Tabe with a different
    ''' cod that is already PREDEF. It returns True after showing the first such code and its
    ''' description next to the control. The recordset is disposed on both paths.
    ''' </summary>
    Public Function EsisteGiaAltroElementoPredefinito(ByVal Predef As Object, ByVal Tabe As String, ByVal Cod As String,
                                                 ByVal db As Mdb, ByVal Frm As Form, Optional Xspost As Integer = 0, Optional Yspost As Integer = 0) As Boolean
        If Predef.value = True Then
            Dim TaRs As New Recordset
            TaRs.Open(db, "select * from " & Tabe & " where " & Ge.Cw("cod", "<>", Cod) & " And " & Ge.Cw("PREDEF", "=", True), _
                                       False, "", Nothing, False, False, Nothing, 30)
            If Not TaRs.NoMatch Then
                MsgBlu(Predef, Tabe & ": un solo elemento può essere 'predefinito'" & vbLf & "esiste già il codice " & TaRs("COD").Value & _
                           " " & TaRs("descrizione").Value & vbLf & _
                           "con la supunta su 'predefinito'", Frm, 0, 0)
                TaRs.Dispose()
                Return True
            Else
                TaRs.Dispose()
                Return False
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Conto is late-bound, and its value is cleared first so a previous code does not survive a
    ''' type change. For "P" the search runs on zConti and is limited to CONTORIEPCF = 'P' unless
    ''' NoCf is False. Other types search zAnagrafiche by cfp. Only "P" sets ZEVENTOBINOCOLO to
    ''' True.
    ''' </summary>
    Public Sub CFPTrovato(ByVal CFP As String, ByVal Conto As Object, Optional ByVal NoCf As Boolean = True)
        'ricerco..Conto in zzconti
        Conto.Value = ""
        Select Case CFP
            Case "P"
                Conto.zTitolo = "Ricerca piano dei conti"
                Conto.znomecampodescr = "Descrizione1"
                Conto.zcaption = "Conto"
                If NoCf Then
                    Conto.zRecordSource = "Select * from zConti where " & Ge.Cw("cfp", "=", CFP) & " And CONTORIEPCF='P'"
                Else
                    Conto.zRecordSource = "select * from zConti where " & Ge.Cw("cfp", "=", CFP)
                End If
                Conto.ZEVENTOBINOCOLO = True
            Case "C"
                Conto.zcaption = "Cliente"
                Conto.zTitolo = "Ricerca clienti"
                Conto.znomecampodescr = "RagSoc1"
                Conto.zRecordSource = "select * from zAnagrafiche where " & Ge.Cw("cfp", "=", CFP)
                Conto.ZEVENTOBINOCOLO = False
            Case "F"
                Conto.zcaption = "Fornitore"
                Conto.znomecampodescr = "RagSoc1"
                Conto.zTitolo = "Ricerca fornitori"
                Conto.zRecordSource = "select * from zAnagrafiche where " & Ge.Cw("cfp", "=", CFP)
                Conto.ZEVENTOBINOCOLO = False
            ' An unknown type still searches zAnagrafiche filtered by that type, with an empty
            ' caption and title.
            Case Else
                Conto.zcaption = ""
                Conto.znomecampodescr = "RagSoc1"
                Conto.zTitolo = ""
                Conto.zRecordSource = "select * from zAnagrafiche where " & Ge.Cw("cfp", "=", CFP)
                Conto.ZEVENTOBINOCOLO = False
        End Select
    End Sub
End Module
