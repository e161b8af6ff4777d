' Defines a WinForms button whose look comes from a set of named presets. Assigning zTipo stores
' the preset and restyles the button right away: font, text colour, image and layout. The style
' follows each assignment and is not worked out again at paint time. The constructor applies
' GenericoNormale as the default, and a form's designer settings can then assign another preset.
' Many extra enum names share a base preset's value, so they get exactly the same styling. While
' hosted in a designer, the paint handler marks the button with a small square that is never drawn
' at run time.
Imports System.ComponentModel

''' <summary>
''' Inherits the standard Button, so its normal behaviour and events stay as they are; this class
''' adds the preset enum and the zTipo and zTred properties.
''' </summary>
Public Class Bottone
    Inherits Button

    ''' <summary>
    ''' The fourteen base members take the values 0 to 13 in the order they are declared. Every
    ''' alias below is assigned one of them, so reordering or inserting base members changes the
    ''' numbers behind base and alias names alike.
    ''' </summary>
    Public Enum TipiBottone
        DOC_Conferma
        DOC_Elimina
        RIGA_Conferma
        RIGA_Elimina
        RIGA_NuovaRiga
        NUOVO
        APRI
        GenericoPiccolo
        GenericoNormale
        GenericoGrande
        GenericoGrandeBold
        Stampa_Conferma
        Stampa_SuGriglia
        GenericoMoltoPiccolo
        ' The same presets under the other names the designer files use.
        Conferma = DOC_Conferma : Salva = DOC_Conferma : Registra = DOC_Conferma : OK = DOC_Conferma : OK_Canc = DOC_Conferma : OK_Ok = DOC_Conferma : Standard_Torna_Ok = DOC_Conferma : StdSalva = DOC_Conferma : Tasto = DOC_Conferma : Varie = DOC_Conferma : Importa = DOC_Conferma : Invio = DOC_Conferma : Modifica = DOC_Conferma
        ''' <summary>
        ''' An alias has no identity of its own. Assigning Delete stores the DOC_Elimina value, so
        ''' zTipo cannot tell afterwards which name was used, and a name looked up from that value
        ''' may come back as either one.
        ''' </summary>
        Elimina = DOC_Elimina : Delete = DOC_Elimina : Cancella = DOC_Elimina : Annulla = DOC_Elimina : AnnullaFissoEliminaRiga = DOC_Elimina : StdElimina = DOC_Elimina
        ConfermaRiga = RIGA_Conferma : Conf = RIGA_Conferma : ConfermaGruppo = RIGA_Conferma : GrandeAzioni = RIGA_Conferma : IngressoCorrispettivi = RIGA_Conferma : NuovaRegPagConfermaRiga = RIGA_Conferma : PulsaImmagine32 = RIGA_Conferma : StdInserisci = RIGA_Conferma : Disco = RIGA_Conferma
        EliminaRiga = RIGA_Elimina : CancellaRiga = RIGA_Elimina : RimuoviRiga = RIGA_Elimina : Cestino = RIGA_Elimina : NuovaRegPagEliminaRiga = RIGA_Elimina : StdCancella = RIGA_Elimina : PulsaImmagine48 = RIGA_Elimina : RitornoSx = RIGA_Elimina : Chiudi = RIGA_Elimina : Esci = RIGA_Elimina
        NuovaRiga = RIGA_NuovaRiga : Nuova_riga = RIGA_NuovaRiga : AggiungiRiga = RIGA_NuovaRiga : Altro = RIGA_NuovaRiga : Piatto = RIGA_NuovaRiga : StandardOpz = RIGA_NuovaRiga : StdAggiungi = RIGA_NuovaRiga : RiportaGiu = RIGA_NuovaRiga
        Nuova = NUOVO : NuovoRecord = NUOVO : eNuovo = NUOVO : StdNuovo = NUOVO : Aggiungi = NUOVO : Inserisci = NUOVO : Fresh = NUOVO : GrandeChiaro = NUOVO : Say = NUOVO
        ApriRegistrazione = APRI : eApri = APRI : StdApri = APRI : OpenDoc = APRI : ConImmagine = APRI : Prosegui = APRI : AvantiVeloce = APRI : AvantiNoF6 = APRI
        Stampa = Stampa_Conferma : StampaElenco = Stampa_Conferma : StampaExcel = Stampa_Conferma : StampaFiltrato = Stampa_Conferma : StampaOK = Stampa_Conferma : StampaDB = Stampa_Conferma : VisualizzaStampa = Stampa_Conferma : PlayStampe = Stampa_Conferma : Primario = Stampa_Conferma : StornoScritt = Stampa_Conferma : Dark = Stampa_Conferma : DefaultOK = Stampa_Conferma
        Griglia = Stampa_SuGriglia : VisualizzaSuGriglia = Stampa_SuGriglia : VisualizzaGrid = Stampa_SuGriglia : Visualizza = Stampa_SuGriglia : Visualizza_Dati = Stampa_SuGriglia : ApriVisGrid = Stampa_SuGriglia : InfoCalculators = Stampa_SuGriglia : AggiornaRecordSource = Stampa_SuGriglia : AggiungeModifica = Stampa_SuGriglia : AggiungeRecord = Stampa_SuGriglia : DefaultBold = Stampa_SuGriglia : Elabora_verde = Stampa_SuGriglia : Expander = Stampa_SuGriglia : OK_Role = Stampa_SuGriglia : RevertConferma = Stampa_SuGriglia : Tondo_Chiaro = Stampa_SuGriglia : VaiInLista = Stampa_SuGriglia
        Standard = GenericoNormale : Aggiorna = GenericoNormale : AggiornaFissoNuovaRigaCheck = GenericoNormale : AvantiRtf = GenericoNormale : BackV = GenericoNormale : Bnext = GenericoNormale : CaricaDatiCoutente = GenericoNormale : cfpVisSaldo = GenericoNormale : Excel = GenericoNormale : inserisce = GenericoNormale : Light = GenericoNormale : PictureBox1 = GenericoNormale : Pulsante = GenericoNormale : StdNessuno = GenericoNormale
        ImportaDaExcel = GenericoPiccolo : AvantiNoPers = GenericoPiccolo : CancellaProtocolli = GenericoPiccolo : Carica = GenericoPiccolo : colonna = GenericoPiccolo : ConfermaModifiche = GenericoPiccolo : ConfermaSINO = GenericoPiccolo : ContabScritture = GenericoPiccolo : DestraTOndo = GenericoPiccolo : Duplica = GenericoPiccolo : FileDaImportare = GenericoPiccolo : FunzioneEsterna = GenericoPiccolo : Immagine = GenericoPiccolo : MenuButton = GenericoPiccolo : Mini = GenericoPiccolo : Refresh = GenericoPiccolo : RiestRicerca = GenericoPiccolo : RiproviContabilizza = GenericoPiccolo : scorporaIva = GenericoPiccolo : SoloTesto = GenericoPiccolo : StampaSwitch = GenericoPiccolo : Standard_Medio = GenericoPiccolo : StdAltro = GenericoPiccolo : Storicizza = GenericoPiccolo : ToolBar = GenericoPiccolo : x = GenericoPiccolo
        BottoneFrecciaAGiu = GenericoMoltoPiccolo : Aggiornamento = GenericoMoltoPiccolo : StandardPiccolo = GenericoMoltoPiccolo : ToolBarPiccolo = GenericoMoltoPiccolo
        Grande = GenericoGrande
    End Enum
    ''' <summary>
    ''' Listed under the .Mc category in the Properties window. Setting it stores the preset and
    ''' applies its styling on the spot. Reading it only returns the stored value and re-applies
    ''' nothing, so Font or Image changed by hand stay until the next assignment.
    ''' </summary>
    <CategoryAttribute(".Mc")> Public Property zTipo As TipiBottone
        Get
            Return _Tipo
        End Get
        Set(ByVal value As TipiBottone)

            Try
                ' _Tipo is stored before any styling step. If a step below throws, the new preset
                ' is still recorded, but the button keeps only the properties set before the
                ' failure.
                _Tipo = value
                ' Aliases reach these branches through their shared value, and every base member
                ' has a Case. A number cast outside the enum matches none and only updates _Tipo.
                Select Case value

                    Case BrariZa.Bottone.TipiBottone.DOC_Conferma
                        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
                        ' The caption is replaced only while it still contains BOTTONE in any
                        ' letter case. A default caption such as Bottone3 becomes BOTTONE3, where
                        ' InStr gives 1, so it is replaced; a typed caption such as Salva gives 0
                        ' and is kept. Once the text has been replaced, it no longer contains
                        ' BOTTONE, so later preset changes do not rename it again.
                        If InStr(Me.Text.ToUpper, "BOTTONE") > 0 Then
                            Me.Text = "Conferma"
                        End If
                        Me.ForeColor = System.Drawing.Color.Blue
                        Me.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
                        Me.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                        Me.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
                        ' AutoSize with GrowAndShrink lets the button fit its image and text,
                        ' growing or shrinking as needed. This overrides the AutoSize = False set
                        ' in the constructor.
                        Me.AutoSize = True
                        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
                        ' ImageBeforeText above puts this bitmap to the left of the caption; the
                        ' bitmap comes from the project's embedded resources.
                        Me.Image = My.Resources.Salva_PP

                    Case BrariZa.Bottone.TipiBottone.DOC_Elimina
                        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
                        If InStr(Me.Text.ToUpper, "BOTTONE") > 0 Then
                            Me.Text = "Elimina"
                        End If
                        Me.ForeColor = System.Drawing.Color.Blue
                        Me.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
                        Me.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                        Me.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
                        Me.AutoSize = True
                        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
                        Me.Image = My.Resources.ELIMINA_PP

                    Case BrariZa.Bottone.TipiBottone.RIGA_Conferma
                        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
                        If InStr(Me.Text.ToUpper, "BOTTONE") > 0 Then
                            Me.Text = "Conferma riga"
                        End If
                        Me.ForeColor = System.Drawing.Color.Blue
                        ' Row presets clear any image left by an earlier preset. They do not touch
                        ' ImageAlign, TextAlign, TextImageRelation or AutoSize, so those keep
                        ' whatever an earlier preset set.
                        Me.Image = Nothing

                    Case BrariZa.Bottone.TipiBottone.RIGA_Elimina
                        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
                        If InStr(Me.Text.ToUpper, "BOTTONE") > 0 Then
                            Me.Text = "Elimina riga"
                        End If
                        Me.ForeColor = System.Drawing.Color.Blue
                        Me.Image = Nothing

                    Case BrariZa.Bottone.TipiBottone.RIGA_NuovaRiga
                        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
                        If InStr(Me.Text.ToUpper, "BOTTONE") > 0 Then
                            Me.Text = "Nuova riga"
                        End If
                        Me.ForeColor = System.Drawing.Color.Blue
                        Me.Image = Nothing
                    Case BrariZa.Bottone.TipiBottone.NUOVO
                        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
                        If InStr(Me.Text.ToUpper, "BOTTONE") > 0 Then
                            Me.Text = "Nuovo"
                        End If
                        Me.ForeColor = System.Drawing.Color.Blue
                        Me.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
                        Me.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                        Me.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
                        Me.AutoSize = True
                        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
                        ' Same layout as DOC_Conferma, but with a 10 pt bold font.
                        Me.Image = My.Resources.NUOVO_PP

                    Case BrariZa.Bottone.TipiBottone.APRI
                        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
                        If InStr(Me.Text.ToUpper, "BOTTONE") > 0 Then
                            Me.Text = "Apri"
                        End If
                        Me.ForeColor = System.Drawing.Color.Blue
                        Me.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
                        Me.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                        Me.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
                        Me.AutoSize = True
                        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
                        Me.Image = My.Resources.APRI_PP

                    Case BrariZa.Bottone.TipiBottone.GenericoNormale
                        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
                        ' Generic presets switch the text to black and never rename the caption.
                        ' GenericoNormale is also the preset the constructor applies.
                        Me.ForeColor = System.Drawing.Color.Black
                        Me.Image = Nothing

                    Case BrariZa.Bottone.TipiBottone.GenericoPiccolo
                        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
                        Me.ForeColor = System.Drawing.Color.Black
                        Me.Image = Nothing

                    Case BrariZa.Bottone.TipiBottone.GenericoMoltoPiccolo
                        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
                        Me.ForeColor = System.Drawing.Color.Black
                        Me.Image = Nothing

                    ' Unlike the other generic presets, GenericoGrande leaves Image unchanged, so
                    ' an image from an earlier preset stays on the button.
                    Case BrariZa.Bottone.TipiBottone.GenericoGrande
                        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
                        Me.ForeColor = System.Drawing.Color.Black

                    Case TipiBottone.GenericoGrandeBold
                        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
                        Me.ForeColor = System.Drawing.Color.Black
                        Me.Image = Nothing
                    Case BrariZa.Bottone.TipiBottone.Stampa_Conferma


                        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
                        If InStr(Me.Text.ToUpper, "BOTTONE") > 0 Then
                            Me.Text = "Stampa"
                        End If
                        Me.ForeColor = System.Drawing.Color.Blue
                        Me.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
                        Me.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                        Me.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
                        ' AutoSize is not assigned in this branch. Whether the button resizes
                        ' depends on the AutoSize value it already has: True after a DOC_Conferma
                        ' preset, or False straight from the constructor.
                        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
                        Me.Image = My.Resources.Stampa_PP


                    Case BrariZa.Bottone.TipiBottone.Stampa_SuGriglia


                        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
                        If InStr(Me.Text.ToUpper, "BOTTONE") > 0 Then
                            Me.Text = "Viasualizza su griglia"
                        End If
                        Me.ForeColor = System.Drawing.Color.Blue
                        ' The image is anchored top-right here, while the other presets that set
                        ' an image anchor it middle-left.
                        Me.ImageAlign = System.Drawing.ContentAlignment.TopRight
                        Me.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                        Me.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
                        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
                        Me.Image = My.Resources.Griglia


                End Select

            Catch ex As Exception
                ' Any failure while styling ends in this message box and does not propagate to the
                ' form being built or to the designer.
                MsgBox("Errore Bottone 'zTipo set'")
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Backing field for zTipo. Its GenericoNormale default matches the preset the constructor
    ''' applies.
    ''' </summary>
    Dim _Tipo As TipiBottone = TipiBottone.GenericoNormale
#Region "Sfumatura"
    ''' <summary>
    ''' Stored as given; setting it neither repaints nor restyles the button.
    ''' </summary>
    <CategoryAttribute(".Mc")> Public Property zTred As Boolean
        Get
            Return _zTred
        End Get
        Set(ByVal value As Boolean)
            _zTred = value
        End Set
    End Property
    Dim _zTred As Boolean = False

#End Region
    ''' <summary>
    ''' Settings that a form's designer writes for this button run after this constructor, so the
    ''' values set here are defaults that any stored zTipo, AutoSize or ImageAlign replaces.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' GenericoNormale does not touch AutoSize, so a plain button keeps the fixed size set
        ' here.
        Me.AutoSize = False
        ' Assigning through the property, not the field, runs the styling, which gives the 10 pt
        ' black font.
        zTipo = TipiBottone.GenericoNormale


        ' Set after the preset, because GenericoNormale sets no image alignment.
        Me.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft

    End Sub
    ''' <summary>
    ''' DebuggerStepThrough keeps the debugger from stepping into this handler on every repaint.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub Bottone_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' DesignMode is true only while the control is hosted in a designer. The 5 by 5 light-blue
        ' square at (8, 8) therefore appears there only.
        If Me.DesignMode = True Then
            Try
                e.Graphics.FillRectangle(Brushes.LightBlue, 8, 8, 5, 5)
            Catch ex As Exception
                ' Err.Description reports the same failure as ex, read through the VB runtime's
                ' Err object.
                MsgBox("Errore Bottone 'Paint'" & vbNewLine & Err.Description)
            End Try
        End If
    End Sub
End Class
