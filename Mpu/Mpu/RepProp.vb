' RepProp holds the print settings of one report element: colour, border, type, image, mask, font,
' print condition and priority. Its Description, Category and Editor attributes expose these
' settings to a property grid. The position and size properties have no storage of their own and
' read and write the TranspControl in _Co, so _Co must be assigned before they are used. Immagine
' needs DbDitta, whose dirti member is the base folder, and loads the bitmap into _Im. Setting
' Tipo to Linea, or setting an image, also resets other properties. TestDesignProperty is the
' drop-down text editor attached to Valore.
Imports System.Drawing.Design
Imports System.Data.Common
Imports System.Windows.Forms.Design
Imports System.ComponentModel
Imports System.IO
Namespace Mpu
Public Class RepProp

    ''' <summary>
    ''' The value is stored as an Int32 in _Stampa, so member order fixes the stored numbers, from
    ''' Sempre = 0 to Solo_fine_sezione = 4.
    ''' </summary>
    Enum StampaX
        Sempre
        Solo_prima_pagina
        Solo_ultima_pagina
        Solo_inizio_sezione
        Solo_fine_sezione

    End Enum

    ''' <summary>
    ''' The value is kept as an Int32 in _Bordo: Invisibile is 0, and Spessore1 to Spessore3 are 1
    ''' to 3.
    ''' </summary>
    Enum Bordi
        Invisibile
        Spessore1
        Spessore2
        Spessore3

    End Enum
    ''' <summary>
    ''' The explicit values make Linea 4 and PaginaDiPagine 5, and ResizeableControl tests tipo
    ''' against Linea for lines. Changing these values changes the stored numbers.
    ''' </summary>
    Enum Tipi
        Campo
        Multilinea

        ''' <summary>
        ''' Campo, Multilinea, Immagine and Pagina take the implicit values 0 to 3, so they do not
        ''' clash with the explicit 4 and 5 below.
        ''' </summary>
        Immagine
        Pagina
        PaginaDiPagine = 5
        Linea = 4

    End Enum

    ''' <summary>
    ''' Bitmap loaded by the Immagine setter, which disposes the previous one when a new image is
    ''' loaded.
    ''' </summary>
    Friend _Im As Bitmap
    ''' <summary>
    ''' Late-bound object whose dirti member is the folder that Immagine resolves file names
    ''' against; it must be set before Immagine is assigned.
    ''' </summary>
    Friend DbDitta As Object

    ''' <summary>
    ''' When True, loading an image resizes _Co to the image's pixel size.
    ''' </summary>
    Friend InDesigner As Boolean = False
    ''' <summary>
    ''' The control behind left, Top, Width and Height; if it is Nothing, those properties throw
    ''' NullReferenceException.
    ''' </summary>
    Public _Co As TranspControl

    <Description("Colore del campo")> Public Property Colore() As Color
        Get
            ' ToArgb is 0 only for fully transparent black, which is also the value of an unset
            ' Color, so such a value is read back as opaque black and stored that way.
            If _Colore.ToArgb = 0 Then _Colore = Color.Black
            Colore = _Colore
        End Get
        Set(ByVal value As Color)
            _Colore = value
        End Set
    End Property
    Dim _Colore As Color = Color.Black

    <Description("Dimensiona la casella in base alla maschera")> Public Property DimensioneAutomatica() As Boolean
        Get
            Return _DimensioneAutomatica
        End Get
        Set(ByVal value As Boolean)
            _DimensioneAutomatica = value
        End Set
    End Property
    Dim _DimensioneAutomatica As Boolean

    Public Property Tipo() As Tipi
        Get
            Return _Tipo
        End Get
        Set(ByVal value As Tipi)
            _Tipo = value
            ' A line always has fixed size, a thin border and an empty value, whatever was set
            ' before.
            If value = Tipi.Linea Then
                Me.DimensioneAutomatica = False
                Me.Bordo = Bordi.Spessore1
                Valore = ""
            End If
        End Set

    End Property
    Dim _Tipo As Int32

    <Editor(GetType(System.Windows.Forms.Design.FileNameEditor), GetType(UITypeEditor))> Property Immagine() As String
        Get
            Return _NomeFile
        End Get
        Set(ByVal value As String)
            ' An empty string leaves the current image name, type and bitmap unchanged.
            If value = "" Then Exit Property
            ' If the chosen path starts with the dirti folder (case-insensitive), the folder and
            ' its separator are cut off. Example: with dirti "D:\Arc" and value "D:\Arc\logo.bmp",
            ' Mid starts at 6 + 2 = 8 and keeps "logo.bmp".
            If Mid(value, 1, Len(DbDitta.dirti)).ToUpper = DbDitta.dirti.toupper Then
                value = Mid(value, Len(DbDitta.dirti) + 2, 999)
            End If
            Dim Percorso As String = DbDitta.dirti + "\" + value
            ' When the file is missing, a message is shown and nothing is changed.
            If Not IO.File.Exists(Percorso) Then
                MsgBox("Il file immagine: " + Percorso + " non esiste o non e' nella cartella (" + DbDitta.dirti + ") degli archivi")
                Exit Property
            End If
            _NomeFile = value
            ' The mask is cleared and the type becomes Immagine before loading; if the load fails,
            ' these changes remain and only _NomeFile is reset to "".
            Me.Maschera = ""
            Me.Tipo = Tipi.Immagine
            Try

                If _Im Is Nothing Then
                    _Im = New Bitmap(Percorso)
                Else
                    ' The old bitmap is disposed only after the new one has loaded, so a failed
                    ' load leaves _Im still usable.
                    Dim Vecchia As Bitmap = _Im
                    _Im = Image.FromFile(Percorso)
                    Vecchia.Dispose()
                End If
                If InDesigner Then
                    DimensioneAutomatica = False
                    _Co.Width = _Im.Width
                    _Co.Height = _Im.Height
                End If


            Catch ex As Exception
                MsgBox("Immagine non valida")
                _NomeFile = ""
            End Try
        End Set
    End Property
    Dim _NomeFile As String = ""

    <Description("Maschera di stampa o scritta da stampare")> Public Property Maschera() As String

        Get
            Return _Maschera
        End Get
        Set(ByVal value As String)
            _Maschera = value
        End Set
    End Property
    Dim _Maschera As String

    <Description("Nome del campo")> Public Property ID() As String
        Get
            Return _Nome
        End Get
        Set(ByVal value As String)
            _Nome = value
        End Set
    End Property
    Dim _Nome As String = ""

    Public Property fontX() As System.Drawing.Font
        Get
            Return _Font
        End Get
        Set(ByVal value As System.Drawing.Font)
            ' A temporary Font with the same name and size is built and disposed only to test that
            ' the font can be created; the passed object itself is stored. A Nothing value also
            ' ends in the message.
            Try
                Dim F As New Font(value.Name, value.Size)
                F.Dispose()
                _Font = value
            Catch ex As Exception
                MsgBox("Font non ammesso")
            End Try
        End Set
    End Property
    Dim _Font As System.Drawing.Font

    Public Property Bordo() As Bordi
        Get
            Return _Bordo
        End Get
        Set(ByVal value As Bordi)
            _Bordo = value
        End Set
    End Property
    Dim _Bordo As Int32

    <Description("Colore del campo")> Public Property BordoColore() As Color
        Get
            ' As with Colore, an unset or fully transparent black colour reads as opaque black.
            If _BordoColore.ToArgb = 0 Then _BordoColore = Color.Black
            BordoColore = _BordoColore
        End Get
        Set(ByVal value As Color)
            _BordoColore = value
        End Set
    End Property
    Dim _BordoColore As Color = Color.Black

    Public Property Stampa() As StampaX
        Get
            Return _Stampa
        End Get
        Set(ByVal value As StampaX)
            _Stampa = value
        End Set
    End Property
    Dim _Stampa As Int32

    <Category(".Posizione")> Property left() As Int32
        Get
            Return _Co.Left
        End Get
        Set(ByVal value As Int32)
            _Co.Left = value
        End Set
    End Property

    <Category(".Posizione")> Property Top() As Int32
        Get
            Return _Co.Top
        End Get
        Set(ByVal value As Int32)
            _Co.Top = value
        End Set
    End Property

    <Category(".Posizione")> Property Width() As Int32
        Get
            Return _Co.Width
        End Get
        Set(ByVal value As Int32)
            _Co.Width = value
        End Set
    End Property
    Dim _Width As Int32

    <Category(".Posizione")> Property Height() As Int32
        Get
            Return _Co.Height
        End Get
        Set(ByVal value As Int32)
            _Co.Height = value
        End Set
    End Property
    Dim _Height As Int32

    <Description("Serve per portare in primo piano i controlli in stampa")> Property PrioritaDiStampa() As Int32
        Get
            Return _PrioritaDiStampa
        End Get
        Set(ByVal value As Int32)
            ' Values outside 0 to 10 show a message and keep the previous value, which starts at
            ' 5.
            If value > 10 Or value < 0 Then
                MsgBox("La priorita' deve essere compresa tra 0 e 10")
                Exit Property
            End If
            _PrioritaDiStampa = value
        End Set
    End Property
    Dim _PrioritaDiStampa As Int32 = 5

    <Category("Righe"), Description("Se True il top della casella e' quello fissato sul controllo riga")> Property IntestazioneRighe() As Boolean


        Get
            Return _IntestazioneRighe
        End Get
        Set(ByVal value As Boolean)
            ' A non-empty ID forces False. The check runs only here, so setting ID afterwards does
            ' not clear a True that is already stored.
            If Not Me.ID = "" Then value = False
            _IntestazioneRighe = value
        End Set
    End Property
    Dim _IntestazioneRighe As Boolean = False

    <Description("Se True impedisce di spostare il controllo")> Property Bloccato() As Boolean
        Get
            Return _Bloccato
        End Get
        Set(ByVal value As Boolean)
            _Bloccato = value
        End Set
    End Property
    Dim _Bloccato As Boolean = False


    ''' <summary>
    ''' In the property grid this is edited through TestDesignProperty, whose drop-down always
    ''' returns a String.
    ''' </summary>
    <Browsable(True), Editor(GetType(TestDesignProperty), GetType(UITypeEditor))> Public Property Valore() As Object
        Get
            Return _Valore
        End Get
        Set(ByVal value As Object)
            _Valore = value
        End Set
    End Property
    Dim _Valore As Object
    ''' <summary>
    ''' MemberwiseClone is a shallow copy: the clone shares _Co, _Im, _Font, DbDitta and _Valore
    ''' with the original, so moving the clone moves the same control.
    ''' </summary>
    Public Function Clone() As RepProp
        Return MemberwiseClone()
    End Function

    <Description("Non stampa se il valore è =0")> Property NonStampoSeZero() As Boolean
        Get
            Return _NonStampoSeZero
        End Get
        Set(ByVal value As Boolean)
            _NonStampoSeZero = value
        End Set
    End Property
    ''' <summary>
    ''' Defaults to True.
    ''' </summary>
    Dim _NonStampoSeZero As Boolean = True
End Class
''' <summary>
''' Property-grid editor that shows a TextBox in a drop-down and returns its text as the new value.
''' </summary>
Public Class TestDesignProperty
    Inherits UITypeEditor
    Private edSvc As Object

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        ' The DropDown style makes the grid show an arrow button that opens EditValue.
        Return UITypeEditorEditStyle.DropDown

    End Function

    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        ' Create an instance of the UI editor.
        Dim ctrl As TextBox = New TextBox
        ' Get an IWindowsFormsEditoverbService object.
        edSvc = CType( _
            provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), _
            System.Windows.Forms.Design.IWindowsFormsEditorService)
        ' Nothing and DBNull start with empty text; any other value is converted with CType(value,
        ' String).
        If Not value Is Nothing And value IsNot System.DBNull.Value Then
            ctrl.Text = CType(value, String)
        Else
            ctrl.Text = ""
        End If
        ' DropDownControl returns only when the drop-down closes; the box's text then becomes the
        ' result.
        edSvc.DropDownControl(ctrl)
        value = ctrl.Text
        Return value
    End Function
    Private Sub ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        If edSvc IsNot Nothing Then edSvc.CloseDropDown()
    End Sub
End Class
End Namespace
