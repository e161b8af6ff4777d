''' <summary>
''' A help button control: a square icon (P1) with a caption label beside it, which opens an online
''' help page when either is clicked. The page name is zFileDaAprire if set, otherwise the parent
''' form's name, a dash and the control's name. All sizing happens in the Paint handler, so setting
''' zDimensione and resizing both force a repaint. A right-click can copy the page name to the
''' clipboard instead, and ModificaWord opens a local HTML copy of the page in an external editor
''' and waits for the editor to close.
''' </summary>
Public Class McHelp

    ''' <summary>
    ''' Stored as Integer but exposed as Varie.Dimensioni; the default Normale gives a 40-pixel
    ''' icon.
    ''' </summary>
    Private _Dimensioni As Integer = Varie.Dimensioni.Normale
    <System.ComponentModel.Category(".Mc")> _
        Public Property zDimensione() As Varie.Dimensioni
        Get
            Return _Dimensioni
        End Get
        Set(ByVal value As Varie.Dimensioni)
            _Dimensioni = value
            ' Repainting applies the new size at once, because the sizes are only computed in
            ' McHelp_Paint.
            Me.InvokePaint(Me, Nothing)
        End Set
    End Property

    Private _zCaption As String = "Clicca quì per istruzioni"

    <System.ComponentModel.Category(".Mc")> _
    Public Property zCaption() As String
        Get
            Return _zCaption
        End Get
        Set(ByVal value As String)
            _zCaption = value
        End Set
    End Property

    Private _zFileDaAprire As String = ""
    <System.ComponentModel.Category(".Mc")> _
    Public Property zFileDaAprire() As String
        Get
            Return _zFileDaAprire
        End Get
        Set(ByVal value As String)
            _zFileDaAprire = value
        End Set
    End Property

    Private Sub McHelp_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus

    End Sub

    Private Sub McHelp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TabStop = False
    End Sub

    '#######################################################
    'Cambio della dimensione del controllo
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub McHelp_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim nDimensione As Integer
        ' Maps the size to the icon side in pixels; for example, Piccolo gives a 30x30 icon, the
        ' label starts at x=25, and the control height becomes 30.
        Select Case zDimensione
            Case Varie.Dimensioni.MoltoPiccolo
                nDimensione = 20
                Label1.zDimensione = Varie.Dimensioni.MoltoPiccolo
            Case Varie.Dimensioni.Piccolo
                nDimensione = 30
                Label1.zDimensione = Varie.Dimensioni.Piccolo
            Case Varie.Dimensioni.Intermedio
                nDimensione = 35
                Label1.zDimensione = Varie.Dimensioni.Intermedio
            Case Varie.Dimensioni.Normale
                nDimensione = 40
                Label1.zDimensione = Varie.Dimensioni.Normale
            Case Varie.Dimensioni.Grande
                nDimensione = 60
                Label1.zDimensione = Varie.Dimensioni.Grande
            Case Else
                ' For an unlisted size with Width exactly 100, no message is shown and nDimensione
                ' stays 0, so the icon and the control height become 0.
                If Me.Width <> 100 Then
                    MsgBox("McHelp zDimensione errata")
                    nDimensione = 100
                End If
        End Select

        P1.Width = nDimensione
        P1.Height = nDimensione

        If zCaption <> "" Then
            ImpostaFont(Label1, New Font("Microsoft Sans Serif", 8.25!))
            ' The label overlaps the icon by 5 pixels and fills the remaining width.
            Label1.Left = nDimensione - 5
            Label1.Top = 0
            Label1.Width = Me.Width - nDimensione
            Label1.Height = Me.Height
            Label1.zText = zCaption
        End If
        ' Changing Height raises Resize, which repaints; the second pass sets the same height, so
        ' the cycle stops there.
        Me.Height = nDimensione

    End Sub

    Private Sub P1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P1.MouseClick
        ' Only a right-click with the stored setting equal to "SI" copies the name; any other
        ' click falls through to ApreHelp.
        If e.Button = Windows.Forms.MouseButtons.Right And GetSetting("TalreDor", "DaNoi", "DaNoi", "") = "SI" Then
            Dim zCopia As String = Me.ParentForm.Name & "-" & Me.Name
            If zFileDaAprire <> "" Then
                zCopia = zFileDaAprire
            End If
            ' Unlike ApreHelp, the default name gets no ".aspx" suffix, and "html" is replaced
            ' without its dot.
            zCopia = zCopia.Replace("html", "aspx")
            My.Computer.Clipboard.SetText(zCopia)
            MsgBox(zCopia)
            Exit Sub
        End If
        '
        ApreHelp()
    End Sub

    Private Sub McHelp_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.InvokePaint(Me, Nothing)
    End Sub

    Private Sub Label1_McClick() Handles Label1.McClick
        ApreHelp()
    End Sub

    Private Sub ApreHelp()
        ' For example, form "FrmA" and control "McHelp1" give "FrmA-McHelp1.aspx".
        Dim zCopia As String = Me.ParentForm.Name & "-" & Me.Name & ".aspx"
        If zFileDaAprire <> "" Then
            zCopia = zFileDaAprire
        End If
        ' ".html" is replaced before ".htm"; in the reverse order "x.html" would become "x.aspxl".
        zCopia = zCopia.Replace(".html", ".aspx")
        zCopia = zCopia.Replace(".htm", ".aspx")
        Utility.Util.ApriConSistema("http://help.example/manual/" & zCopia)
    End Sub

    Private Sub ModificaWord()
        Dim zDir As String = "C:\A33\Mc SqlServer\McHelp\"
        Dim zPath As String = Me.ParentForm.Name & "-" & Me.Name
        If zFileDaAprire <> "" Then
            zPath = zFileDaAprire
        End If
        ' The control stays disabled while the editor runs, and the loop blocks the UI thread,
        ' checking every 500 ms until the process exits.
        Me.Enabled = False
        If IO.File.Exists(zDir & "HTMLx\" & zPath & ".html") = False Then
            ' A missing page is first created as a copy of the Vuoto.html template.
            FileCopy(zDir & "HTMLx\Vuoto.html", zDir & "HTMLx\" & zPath & ".html")
            Application.DoEvents()
        End If
        Dim zProc As New Process()
        zProc.StartInfo.Arguments = zDir & "HTMLx\" & zPath & ".html"
        zProc.StartInfo.FileName = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Microsoft Expression\Web 4\ExpressionWeb.exe"

        zProc.Start()
        While zProc.HasExited = False
            System.Threading.Thread.Sleep(500)
        End While
        System.Threading.Thread.Sleep(1000)
        ' Leggo il file
        If InStr(IO.File.ReadAllText(zDir & "HTMLx\" & zPath & ".html"), "file:///") <> 0 Then
            MsgBox("Attenzione link con percorso")
        End If
        Application.DoEvents()
        Me.Enabled = True
    End Sub

End Class
