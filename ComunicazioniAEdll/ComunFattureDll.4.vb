' Runs the invoice-data submission screen: a start tab to create or open a submission, and a data
' tab with a company section and an invoice-row section. CreaStrutturaInte and CreaStrutturaRighe
' build the header and row DataTables from the iDatiX input controls, in xposizione order, and add
' them to Ds. A row is edited in FrameRiga through the shared DataRowR and NuovaRiga state:
' new-row or double-click sets that state, SettaDatiRiga fills the frame, and confirm, delete or
' close refresh the grid. AdattaColonne sizes the grid columns from the bound DataTable column
' types.
Partial Public Class ComunFattureDll
    Inherits System.Windows.Forms.UserControl

    Private Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Archive folder under the user's Documents. It ends with a backslash, so file names can be
    ''' appended directly. The constructor creates it when it is missing.
    ''' </summary>
    Private DirArchivi As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\ComunicazioniAE\"
    ''' <summary>
    ''' Starts at -1 and is shown in the row-frame caption by SettaDatiRiga.
    ''' </summary>
    Private NumRigaCorrente As Integer = -1
    Private Bs As New BindingSource

    ''' <summary>
    ''' Written into InteVersione when a new submission is started.
    ''' </summary>
    Private Const Versione As String = "1.1"
    Private CampiRiga As New Collection

    ''' <summary>
    ''' Switches from the start tab to the data tab once a submission is created or opened. The
    ''' start tab is disabled so the user cannot go back without VideataIniziale, and the company
    ''' page is shown first. The tab title and the invoice button label depend on NuovoDoc and on
    ''' which of OptDTEx or OptDTRx is checked.
    ''' </summary>
    Private Sub SettaTabQuandoSiPremeNuovoApri()
        TabNuovoApri.zEnabled = False
        TabDati.zEnabled = True
        Me.McTab1.SelectedPage = TabDati
        Me.McTab2.SelectedPage = TabDatiDitta

        Me.FrameRiga.Visible = False

        Me.pDatiDitta.Focus()
        If NuovoDoc = True Then
            Me.TabDati.zText = "NUOVO INVIO"

            'INIZIALIZZO LA DITTA
            Me.InteVersione.Value = Versione
        Else
            Me.TabDati.zText = "MODIFICA INVIO " + Me.NomeFileDs.Value
        End If
        If Me.OptDTEx.Checked = True Then
            Me.pDatiFatture.Text = "Dati Fatture EMESSE"
        End If
        If Me.OptDTRx.Checked = True Then
            Me.pDatiFatture.Text = "Dati Fatture RICEVUTE"
        End If
    End Sub

#Region "pulsanti"

    ''' <summary>
    ''' Both branches hide the row frame and re-enable the grid. With no CSV file name the control
    ''' goes back to its start tab. With a CSV file name it raises Chiudi, so the host decides what
    ''' happens next.
    ''' </summary>
    Private Sub pIndietro_Click(sender As System.Object, e As System.EventArgs) Handles pIndietro.Click
        If Me.NomeFileCsvDaTalreDor.Text = "" Then
            Me.FrameRiga.Visible = False
            Me.pNuovaRiga.Enabled = True
            Me.GrRighe.Enabled = True

            VideataIniziale()
        Else
            Me.FrameRiga.Visible = False
            Me.pNuovaRiga.Enabled = True
            Me.GrRighe.Enabled = True
            RaiseEvent Chiudi()
        End If
    End Sub

    ''' <summary>
    ''' Undoes SettaTabQuandoSiPremeNuovoApri. The data tab gets a placeholder title and is
    ''' disabled, and the start tab is enabled and selected.
    ''' </summary>
    Private Sub VideataIniziale()
        Me.TabDati.zText = "."
        Me.TabDati.zEnabled = False

        Me.TabNuovoApri.zEnabled = True
        Me.McTab1.SelectedPage = Me.TabNuovoApri
    End Sub

    ''' <summary>
    ''' Hides any open row edit before raising Chiudi, so the control is not left with the grid
    ''' disabled.
    ''' </summary>
    Private Sub pChiudi_Click(sender As System.Object, e As System.EventArgs) Handles pChiudi.Click
        Me.FrameRiga.Visible = False
        Me.pNuovaRiga.Enabled = True
        Me.GrRighe.Enabled = True

        RaiseEvent Chiudi()
    End Sub

    Private Sub pDatiDitta_Click(sender As System.Object, e As System.EventArgs) Handles pDatiDitta.Click
        Me.FrameRiga.Visible = False
        Me.pNuovaRiga.Enabled = True
        Me.GrRighe.Enabled = True

        Me.McTab2.SelectedPage = TabDatiDitta
    End Sub

    Private Sub pDatiFatture_Click(sender As System.Object, e As System.EventArgs) Handles pDatiFatture.Click
        Me.McTab2.SelectedPage = TabDatiFatture
    End Sub

    ''' <summary>
    ''' Field initialisers such as DirArchivi have already run when this body executes, so the
    ''' folder path is available here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        If Not IO.Directory.Exists(DirArchivi) Then
            IO.Directory.CreateDirectory(DirArchivi)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' The Process object only holds the address and is never started. Utility.Util.ApriConSistema
    ''' receives the address.
    ''' </summary>
    Private Sub LabelIstruzioni_Click(sender As System.Object, e As System.EventArgs) Handles LabelIstruzioni.Click
        Dim MyP As New System.Diagnostics.Process
        With MyP
            .StartInfo.UseShellExecute = True
            .StartInfo.FileName = "http://manuale.example/manuale/ComunicazioniAE1.aspx"
            Utility.Util.ApriConSistema(.StartInfo.FileName)
        End With
    End Sub

    ''' <summary>
    ''' Same as LabelIstruzioni_Click, but opens the anchor for the CSV import section.
    ''' </summary>
    Private Sub LabelIstruzioniCSV_Click(sender As System.Object, e As System.EventArgs) Handles LabelIstruzioniCSV.Click
        Dim MyP As New System.Diagnostics.Process
        With MyP
            .StartInfo.UseShellExecute = True
            .StartInfo.FileName = "http://manuale.example/manuale/ComunicazioniAE1.aspx#ImportazioneCsvDatiFatture"
            Utility.Util.ApriConSistema(.StartInfo.FileName)
        End With
    End Sub

    ''' <summary>
    ''' Opens the tax agency's technical specification document through Utility.Util.ApriConSistema.
    ''' The Process object is not started.
    ''' </summary>
    Private Sub pLinkAgEntrate1_Click(sender As System.Object, e As System.EventArgs) Handles pLinkAgEntrate1.Click
        Dim MyP As New System.Diagnostics.Process
        With MyP
            .StartInfo.UseShellExecute = True
            .StartInfo.FileName = "https://www.agenziaentrate.gov.it/wps/file/Nsilib/Nsi/Normativa+e+Prassi/Provvedimenti/2018/Febbraio+2018+Provvedimenti/Provvedimento+05022018+dati+fattura/SpecTecRegoleCompilazioneDATIFATTURA+v1.2.pdf"
            Utility.Util.ApriConSistema(.StartInfo.FileName)
        End With
    End Sub

    ''' <summary>
    ''' Opens the tax agency's online services portal the same way.
    ''' </summary>
    Private Sub pLinkAgEntrate2_Click(sender As System.Object, e As System.EventArgs) Handles pLinkAgEntrate2.Click
        Dim MyP As New System.Diagnostics.Process
        With MyP
            .StartInfo.UseShellExecute = True
            .StartInfo.FileName = "https://ivaservizi.agenziaentrate.gov.it/portale/web/guest/home"
            Utility.Util.ApriConSistema(.StartInfo.FileName)
        End With
    End Sub

    ''' <summary>
    ''' Builds TaInte, the one-row header table. It has an auto-increment Riga, InteProgressivoInvio
    ''' defaulting to 0, one column per iDatiX control in PanelDatiDitta ordered by xposizione, and
    ''' finally the Descrizione column. Ds must not already hold a table with this name, or
    ''' Tables.Add throws.
    ''' </summary>
    Private Sub CreaStrutturaInte()
        Dim I As Integer = 0
        ' Index 0 of both arrays is a placeholder, so real fields start at index 1. This matches
        ' the loops below and Ordina.
        Dim ArrCampiDatiDitta(1) As String
        Dim ArrPosDatiDitta As Integer() = New Integer() {0, 0}

        I = 0
        TaInte = New DataTable("TaInte")
        Dim CampoX As iDatiX

        Dim Colonna As New DataColumn("Riga", GetType(System.Int16))
        Colonna.AutoIncrement = True
        TaInte.Columns.Add(Colonna)

        Colonna = New DataColumn("InteProgressivoInvio", GetType(System.Int16))
        Colonna.DefaultValue = 0
        TaInte.Columns.Add(Colonna)

        For Each obj As Object In Me.PanelDatiDitta.Controls
            ' The test is an exact type match, so controls derived from iDatiX are not picked up.
            ' The following member accesses are late-bound.
            If obj.GetType Is GetType(iDatiX) Then
                ' A field with position 0 is reported and left out of the table instead of being
                ' placed first.
                If obj.xposizione = 0 Then
                    MsgBox("campo " + obj.name + " Posizione=0 non accettata")
                Else
                    I += 1
                    ReDim Preserve ArrCampiDatiDitta(I)
                    ReDim Preserve ArrPosDatiDitta(I)
                    ArrCampiDatiDitta(I) = obj.Name
                    ArrPosDatiDitta(I) = obj.xposizione
                End If
            End If
        Next

        ' Ordina sorts the position array and the name array together, so each name stays with its
        ' position.
        Ordina(ArrCampiDatiDitta, ArrPosDatiDitta)

        'PER LE COLONNE PROVENGO DAI CONTROLLI
        For I = 1 To ArrCampiDatiDitta.Count - 1
            ' The control is fetched by name from the panel. Its zTipo and zMaxLength become the
            ' column type and string length.
            CampoX = Me.PanelDatiDitta.Controls(ArrCampiDatiDitta(I))
            TaInte.Columns.Add(ColumnsAdd(CampoX.Name,
                                          CampoX.zTipo, CampoX.Name,
                                          False, CampoX.zMaxLength))
        Next
        I += 1
        ReDim Preserve ArrCampiDatiDitta(I)
        ReDim Preserve ArrPosDatiDitta(I)

        ' Descrizione is not in PanelDatiDitta, so it is appended explicitly as the last column.
        CampoX = Descrizione
        TaInte.Columns.Add(ColumnsAdd(CampoX.Name,
                                      CampoX.zTipo, CampoX.Name,
                                      False, CampoX.zMaxLength))

        Ds.Tables.Add(TaInte)
    End Sub

    ''' <summary>
    ''' Works like CreaStrutturaInte but reads PanelRiga. It also makes Riga the primary key, which
    ''' is what lets a grid row be mapped back to its DataRow. Each column stores the control's
    ''' XSuGriglia flag.
    ''' </summary>
    Private Sub CreaStrutturaRighe()
        Dim I As Integer = 0
        Dim ArrCampiDatiDitta(1) As String
        Dim ArrPosDatiDitta As Integer() = New Integer() {0, 0}

        I = 0
        TaRighe = New DataTable("TaRighe")
        Dim CampoX As iDatiX

        Dim Colonna As New DataColumn("Riga", GetType(System.Int16))
        Colonna.AutoIncrement = True
        TaRighe.Columns.Add(Colonna)
        ' A primary key on the auto-increment Riga keeps each invoice row uniquely addressable by
        ' the Riga= filter used on double-click.
        TaRighe.PrimaryKey = {Colonna}

        For Each obj As Object In Me.PanelRiga.Controls
            If obj.GetType Is GetType(iDatiX) Then
                If obj.xposizione = 0 Then
                    MsgBox("campo " + obj.name + " Posizione=0 non accettata")
                Else
                    I += 1
                    ReDim Preserve ArrCampiDatiDitta(I)
                    ReDim Preserve ArrPosDatiDitta(I)
                    ArrCampiDatiDitta(I) = obj.Name
                    ArrPosDatiDitta(I) = obj.xposizione
                End If
            End If
        Next

        Ordina(ArrCampiDatiDitta, ArrPosDatiDitta)

        For I = 1 To ArrCampiDatiDitta.Count - 1
            CampoX = Me.PanelRiga.Controls(ArrCampiDatiDitta(I))
            TaRighe.Columns.Add(ColumnsAdd(CampoX.Name,
                                   CampoX.zTipo, CampoX.Name,
                                   CampoX.XSuGriglia, CampoX.zMaxLength))
        Next

        Ds.Tables.Add(TaRighe)
    End Sub

    ''' <summary>
    ''' Creates a typed column. String, Decimal, Boolean and DateTime columns get matching defaults
    ''' ("", 0, False, 1 Jan 1980). MaxLength is applied only to strings. Two extended properties
    ''' record the column name and whether it belongs on the grid.
    ''' </summary>
    Private Function ColumnsAdd(Nome As String, tipo As Type,
                       NomeColonna As String, GrigliaSiNo As Boolean, MaxLength As Integer) As DataColumn

        Dim DefaultValue As Object = ""
        Dim ColonnaLoc As New DataColumn(Nome, tipo)

        Select Case tipo
            Case GetType(String)
                DefaultValue = ""
                ColonnaLoc.MaxLength = MaxLength

            Case GetType(Decimal)
                DefaultValue = 0

            Case GetType(Boolean)
                DefaultValue = False

            Case GetType(DateTime)
                DefaultValue = #1/1/1980#

        End Select
        ColonnaLoc.DefaultValue = DefaultValue
        ColonnaLoc.ExtendedProperties.Add("NomeColonna", NomeColonna)
        ColonnaLoc.ExtendedProperties.Add("GrigliaSiNo", GrigliaSiNo)

        Return ColonnaLoc
    End Function

    ''' <summary>
    ''' A bubble sort on positions that swaps names in step. It starts at index 1 because index 0 is
    ''' a placeholder. Arrays are reference types, so the swaps on Posizione are visible to the
    ''' caller even though it is passed ByVal. Example: positions {0,3,1,2} with names {_,A,B,C}.
    ''' The first pass swaps twice, giving {0,1,2,3} and {_,B,C,A}. The second pass swaps nothing,
    ''' so the loop ends.
    ''' </summary>
    Private Sub Ordina(ByRef Nome As String(), Posizione As Integer())
        Dim FlgScambiato As Boolean = True
        Dim Appoggio As Integer
        Dim AppoggioTXT As String

        Do
            ' The flag is reset at the start of each pass. Any swap clears it, so the loop stops
            ' after the first pass with no swaps.
            FlgScambiato = True
            For X As Integer = 1 To Posizione.Length - 1 - 1
                If Posizione(X) > Posizione(X + 1) Then
                    Appoggio = Posizione(X)
                    Posizione(X) = Posizione(X + 1)
                    Posizione(X + 1) = Appoggio

                    AppoggioTXT = Nome(X)
                    Nome(X) = Nome(X + 1)
                    Nome(X + 1) = AppoggioTXT
                    FlgScambiato = False
                End If
            Next
        Loop Until FlgScambiato = True
    End Sub

    ''' <summary>
    ''' Formats a grid bound through Bs. Every column becomes read-only, and its width is measured
    ''' with the grid's Graphics according to the DataTable column type. Each grid column is matched
    ''' to its DataTable column by HeaderText, so header text must equal the column name.
    ''' </summary>
    Private Sub AdattaColonne(Grd As DataGridView)
        Grd.EditMode = DataGridViewEditMode.EditOnEnter
        Grd.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.True
        Grd.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Grd.DefaultCellStyle.WrapMode = DataGridViewTriState.False

        Grd.RowsDefaultCellStyle.BackColor = Color.White
        Grd.AlternatingRowsDefaultCellStyle.BackColor = Color.LightYellow

        Using GrX As Graphics = Grd.CreateGraphics
        With GrX
            Dim Dt As DataTable
            Dt = Bs.DataSource

            For Each ColonnaX As DataGridViewColumn In Grd.Columns
                ColonnaX.ReadOnly = True
                Select Case Dt.Columns(ColonnaX.HeaderText).DataType

                    Case GetType(DateTime)
                        ColonnaX.DefaultCellStyle.Format = "dd/MM/yy"
                        ColonnaX.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        ' Width comes from an eight-character sample in the grid font, which fits
                        ' the dd/MM/yy format.
                        Dim S As SizeF = .MeasureString("XX/XX/XX", Grd.Font, &H3E8)
                        ColonnaX.Width = S.Width

                    Case GetType(String)
                        ' Strings longer than 20 characters get a fixed 27-character width and
                        ' wrap, instead of growing to their full length.
                        If Dt.Columns(ColonnaX.HeaderText).MaxLength > 20 Then
                            ColonnaX.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                            ColonnaX.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                            Dim S As SizeF = .MeasureString("XXXXXXXXXXXXXXXXXXXXXXXXXXX", Grd.DefaultCellStyle.Font, &H2710)
                            ColonnaX.Width = S.Width
                        Else
                            ColonnaX.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                            ColonnaX.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                            Dim S As SizeF
                            If Dt.Columns(ColonnaX.HeaderText).MaxLength > 1 And Dt.Columns(ColonnaX.HeaderText).MaxLength < 5 Then
                                ' The sample is MaxLength × 1.3 digit characters, rounded when
                                ' converted to the count. For example, MaxLength 10 gives 13
                                ' characters and MaxLength 2 gives 3.
                                S = .MeasureString(New String("1"c, Dt.Columns(ColonnaX.HeaderText).MaxLength * 1.3), Grd.DefaultCellStyle.Font, &H2710)
                            Else
                                S = .MeasureString(New String("1"c, Dt.Columns(ColonnaX.HeaderText).MaxLength * 1.3), Grd.DefaultCellStyle.Font, &H2710)
                            End If
                            If Dt.Columns(ColonnaX.HeaderText).MaxLength = 15 Then
                                ' A length of 15 is narrowed to half. 7.5 rounds to 8 characters.
                                S = .MeasureString(New String("1"c, Dt.Columns(ColonnaX.HeaderText).MaxLength * 0.5), Grd.DefaultCellStyle.Font, &H2710)
                            End If

                            If Dt.Columns(ColonnaX.HeaderText).MaxLength = 1 Then
                                ' A one-character column gets 50% extra, so a single digit still
                                ' has room beside the cell padding.
                                S.Width = S.Width + S.Width * 50 / 100
                            End If

                            ColonnaX.Width = S.Width
                        End If


                    Case GetType(Decimal)
                        ColonnaX.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        ColonnaX.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        ' Gives thousands separators and exactly two decimals. The width is
                        ' measured on a seven-digit amount plus 5%.
                        ColonnaX.DefaultCellStyle.Format = "###,##0." & New String("0"c, 2)
                        Dim S As SizeF = .MeasureString("9.000.000,00", Grd.DefaultCellStyle.Font, &H2710)
                        ColonnaX.Width = S.Width + S.Width * 5 / 100

                    Case GetType(Long), GetType(Integer)
                        ColonnaX.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        ColonnaX.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        ColonnaX.DefaultCellStyle.Format = "####0"
                        ' The measured text is the format string itself. The header text plus 25%
                        ' is used instead when that is wider.
                        Dim S As SizeF = .MeasureString(ColonnaX.DefaultCellStyle.Format, Grd.DefaultCellStyle.Font, &H2710)
                        Dim S1 As SizeF = .MeasureString(ColonnaX.HeaderText, Grd.ColumnHeadersDefaultCellStyle.Font, &H2710)
                        S1.Width = S1.Width + S1.Width * 25 / 100
                        If S1.Width > S.Width Then
                            ColonnaX.Width = S1.Width
                        Else
                            ColonnaX.Width = S.Width
                        End If
                    ' Int16 includes the Riga key column, which gets 20 here before being widened
                    ' after the loop.
                    Case GetType(Boolean), GetType(Int16)
                        ColonnaX.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        ColonnaX.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        ColonnaX.Width = 20

                    Case Else
                        ' Any other column type stops the formatting with error 2220.
                        Err.Raise(2220, "GrigliaX", "GRIGLIAX: tipo non previsto: " & GetType(Int16).Name)
                End Select
            Next
        End With
        End Using
        ' Runs after the loop, so the first column, which the double-click handler reads as Riga,
        ' ends at 35 whatever its type gave.
        Grd.Columns(0).Width = 35
    End Sub

    Private Sub pNuovaRiga_Click(sender As System.Object, e As System.EventArgs) Handles pNuovaRiga.Click
        ' With 999 rows a new row is still allowed, so the table can reach the 1000 rows the
        ' message states.
        If TaRighe.Rows.Count > 999 Then
            MsgBox("Il file xml può contenere massimo 1000 fatture", MsgBoxStyle.Information)
        Else
            NuovaRiga = True
            ' NewRow only creates a detached row with the column defaults. It stays out of TaRighe
            ' here.
            DataRowR = TaRighe.NewRow
            SettaDatiRiga()
        End If
    End Sub

    Private Sub GrRighe_CellMouseDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrRighe.CellMouseDoubleClick
        ' RowIndex -1 is the header row, so double-clicking a header opens nothing.
        If e.RowIndex = -1 Then Exit Sub

        ' Cell 0 holds the Riga key. Filtering on it finds the DataRow behind the grid row even
        ' when the grid is sorted differently from the table.
        Dim RigheTrovate As DataRow() = TaRighe.Select("Riga=" & CStr(GrRighe.Rows(e.RowIndex).Cells(0).Value))
        DataRowR = RigheTrovate(0)
        NuovaRiga = False
        SettaDatiRiga()
    End Sub

    ''' <summary>
    ''' Loads DataRowR into the frame through CaricaDatiRiga, then shows the frame and locks the
    ''' grid and the new-row button until the edit ends. For new rows it overwrites the loaded
    ''' values with defaults. It then moves every lookup combo to the current field values, so that
    ''' step must come last. The ID argument is not read here.
    ''' </summary>
    Private Sub SettaDatiRiga(Optional ID As Long = 0, Optional NonVisualizzo As Boolean = False)
        CaricaDatiRiga()

        If Not NonVisualizzo Then
            Me.FrameRiga.Visible = True
            Me.pNuovaRiga.Enabled = False
            Me.GrRighe.Enabled = False
        End If

        ' The registration date is shown only for received invoices, that is, whenever OptDTEx is
        ' not checked.
        If Me.OptDTEx.Checked Then
            Me.DataRegistrazione.Visible = False
        Else
            Me.DataRegistrazione.Visible = True
        End If

        If NuovaRiga Then
            ' New-row defaults: DTE or DTR from the option buttons, document type TD01, first rate
            ' 22, and Nazione IT only when CkObbligoDatiSede is checked. IdPaese and Provincia are
            ' blanked.
            Me.FrameRiga.zCaption = "Nuovo inserimento dati fattura - riga " & NumRigaCorrente.ToString
            If Me.OptDTEx.Checked Then
                Me.DteDtr.Value = "DTE"
            Else
                Me.DteDtr.Value = "DTR"
            End If
            Me.IdPaese.Value = ""
            Me.Provincia.Value = ""
            If Me.CkObbligoDatiSede.Checked Then
                Me.Nazione.Value = "IT"
            End If
            Me.TipoDocumento.Value = "TD01"
            Me.Aliquota1.Value = 22
            Me.IdPaese.Focus()
        Else
            ' Reads SelectedRows(0), so a grid row must be selected when an existing row is
            ' opened.
            Me.FrameRiga.zCaption = "Modifica dati fattura - riga " & NumRigaCorrente.ToString & " (" & Me.GrRighe.SelectedRows(0).Index.ToString & ")"
            Me.pConferma.Focus()
        End If

        ' Runs after the defaults are set, so the combos reflect the default values on a new row
        ' and the stored values on an existing one.
        PosizionaComboIdPaese(ComboIdPaese, CStr(IdPaese.Value))
        PosizionaComboProvincia(ComboProvincia, CStr(Provincia.Value))
        PosizionaComboTipoDocumento(ComboTipoDocumento, CStr(TipoDocumento.Value))
        PosizionaComboNatura(ComboNatura1, CStr(Natura1.Value))
        PosizionaComboNatura(ComboNatura2, CStr(Natura2.Value))
        PosizionaComboNatura(ComboNatura3, CStr(Natura3.Value))
        PosizionaComboNatura(ComboNatura4, CStr(Natura4.Value))
        PosizionaComboAliquota(ComboAliquota1, CStr(Aliquota1.Value))
        PosizionaComboAliquota(ComboAliquota2, CStr(Aliquota2.Value))
        PosizionaComboAliquota(ComboAliquota3, CStr(Aliquota3.Value))
        PosizionaComboAliquota(ComboAliquota4, CStr(Aliquota4.Value))
        PosizionaComboEsigibilitaIVA(ComboEsigibilitaIVA1, CStr(EsigibilitaIVA1.Value))
        PosizionaComboEsigibilitaIVA(ComboEsigibilitaIVA2, CStr(EsigibilitaIVA2.Value))
        PosizionaComboEsigibilitaIVA(ComboEsigibilitaIVA3, CStr(EsigibilitaIVA3.Value))
        PosizionaComboEsigibilitaIVA(ComboEsigibilitaIVA4, CStr(EsigibilitaIVA4.Value))
    End Sub

    ''' <summary>
    ''' Validates and saves the open row. An empty message from ControlliRiga means the row passed.
    ''' Saving writes the row, refreshes the grid and reapplies AdattaColonne, so the new rows get
    ''' the same formats and widths.
    ''' </summary>
    Private Sub PConfermaRiga_Click(sender As System.Object, e As System.EventArgs) Handles PConfermaRiga.Click
        Dim Messaggio As String

        If NuovaRiga Then
            ' Only for new rows with CkObbligoDatiSede checked. A row already in TaRighe with the
            ' same IdPaese, PartitaIva and CodiceFiscale supplies the name and address fields.
            ' These overwrite what was typed, using the first match.
            If Me.CkObbligoDatiSede.Checked Then
                Dim RigheTrovate As DataRow() = TaRighe.Select(Ge.Cw("IdPaese", "=", IdPaese.Value) & " and " &
                                                               Ge.Cw("PartitaIva", "=", PartitaIva.Value) & " and " &
                                                               Ge.Cw("CodiceFiscale", "=", CodiceFiscale.Value))
                If RigheTrovate.Length > 0 Then
                    MsgBox("I dati anagrafici vengono ripresi da altra fattura già inserita con medesima partita iva e codice fiscale")
                    Me.IdPaese.Value = RigheTrovate(0)("IdPaese")
                    Me.PartitaIva.Value = RigheTrovate(0)("PartitaIva")
                    Me.CodiceFiscale.Value = RigheTrovate(0)("CodiceFiscale")
                    Me.Denominazione.Value = RigheTrovate(0)("Denominazione")
                    Me.Nome.Value = RigheTrovate(0)("Nome")
                    Me.Cognome.Value = RigheTrovate(0)("Cognome")
                    Me.Indirizzo.Value = RigheTrovate(0)("Indirizzo")
                    Me.NumeroCivico.Value = RigheTrovate(0)("NumeroCivico")
                    Me.CAP.Value = RigheTrovate(0)("CAP")
                    Me.Comune.Value = RigheTrovate(0)("Comune")
                    Me.Provincia.Value = RigheTrovate(0)("Provincia")
                    Me.Nazione.Value = RigheTrovate(0)("Nazione")
                End If
            End If
        End If

        Messaggio = ControlliRiga()
        If Messaggio <> "" Then
            MsgBox(Messaggio, MsgBoxStyle.Information)
        Else
            ScriveRiga(False)
            AggiornaGriglia()
            AdattaColonne(GrRighe)
        End If
    End Sub

    Private Sub pEliminaRiga_Click(sender As System.Object, e As System.EventArgs) Handles pEliminaRiga.Click
        ' A new row is not removed from TaRighe here; the handler only refreshes the grid.
        If NuovaRiga Then
            AggiornaGriglia()
        Else
            ' The row opened for editing is the one deleted from TaRighe.
            DataRowR.Delete()
            ' Clearing the reference keeps later code from touching the row that was just deleted.
            DataRowR = Nothing
            AggiornaGriglia()
        End If
    End Sub

    ''' <summary>
    ''' Leaves the row edit without saving and refreshes the grid.
    ''' </summary>
    Private Sub pChiudiRiga_Click(sender As System.Object, e As System.EventArgs) Handles pChiudiRiga.Click
        AggiornaGriglia()
    End Sub

End Class
