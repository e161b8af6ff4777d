Imports System.IO
Imports Utility.Util
Imports BrariZa.McMsgBox
Imports MdbSQL
Imports MdbSQL.MDB
Imports System.Management
Imports System.Threading
Imports BrariZa.TreeView
Imports System.Net.Mail
Imports System.Net

Public Class GeneralCls
    Implements IDisposable
    ''' <summary>
    ''' Shared by every instance: the logger is taken once from the utility module when the type is
    ''' first used.
    ''' </summary>
    Shared myLogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
    Public SiSQL As Boolean = False
    ''' <summary>
    ''' Only Verde and grigio have a Case in ImpostaTema, so Standard (99) leaves every colour as it
    ''' already is and does not restore earlier colours.
    ''' </summary>
    Public Enum Temi
        Verde = 0
        grigio = 1
        Standard = 99
    End Enum

#Region "IDisposable Support"
    ''' <summary>
    ''' Set on the first Dispose call, so any later call finds it True and skips the body.
    ''' </summary>
    Private disposedValue As Boolean ' Per rilevare chiamate ridondanti

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' Questo codice è aggiunto da Visual Basic per implementare in modo corretto il modello Disposable.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Non modificare questo codice. Inserire il codice di pulitura in Dispose(disposing As Boolean).
        Dispose(True)
    End Sub
#End Region

    ''' <summary>
    ''' Looks up processes by the current process name alone, so any program with the same
    ''' executable name counts. One match gives UBound 0 and returns False. Two matches give UBound
    ''' 1, meaning this process plus another, and return True.
    ''' </summary>
    Public Shared Function PrevInstance() As Boolean
        Dim ActiveInstances = Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)
        If UBound(ActiveInstances) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Watches tab changes on Sender. The Static index is kept per GeneralCls instance between
    ''' calls, starting at -1. Moving back to tab 0 from a later page, with more than one tab, asks
    ''' whether to discard changes. No restores the previous tab and returns 1. Yes returns 2. Every
    ''' other path returns the Integer default 0.
    ''' </summary>
    Public Function DocAperto(Sender As TabControl, Frm As Object) As Integer
        Static PagVisualiz As Long = -1
        ' The first call after the -1 state only records the current tab and asks nothing.
        If PagVisualiz = -1 Then
            PagVisualiz = Sender.SelectedIndex
        Else
            If Sender.SelectedIndex = 0 And PagVisualiz > 0 And Sender.TabCount > 1 Then
                If MsgBox("Si vuole chiudere senza salvare i dati inseriti o modificati", vbYesNo) = MsgBoxResult.No Then
                    Sender.SelectedIndex = PagVisualiz
                    DocAperto = 1
                Else
                    PagVisualiz = -1
                    DocAperto = 2
                End If
            End If
            ' Runs after either answer. After Yes the stored index becomes the current tab, not
            ' -1. After No it becomes the restored tab.
            PagVisualiz = Sender.SelectedIndex
        End If
    End Function

    ''' <summary>
    ''' The Process object only carries the file name; Utility.Util.ApriConSistema does the opening,
    ''' and this method never calls Start on proc.
    ''' </summary>
    Public Shared Sub VisitaUrl(Url)

        Dim proc As New Process
        With proc
            .StartInfo.UseShellExecute = True
            .StartInfo.FileName = Url
            Utility.Util.ApriConSistema(.StartInfo.FileName)
        End With

    End Sub

    ''' <summary>
    ''' Walks the whole control tree through late binding. Frm and Db are untyped, so every member
    ''' access here is resolved at run time. Controls are matched on their type name, ignoring case,
    ''' and each match receives Db. INFOLIC controls also get this GeneralCls instance. Every
    ''' control that has children is searched in turn, so controls nested in panels or tab pages are
    ''' reached too.
    ''' </summary>
    Public Sub SettaDbSuTuttiGliRt(Frm, Db)
        For i As Integer = 0 To Frm.Controls.Count - 1
            Dim MyObj = Frm.Controls(i)
            If MyObj.GetType.Name.ToUpper = "RTCOMBO" Or MyObj.GetType.Name.ToUpper = "RT" Or MyObj.GetType.Name.ToUpper = "GRIGLIARIGHE" _
                Or MyObj.GetType.Name.ToUpper = "GRIGLIAX" Or MyObj.GetType.Name.ToUpper = "INFOLIC" Then
                MyObj.db = Db
                If MyObj.GetType.Name.ToUpper = "INFOLIC" Then
                    MyObj.Ge = Me
                End If
            End If
            If MyObj.controls.count > 0 Then
                SettaDbSuTuttiGliRt(MyObj, Db)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears TabStop on every control in the tree, however deep. Db is only handed on to the
    ''' recursive calls.
    ''' </summary>
    Public Sub SettaTabStopFalse(Frm, Db)
        For i As Integer = 0 To Frm.Controls.Count - 1
            Dim MyObj = Frm.Controls(i)
            MyObj.tabstop = False
            If MyObj.controls.count > 0 Then
                SettaTabStopFalse(MyObj, Db)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Closes each control whose type name is GRIGLIARIGHE, anywhere in the tree. A message box
    ''' showing the type name comes first, so the user sees one prompt for each grid found.
    ''' </summary>
    Public Sub ChiudiGrigliaRighe(Frm)
        For i As Integer = 0 To Frm.Controls.Count - 1
            Dim MyObj = Frm.Controls(i)
            If MyObj.GetType.Name.ToUpper = "tabdati2".ToUpper Then

            End If
            If MyObj.GetType.Name.ToUpper = "grigliarighe".ToUpper Then
                MsgBox(MyObj.GetType.Name.ToUpper)
                MyObj.close()
            End If

            If MyObj.controls.count > 0 Then
                ChiudiGrigliaRighe(MyObj)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only TabPage, Panel and GroupBox controls are recoloured. Giving one an
    ''' AccessibleDescription of "0" keeps its own colour. Children are visited whether or not their
    ''' parent matched.
    ''' </summary>
    Public Sub ImpostaTema(Frm As Object, Tema As Temi)
        For i As Integer = 0 To Frm.Controls.Count - 1
            Dim MyObj = Frm.Controls(i)
            If (MyObj.GetType.Name.ToUpper = "TABPAGE" Or MyObj.GetType.Name.ToUpper = "PANEL" Or MyObj.GetType.Name.ToUpper = "GROUPBOX") _
                   And MyObj.accessibledescription <> "0" Then
                Select Case Tema
                    Case Temi.Verde
                        MyObj.backcolor = Color.LightSeaGreen
                    Case Temi.grigio
                        MyObj.backcolor = Color.LightSlateGray
                End Select
            End If
            If MyObj.controls.count > 0 Then
                ImpostaTema(MyObj, Tema)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Divides both sides of the image by Riduzione to make the thumbnail. For example, 4000x3000
    ''' with Riduzione 4 gives 1000x750; the Single results are rounded when converted to Integer.
    ''' Riduzione 0 gives an infinite size, and that conversion throws. The copy is saved as JPEG
    ''' with the Quality and Compression parameters taken from Qualita and Compressione.
    ''' </summary>
    Public Sub ImmagimeComprimiJPG(NomeOrig As String, NomeDest As String, Compressione As Integer, Qualita As Integer, Riduzione As Single)
        Dim OriginaleFoto As New Bitmap(NomeOrig)
        Dim ThumbVisual = OriginaleFoto.GetThumbnailImage(OriginaleFoto.Width / Riduzione, OriginaleFoto.Height / Riduzione, Nothing, Nothing)
        Dim OriginalePerVisualizCol As Bitmap = New Bitmap(ThumbVisual)
        Dim myImageCodecInfo = GetEncoder(Imaging.ImageFormat.Jpeg)
        Dim myEncoder = System.Drawing.Imaging.Encoder.Quality
        Dim myEncoder1 = System.Drawing.Imaging.Encoder.Compression
        Dim myEncoderParameters = New System.Drawing.Imaging.EncoderParameters(2)
        Dim myEncoderParameter = New System.Drawing.Imaging.EncoderParameter(myEncoder, Qualita)
        Dim myEncoderParameter1 = New System.Drawing.Imaging.EncoderParameter(myEncoder1, Compressione)
        myEncoderParameters.Param(0) = myEncoderParameter
        myEncoderParameters.Param(1) = myEncoderParameter1
        OriginalePerVisualizCol.Save(NomeDest, myImageCodecInfo, myEncoderParameters)
    End Sub

    ''' <summary>
    ''' Matches on FormatID against the list from ImageCodecInfo.GetImageDecoders. If no entry
    ''' carries the format's Guid it returns Nothing, and the Save call above then receives Nothing
    ''' as its codec.
    ''' </summary>
    Private Function GetEncoder(ByVal format As Imaging.ImageFormat) As Imaging.ImageCodecInfo

        Dim codecs As Imaging.ImageCodecInfo() = Imaging.ImageCodecInfo.GetImageDecoders()

        Dim codec As Imaging.ImageCodecInfo
        For Each codec In codecs
            If codec.FormatID = format.Guid Then
                Return codec
            End If
        Next codec
        Return Nothing

    End Function

    ''' <summary>
    ''' Builds one SQL condition, "field operator value " with a trailing space, so callers can join
    ''' pieces with AND. Integer and Decimal values are written with Format "G" and every comma is
    ''' turned into a dot. For example, 12.5D under a comma-decimal culture gives "Prezzo &gt;12.5
    ''' ". Note that no space is placed between the operator and a number. Double and Single are not
    ''' in the list and fall to the final branch, which returns Nothing.
    ''' </summary>
    Public Function Cw(ByVal NomeCampo As String, ByVal Operatore As String, ByVal Valore As Object) As String
        If TypeOf Valore Is Decimal Or TypeOf Valore Is Integer Or TypeOf Valore Is Long _
            Or TypeOf Valore Is System.Int16 Or TypeOf Valore Is System.Int32 Or TypeOf Valore Is System.Int64 Or TypeOf Valore Is System.Byte Then
            Return (NomeCampo & " " & Operatore & Format(Valore, "G") & " ").Replace(",", ".")

        ElseIf TypeOf Valore Is String Then
            ' Doubling each quote keeps the literal closed: O'Neil becomes 'O''Neil'.
            Valore = Valore.ToString.Replace("'", "''")
            Return NomeCampo + " " + Operatore + "'" + Valore + "'" + " "

        ElseIf TypeOf Valore Is Boolean Then
            ' True is written as -1 and False as 0, the Access boolean values. ConvValoreInStringa
            ' writes 1 for True instead.
            If Valore = True Then
                Return NomeCampo & " " & Operatore & "-1 "
            ElseIf Valore = False Then
                Return NomeCampo & " " & Operatore & "0 "
            End If

        ElseIf TypeOf Valore Is Date Then
            ' The date is written as year-month-day without zero padding: month 3, day 5 come out
            ' as "-3-5". Any time of day is dropped.
            Dim Mese As Integer = Valore.Month
            Dim Giorno As Integer = Valore.day
            Dim Anno As Integer = Valore.year
            Return NomeCampo & " " & Operatore & "'" & Anno & "-" & Mese & "-" & Giorno & "' "
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Same as the three-argument form with "=" as the operator.
    ''' </summary>
    Public Function Cw(ByVal NomeCampo As String, ByVal Valore As Object) As String
        Return Cw(NomeCampo, "=", Valore)
    End Function

    ''' <summary>
    ''' Returns the text before the first CR+LF pair. A lone LF does not end the line here. InStr
    ''' gives 0 for Nothing or text without CR+LF, so the input comes back unchanged.
    ''' </summary>
    Public Function MidFinoAcrlf(ByVal Str As String) As String
        Dim PrimoCrlf As Integer = InStr(Str, vbCrLf)
        If PrimoCrlf > 0 Then
            Return Mid(Str, 1, PrimoCrlf - 1)
        Else
            Return Str
        End If
    End Function

    ''' <summary>
    ''' Same fixed date that LicenzaScad and LeggeDataOraDaInternet fall back to when they fail.
    ''' </summary>
    Public Function Dt010180() As DateTime
        Return New Date(1980, 1, 1)
    End Function
    ''' <summary>
    ''' Looks up one value in the INIfile table by section and name. Both go through Cw, so quotes
    ''' in them are escaped. Defaultx is returned when the recordset reports NoMatch. The recordset
    ''' is disposed before returning on the normal path.
    ''' </summary>
    Public Function ReadINIfile(ByVal Db As Mdb, ByVal Sezione As String, ByVal Nome As String, Optional ByVal Defaultx As String = "") As String
        Dim ValoreConfig As String = Defaultx
        Dim Rs As New Recordset
        Dim strSQL As String = "select * from INIfile where " & Cw("Sezione", "=", Sezione) & " AND " & Cw("Nome", "=", Nome)
        Rs.Open(Db, strSQL)
        If Not Rs.NoMatch Then
            ValoreConfig = Rs.Field("Valore").Value
        End If
        Rs.Dispose()
        Return ValoreConfig
    End Function
    ''' <summary>
    ''' Unlike ReadINIfile, this scans a recordset the caller already opened, and compares with
    ''' CompareMethod.Text, so case is ignored. It returns on the first matching row, leaving the
    ''' caller's cursor on that row, or at EOF when nothing matched and Defaultx is returned.
    ''' </summary>
    Public Function ReadINIfileNew(ByVal Rs As Recordset, ByVal Sezione As String, ByVal Nome As String, Optional ByVal Defaultx As String = "") As String
        ReadINIfileNew = Defaultx
        Rs.MoveFirst()
        Do Until Rs.Eof = True Or Rs.RecordCount = 0
            If StrComp(Rs.Field("Sezione").Value, Sezione, CompareMethod.Text) = 0 Then
                If StrComp(Rs.Field("Nome").Value, Nome, CompareMethod.Text) = 0 Then
                    Return Rs.Field("Valore").Value
                End If
            End If
            Rs.MoveNext()
        Loop
    End Function

    ''' <summary>
    ''' Works as an upsert. A row is added only when no Sezione/Nome row exists; otherwise the first
    ''' row found gets the new Valore. The returned string is always empty, and recordset exceptions
    ''' are not caught here.
    ''' </summary>
    Public Function WriteINIfile(ByVal Db As Mdb, ByVal Sezione As String, ByVal Nome As String, ByVal Valore As String) As String
        Dim ErrX As String = ""
        Dim Rs As New Recordset
        Dim strSQL As String = "select * from INIfile where " & Cw("Sezione", "=", Sezione) & " AND " & Cw("Nome", "=", Nome)
        Rs.Open(Db, strSQL)
        If Rs.NoMatch Then
            Rs.AddNew()
            Rs.Field("Sezione").Value = Sezione
            Rs.Field("Nome").Value = Nome
        End If
        Rs.Field("Valore").Value = Valore
        Rs.Update()
        Rs.Dispose()
        Return ErrX
    End Function

#Region "Cartelle Fattue Elettroniche"

    ''' <summary>
    ''' Nothing returns False. An empty string returns True, because there is no character to
    ''' reject. Char.IsLetter also accepts accented and non-Latin letters.
    ''' </summary>
    Public Function isAlpha(ByVal s As String) As Boolean
        If s IsNot Nothing Then
            For Each c As Char In s
                If Not Char.IsLetter(c) Then
                    Return False
                End If
            Next
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Each of the folder helpers below follows this pattern. It appends a fixed subpath to the
    ''' company folder, creates it when EsisteCartella says it is missing (Directory.CreateDirectory
    ''' also creates missing parent folders), and returns the path either way.
    ''' </summary>
    Public Function CartFattElettrAttive(DittaCorrente As String) As String
        Dim CartellaFattelettr As String = DittaCorrente & "\FattureElettroniche\Attive"
        If Not EsisteCartella(CartellaFattelettr) Then
            Dim nuovacart As System.IO.DirectoryInfo
            nuovacart = System.IO.Directory.CreateDirectory(CartellaFattelettr)
        End If
        Return CartellaFattelettr
    End Function
    ''' <summary>
    ''' Sits under the Attive folder, which CreateDirectory creates too if absent.
    ''' </summary>
    Public Function CartFattElettrAttiveInviate(DittaCorrente As String) As String
        Dim CartellaFattelettr As String = DittaCorrente & "\FattureElettroniche\Attive\Inviate"
        If Not EsisteCartella(CartellaFattelettr) Then
            Dim nuovacart As System.IO.DirectoryInfo
            nuovacart = System.IO.Directory.CreateDirectory(CartellaFattelettr)
        End If
        Return CartellaFattelettr
    End Function
    ''' <summary>
    ''' Same pattern for the Passive branch.
    ''' </summary>
    Public Function CartFattElettrPassive(DittaCorrente As String) As String
        Dim CartellaFattelettr As String = DittaCorrente & "\FattureElettroniche\Passive"
        If Not EsisteCartella(CartellaFattelettr) Then
            Dim nuovacart As System.IO.DirectoryInfo
            nuovacart = System.IO.Directory.CreateDirectory(CartellaFattelettr)
        End If
        Return CartellaFattelettr
    End Function
    ''' <summary>
    ''' Nested under Passive, created together with it when needed.
    ''' </summary>
    Public Function CartFattElettrPassiveContabilizzate(DittaCorrente As String) As String
        Dim CartellaFattelettr As String = DittaCorrente & "\FattureElettroniche\Passive\Contabilizzate"
        If Not EsisteCartella(CartellaFattelettr) Then
            Dim nuovacart As System.IO.DirectoryInfo
            nuovacart = System.IO.Directory.CreateDirectory(CartellaFattelettr)
        End If
        Return CartellaFattelettr
    End Function
    ''' <summary>
    ''' Nested under Attive, created together with it when needed.
    ''' </summary>
    Public Function CartFattElettrAttiveContabilizzate(DittaCorrente As String) As String
        Dim CartellaFattelettr As String = DittaCorrente & "\FattureElettroniche\Attive\Contabilizzate"
        If Not EsisteCartella(CartellaFattelettr) Then
            Dim nuovacart As System.IO.DirectoryInfo
            nuovacart = System.IO.Directory.CreateDirectory(CartellaFattelettr)
        End If
        Return CartellaFattelettr
    End Function
    ''' <summary>
    ''' Nested under Attive, created together with it when needed.
    ''' </summary>
    Public Function CartFattElettrAttiveRicevuteConsegna(DittaCorrente As String) As String
        Dim CartellaFattelettr As String = DittaCorrente & "\FattureElettroniche\Attive\RicevuteConsegna"
        If Not EsisteCartella(CartellaFattelettr) Then
            Dim nuovacart As System.IO.DirectoryInfo
            nuovacart = System.IO.Directory.CreateDirectory(CartellaFattelettr)
        End If
        Return CartellaFattelettr
    End Function

    ''' <summary>
    ''' Shares the FattureElettroniche root with the invoice folders above.
    ''' </summary>
    Public Function CartCorrispettiviXml(DittaCorrente As String) As String
        Dim CartellaFattelettr As String = DittaCorrente & "\FattureElettroniche\CorrispettiviXml"
        If Not EsisteCartella(CartellaFattelettr) Then
            Dim nuovacart As System.IO.DirectoryInfo
            nuovacart = System.IO.Directory.CreateDirectory(CartellaFattelettr)
        End If
        Return CartellaFattelettr
    End Function
#End Region

    ''' <summary>
    ''' Builds dd/MM/yy. Format with "00" keeps all four digits of the year, so Mid from position 3
    ''' takes the last two: day 7 of month 3 in 1999 gives "07/03/99".
    ''' </summary>
    Public Function DtToString(ByVal Dt As DateTime) As String
        Return Format(Dt.Day, "00") & "/" & Format(Dt.Month, "00") & "/" & Mid(Format(Dt.Year, "00"), 3, 2)
    End Function
    ''' <summary>
    ''' GetSetting reads the per-user VB program settings. Only the exact uppercase text "SI" counts
    ''' as True; a missing value gives "".
    ''' </summary>
    Public Function DaNoi() As Boolean
        Dim Daconn As String = GetSetting("TalreDor", "DaNoi", "DaNoi", "")
        If Daconn = "SI" Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Same rule as DaNoi, read from the Cloud key; CopiaRipristina uses it to choose the form.
    ''' </summary>
    Public Function DaNoiCloud() As Boolean
        Dim Daconn As String = GetSetting("TalreDor", "DaNoi", "Cloud", "")
        If Daconn = "SI" Then Return True
        Return False
    End Function


    ''' <summary>
    ''' Validates the check letter of a 16-character code. Positions 1, 3, 5 and so on (even
    ''' indices) are weighted with ArraydispP, and the others with ArraydispD. The sum modulo 26
    ''' picks a letter that must equal the 16th character. The order of the early checks matters. An
    ''' optional empty code passes. Any space fails before the message step, so no message is shown
    ''' for it. Any other length fails, with a message when Segnalo is non-zero.
    ''' </summary>
    Public Function CheckCodiceFiscale(codicefiscale As String, ByVal Segnalo As Integer, Optional CaptionSegnalo As String = "CODICE FISCALE", Optional Obbligatorio As Boolean = True) As Boolean
        Dim ArraydispD As Object
        Dim ArraydispP As Object
        ArraydispD = {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25}
        ArraydispP = {1, 0, 5, 7, 9, 13, 15, 17, 19, 21, 2, 4, 18, 20, 11, 3, 6, 8, 12, 14, 16, 10, 22, 25, 24, 23}
        Dim vdd As Integer, vpd As Integer
        Dim Elementi(0 To 15) As String
        Dim conta As Long

        If Not Obbligatorio And codicefiscale = "" Then
            Return True
        End If

        If codicefiscale.Contains(" ") Then
            Return False
        End If

        CheckCodiceFiscale = False

        If codicefiscale <> "" Then
            If Len(codicefiscale) = 16 Then
                ' Uppercasing first lets lowercase input reach the same letter positions as
                ' uppercase.
                codicefiscale = UCase(codicefiscale)
                For vdd = 0 To 14
                    Elementi(vdd) = Mid(codicefiscale, vdd + 1, 1)
                Next vdd

                conta = 0
                For Indice As Integer = 0 To 14
                    Dim Carattere As String = Elementi(Indice)

                    ' A digit is first replaced by the letter at the same rank, so '3' becomes
                    ' 'D'. The next lookup then finds 'D' at position 4 and indexes the tables at
                    ' 3. A character outside A–Z and 0–9 gets position 0, and the index -1 throws.
                    vpd = InStr(1, "0123456789", Carattere, CompareMethod.Binary)
                    If vpd > 0 Then
                        Carattere = Mid("ABCDEFGHIJKLMNOPQRSTUVWXYZ", vpd, 1)
                    End If

                    vpd = InStr(1, "ABCDEFGHIJKLMNOPQRSTUVWXYZ", Carattere, CompareMethod.Text)
                    If Indice Mod 2 = 0 Then
                        vpd = ArraydispP(vpd - 1)
                    Else
                        vpd = ArraydispD(vpd - 1)
                    End If

                    conta += vpd
                Next
                ' Adding 1 turns the 0-based remainder into Mid's 1-based position: remainder 0
                ' means 'A', 25 means 'Z'.
                vpd = conta Mod 26 + 1
                If Mid("ABCDEFGHIJKLMNOPQRSTUVWXYZ", vpd, 1) = Right(codicefiscale, 1) Then
                    CheckCodiceFiscale = True
                End If
            End If
        End If
        ' Segnalo is an Integer ANDed with a Boolean. Any non-zero Segnalo combined with a failed
        ' check (Not False = -1) gives a non-zero result, so the message is shown.
        If Segnalo And Not CheckCodiceFiscale Then
            MsgBox(CaptionSegnalo & " ERRATO", , "")
        End If
        Return CheckCodiceFiscale
    End Function

    ''' <summary>
    ''' Applies the 11-digit check: digits in odd positions are summed, and digits in even positions
    ''' are doubled with their two digits added. The last digit must be (10 - sum mod 10) mod 10.
    ''' For example, with 1234567890x the odd digits give 25 and the doubled even ones give
    ''' 4+8+3+7+0 = 22. The total is 47, so x must be 3.
    ''' </summary>
    Public Function CheckPartitaIva(Piva As String, ByVal Segnalo As Integer, Optional CaptionSegnalo As String = "PARTITA IVA", Optional Obbligatorio As Boolean = True) As Boolean
        Dim vdd As Integer, vpd As Integer
        Dim PrimoNumPerControllo%

        If Not Obbligatorio And Piva = "" Then
            Return True
        End If

        vdd = 1
        CheckPartitaIva = False
        If Len(Piva) <> 11 Or Not IsNumeric(Piva) Then
            CheckPartitaIva = False
        Else
            vpd = 0
            Do While vdd < 11
                ' Mid returns a one-character string that late binding converts to a number before
                ' adding.
                PrimoNumPerControllo = PrimoNumPerControllo + Mid(Piva, vdd, 1)
                vdd = vdd + 2
            Loop
            vdd = 2
            Do While vdd < 11
                vpd = Mid(Piva, vdd, 1) * 2
                PrimoNumPerControllo = PrimoNumPerControllo + (vpd \ 10) + (vpd Mod 10)
                vdd = vdd + 2
            Loop
            vpd = PrimoNumPerControllo
            ' And binds tighter than Or. When the remainder is 0, 10 - 0 gives "10", which can
            ' never equal one character, so that case needs its own test for a final "0".
            If vpd Mod 10 = 0 And Mid(Piva, 11, 1) = "0" Or CStr(10 - (vpd Mod 10)) = Mid(Piva, 11, 1) Then
                CheckPartitaIva = True
            End If
        End If

        If Segnalo And Not CheckPartitaIva Then
            MsgBox(CaptionSegnalo & " ERRATA", , "")
        End If

        Return CheckPartitaIva

    End Function

    ''' <summary>
    ''' Passes if the value is a valid codice fiscale or a valid partita IVA. Both inner checks get
    ''' Segnalo False, so at most one message appears, using this caption. With Obbligatorio False,
    ''' an empty value already passes the first check.
    ''' </summary>
    Public Function CheckPivaOppureCodFisc(PivaOppureCF As String, ByVal Segnalo As Integer, Optional CaptionSegnalo As String = "PARTITA IVA o CODICE FISCALE", Optional Obbligatorio As Boolean = True) As Boolean
        Dim Ris As Boolean = True
        If Not CheckCodiceFiscale(PivaOppureCF, False, "", Obbligatorio) AndAlso Not CheckPartitaIva(PivaOppureCF, False, "", Obbligatorio) Then
            Ris = False
        End If
        If Segnalo And Not Ris Then
            MsgBox(CaptionSegnalo & " ERRATO", , "")
        End If
        Return Ris
    End Function

    ''' <summary>
    ''' The Long becomes its decimal text before padding, so a sign counts in the length: 42 with 5
    ''' gives "00042", and -5 with 4 gives "00-5". Text longer than Lung shows a message and returns
    ''' "err" instead of the number.
    ''' </summary>
    Public Function RiempieDiZeriSx(ByVal Valore As Long, ByVal Lung As Integer) As String
        Dim Sval As String = Valore
        Dim ValZeri As Integer = Lung - Len(Sval)
        If ValZeri < 0 Then
            MsgBox("RiempieDiZeriSx " & vbCrLf & "valore " & Sval & " lung." & Lung & " errato")
            Return "err"
        End If
        Dim Zeri As String
        If ValZeri > 0 Then
            Zeri = New String("0", ValZeri)
        Else
            Zeri = ""
        End If
        Return Zeri & Sval
    End Function
    ''' <summary>
    ''' Pads on the right to Lung characters. Longer text returns "err" after a message, unless
    ''' truncation is asked for; then it is cut to Lung, so "ABCDE" with 3 gives "ABC". Nothing
    ''' counts as length 0 and comes back as Lung spaces.
    ''' </summary>
    Public Function RiempieDiSpaziDxNew(ByVal Valore As String, ByVal Lung As Integer, Optional ByVal TroncoSeStringaPiuLunga As Boolean = False) As String
        Dim Sval As String = Valore
        Dim ValSpazi As Integer = Lung - Len(Sval)
        If ValSpazi < 0 Then
            If Not TroncoSeStringaPiuLunga Then
                MsgBox("RiempieDiSpaziDxNew " & vbCrLf & "valore " & Sval & " lung." & Lung & " errato")
                Return "err"
            Else
                ' ValSpazi stays negative after the cut, so the step below adds no spaces.
                Sval = Sval.Substring(0, Lung)
            End If
        End If
        Dim Spazi As String
        If ValSpazi > 0 Then
            Spazi = New String(" ", ValSpazi)
        Else
            Spazi = ""
        End If
        Return Sval & Spazi
    End Function
    ''' <summary>
    ''' Same rules as RiempieDiSpaziDxNew, but the spaces go on the left, right-aligning the text.
    ''' </summary>
    Public Function RiempieDiSpaziSxNew(ByVal Valore As String, ByVal Lung As Integer, Optional ByVal TroncoSeStringaPiuLunga As Boolean = False) As String
        Dim Sval As String = Valore
        Dim ValSpazi As Integer = Lung - Len(Sval)
        If ValSpazi < 0 Then
            If Not TroncoSeStringaPiuLunga Then
                MsgBox("RiempieDiSpaziDxNew " & vbCrLf & "valore " & Sval & " lung." & Lung & " errato")
                Return "err"
            Else
                Sval = Sval.Substring(0, Lung)
            End If
        End If
        Dim Spazi As String
        If ValSpazi > 0 Then
            Spazi = New String(" ", ValSpazi)
        Else
            Spazi = ""
        End If
        Return Spazi & Sval
    End Function

    ''' <summary>
    ''' Builds the message form with a single OK button and makes no further call on it here. Any
    ''' offsets are passed straight to the FrmMcMsgBox constructor.
    ''' </summary>
    Public Sub McMsgbox(ByVal Caption As String, M As Form, Optional ByVal Xspost As Integer = 0, Optional ByVal Yspost As Integer = 0)
        Dim x = New BrariZa.McMsgBox.FrmMcMsgBox(Caption, M, {"OK"}, Xspost, Yspost)
    End Sub

    ''' <summary>
    ''' The result is read from Bottone.Numero as soon as the constructor returns; nothing else is
    ''' called on the form in between.
    ''' </summary>
    Public Function McMsgbox(ByVal Caption As String, M As Form, Pulsanti() As String, Optional ByVal Xspost As Integer = 0, Optional ByVal Yspost As Integer = 0) As Integer
        Dim x As New BrariZa.McMsgBox.FrmMcMsgBox(Caption, M, Pulsanti, Xspost, Yspost)
        Return x.Bottone.Numero
    End Function

    ''' <summary>
    ''' When no folder is given, it starts in the folder of NomeFile. The filter admits only the one
    ''' extension. Both branches return the chosen full path, or "" when the dialog is not confirmed
    ''' with OK.
    ''' </summary>
    Public Function SfogliaFile(Cartella As String, NomeFile As String, Estensione As String, Apri As Boolean, Optional Title As String = "") As String
        If Cartella = "" And NomeFile <> "" Then
            Cartella = IO.Path.GetDirectoryName(NomeFile)
        End If
        If Apri Then
            Dim DlgApri As New OpenFileDialog
            DlgApri.Filter = "(*." & Estensione & ")|*." & Estensione & ""
            DlgApri.InitialDirectory = Cartella
            DlgApri.FileName = NomeFile
            If Title <> "" Then DlgApri.Title = Title
            If DlgApri.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Return DlgApri.FileName
            Else
                Return ""
            End If
        Else
            Dim DlgSalva As New SaveFileDialog
            DlgSalva.Filter = "(*." & Estensione & ")|*." & Estensione & ""
            DlgSalva.InitialDirectory = Cartella
            DlgSalva.FileName = NomeFile
            ' The save dialog asks before replacing an existing file, so callers receive only
            ' confirmed overwrites.
            DlgSalva.OverwritePrompt = True
            If Title <> "" Then DlgSalva.Title = Title
            If DlgSalva.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Return DlgSalva.FileName
            Else
                Return ""
            End If
        End If
    End Function
    ''' <summary>
    ''' An empty or malformed path makes the FileInfo constructor throw, and that is reported as
    ''' False, the same as a missing file.
    ''' </summary>
    Public Function EsisteFile(ByVal NomeFile As String) As Boolean
        Try
            Dim FInfo As New IO.FileInfo(NomeFile)
            Return FInfo.Exists
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same rule as EsisteFile: a path the DirectoryInfo constructor rejects counts as missing, so
    ''' the folder helpers above will then try to create it.
    ''' </summary>
    Public Function EsisteCartella(ByVal NomeCartella As String) As Boolean
        Try
            Dim CartInfo As New IO.DirectoryInfo(NomeCartella)
            Return CartInfo.Exists
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The "new folder" button is hidden, so only existing folders can be picked. Cancel gives "".
    ''' </summary>
    Public Function SfogliaCartelle(Cartella As String, Optional Description As String = "") As String
        Dim Apri As New FolderBrowserDialog
        Apri.SelectedPath = Cartella
        Apri.ShowNewFolderButton = False
        Apri.Description = Description
        If Apri.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Return Apri.SelectedPath
        Else
            Return ""
        End If
    End Function


    ''' <summary>
    ''' Same steps as VisitaUrl, but any exception from ApriConSistema ends in an information
    ''' message naming the file instead of reaching the caller.
    ''' </summary>
    Public Shared Sub Execute(NomeFile As String)
        Dim FileName As String = NomeFile
        Try
            Dim proc As New Process
            With proc
                .StartInfo.UseShellExecute = True
                .StartInfo.FileName = FileName
                Utility.Util.ApriConSistema(.StartInfo.FileName)
            End With
        Catch ex As Exception
            MsgBox("Impossibile trovare " & FileName, MsgBoxStyle.Information, "TalreDor")
        End Try
    End Sub

    ''' <summary>
    ''' One window per GeneralCls instance; Attendere opens or closes it depending on its current
    ''' state.
    ''' </summary>
    Dim FinestraAttendere As FrmAttendere
    ''' <summary>
    ''' Opens the "Attendere..." window, and closes it at the next call. It opens on the caller's
    ''' thread, painted once: libgdiplus (Mono) takes fonts and text from one thread at a time, and a
    ''' window painting on a thread of its own beside the caller's forms ended the process.
    ''' </summary>
    Public Sub Attendere()
        ' With the setting "NO" the call does nothing at all, including closing. A window opened
        ' before the setting changed therefore stays open.
        If GetSetting("TalreDor", "Avanzamento", "Avanzamento", "SI") = "NO" Then Exit Sub
        ' IsDisposed covers a window that was closed by the previous call or by the user; a form
        ' shown with Show is disposed on Close, so a new one is built.
        If FinestraAttendere Is Nothing OrElse FinestraAttendere.IsDisposed Then
            OpenForm()
        Else
            FinestraAttendere.Close()
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub OpenForm()
        FinestraAttendere = New FrmAttendere
        FinestraAttendere.StartPosition = FormStartPosition.Manual
        FinestraAttendere.Top = My.Computer.Screen.Bounds.Height - (My.Computer.Screen.Bounds.Height / 2) - (FinestraAttendere.Height / 2) + (My.Computer.Screen.Bounds.Height * 30 / 100)
        FinestraAttendere.Left = My.Computer.Screen.Bounds.Width - (My.Computer.Screen.Bounds.Width / 2) - (FinestraAttendere.Width / 2)
        FinestraAttendere.Show()
        ' Refresh paints at once, because the caller's thread carries on with its work right after
        ' and will not pump messages for a while.
        FinestraAttendere.Refresh()
    End Sub

    ''' <summary>
    ''' Only reads the value GeneraSnHdSuRegConf saved. It gives "" until that has run, and
    ''' LicenzaValida and LicenzaLeggeTipo both depend on it.
    ''' </summary>
    Public Function GeneraSnHd() As String
        Return GetSetting("TalreDor", "SnHd", "SnHd", "")
    End Function
    ''' <summary>
    ''' Derives a machine value and stores it in the registry key that GeneraSnHd reads. The board
    ''' serial, processor id, volume serial and user are joined with "/". Their bytes are summed,
    ''' and the sum is divided by 10 until it is at most 9999. It is then right-padded with zeros to
    ''' four characters, and "98" is appended. A sum of 123456 becomes 1234 and is stored as
    ''' "123498"; a sum of 57 is stored as "570098".
    ''' </summary>
    Public Function GeneraSnHdSuRegConf() As String ' Va sulla regconf
        Try

            Dim mac As String = GetMACAddress()
            Dim serialnum As String = SystemSerialNumber()
            Dim cpu As String = CpuId()
            Dim vol As String = SnHd()

            Dim utente As String = Environment.UserName

            Dim sessione As String = System.Environment.GetEnvironmentVariable("SESSIONNAME")
            If IsNothing(sessione) = False Then sessione = sessione.ToUpper

            ' Only Remote Desktop sessions put the real user name into the value. Every local
            ' session uses the same fixed "a", so different local users on one machine get the
            ' same result. A missing SESSIONNAME also takes the fixed branch.
            If UCase(Mid(sessione, 1, 3)) = "RDP" Then
                utente = My.User.Name
            Else
                utente = "a"
            End If

            Dim i As Integer = 0

            ' Only the serial, processor and volume values and the user enter the sum; the MAC
            ' address read above is not part of this string.
            For Each element As Byte In (serialnum & "/" & cpu & "/" & vol & "/" & utente).ToBytes
                i += element
            Next

            Do While i > 9999
                i = Int(i / 10)
            Loop

            Dim val As String = i.ToString.PadRight(4, "0") & "98"
            SaveSetting("TalreDor", "SnHd", "SnHd", val)

        Catch ex As Exception
            MsgBox("GeneraSnHdSuRegConf:" & vbCrLf & ex.Message)
        End Try
        Return GeneraSnHdSuRegConf & "98"
    End Function

    ''' <summary>
    ''' Takes characters 10–15 of the key as three two-character groups joined with "/". Returning
    ''' that text as a Date makes the current culture decide which group is day, month and year. If
    ''' the conversion fails, On Error jumps to the fixed fallback date, which every later expiry
    ''' test treats as long past.
    ''' </summary>
    Public Function LicenzaScad(ByVal NLicenza As String) As Date
        On Error GoTo DataErrata
        Return (Mid(NLicenza, 10, 2) & "/" & Mid(NLicenza, 12, 2) & "/" & Mid(NLicenza, 14, 2))
DataErrata:
        Return New Date(1980, 1, 1)
    End Function


    ''' <summary>
    ''' Takes the current date from the Date header of a public web server's reply, parsed as UTC,
    ''' with a 5-second timeout. Any WebException, including an unreachable host, returns the local
    ''' clock instead. A missing or malformed header makes ParseExact throw, and that exception is
    ''' not caught here.
    ''' </summary>
    Public Function PrendiDataDaInternet() As DateTime
        Try
            Dim request As WebRequest = WebRequest.Create("http://www.google.com")
            request.Timeout = 5000
            Using response As WebResponse = request.GetResponse()
                Return DateTime.ParseExact(response.Headers("date"), "ddd, dd MMM yyyy HH:mm:ss 'GMT'", System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, System.Globalization.DateTimeStyles.AssumeUniversal)
            End Using
        Catch ex As TimeoutException
            Throw New Exception("Impossibile leggere la data: timeout scaduto", ex)
        Catch ex As WebException
            Return Date.Now
        End Try
    End Function



    ''' <summary>
    ''' The numeric values are what ConverteTipoLic switches on. Every alias below shares the value
    ''' of the member it equals, so it behaves exactly like that member everywhere in this class.
    ''' </summary>
    Enum TipiLic
        Standard = 100
        Silver = 110
        Gold = 120
        Full = 130
        PDF = 2
        COMPENSI = 3
        ARCDOC = 4
        CESPITI = 5
        FATTURAPA = 10
        FATTURAPARINN = 11
        SERVER = 90
        GRATIS = 89
        DIDATTICO = 50
        LIQIVA = 15
        ComunicazioniAE = 16
        AGENTI = 6
        WinRiba = 7
        CentriDiCosto = 9
        Ricon = 12
        FattureXML = 20

        ' Altri nomi dei tipi sopra, come li chiamano le funzioni (il messaggio accanto alla
        ' chiamata dice quale licenza chiede).
        ' Un pacchetto STANDARD, SILVER, GOLD o FULL (LicenzaValida(Standard) li accetta tutti).
        Micro = Standard
        GestioneAziende = Standard
        FatturazioneFatture = Standard
        FatturazioneDdt = Standard
        ContabilitaFul = Standard
        Coge = Standard
        contabilità = Standard
        LiceneaCoge = Standard
        LicenzaPrima = Standard
        LicenzaNesima = Standard
        software_box = Standard
        QualsiasiLicenza = Standard
        Limitata = Standard
        Bronze = Standard
        Professional = Standard
        nProfessional = Standard
        nSemiEnterprise = Standard
        Azienda = Standard
        OnlyTest = Standard
        GDR = Standard
        Scheda = Standard
        LiteIva = Standard
        FullIva = Standard
        PIAN2 = Standard
        PIAN4 = Standard
        PIAN6 = Standard
        Fatture = Standard
        FattureMov = Standard
        ' Limite di inserimento senza licenza (SegnalaOltre100Articoli: "Per inserire nuove operazioni").
        HM = Standard
        Rel4 = Standard
        StampaRegistri = Standard
        gTLS_N_MovContabili = Standard
        WinCoge_prec100 = Standard
        GM_RIAL = Standard
        Acq_Ven = Standard
        livello100 = Standard
        livello110 = Silver
        liOrdSettimanaliOverMX = Silver  ' "licenza SILVER o FULL"
        livello120 = Gold
        ePRODUZIONE = Gold               ' "licenza GOLD o FULL"
        ClienteBusiness = Gold           ' "licenza GOLD o superiore"
        nFull = Full
        Platinum = Full
        PacchettoFull = Full
        TuttoIncluso = Full
        ' Licenza opzionale XPdf (A2): esportazioni pdf/excel/csv senza limiti.
        XPDF = PDF
        PdfXtremeLic_Or_FullLic = PDF
        Demo = PDF
        EsportaSuExcel = PDF
        MedicoCentro = PDF
        liLavoroBasic = PDF
        Premium = PDF
        SoloStampePdf = PDF
        TipoPRO = PDF
        uMpuWebReport = PDF
        base = PDF
        ' A3: certificazione dei compensi / CU certificazione unica.
        A3 = COMPENSI
        A3CU = COMPENSI
        nCertificazioneUnica = COMPENSI
        CertifCompensi = COMPENSI
        CespitiAmmortizzabili = CESPITI  ' A5
        Tkt_Agenti = AGENTI              ' A6
        RIBA = WinRiba                   ' A7
        livello9 = CentriDiCosto         ' A9
        Commesse = CentriDiCosto
        ArRiconc = Ricon                 ' AR Riconciliazione
        Opzionale1 = LIQIVA              ' B1 Comunicazione liquidazioni iva
        Opzionale2 = ComunicazioniAE     ' B2 ComunicazioniAE
        ComunFatture = ComunicazioniAE
        ComunicazioneLiquidazioniIva = ComunicazioniAE
        ' B4 FattureXml: emissione e importazione delle fatture elettroniche.
        FattElettron_Emissione_1_2_3_4_pa = FattureXML
        FattElettron_Emissione_da5a30_PA = FattureXML
        FattElettron_Emissione_Oltre30_PA = FattureXML
        Fatture100Art = FattureXML
        immsina = FattureXML
        ' Righe con numero di lotto: nessun tipo di chiave la apre.
        EsecuzProgrammate = 99
    End Enum

    ''' <summary>
    ''' Checks one key string against one type. It reads the stored machine value, then runs a
    ''' fixed-list check, the structure checks (check digit, machine part, type code, checksum) and
    ''' the server binding, and finally the expiry. Any failed step returns False at once. The
    ''' hardware functions are never called here; only the value GeneraSnHd returns is used.
    ''' </summary>
    Public Function LicenzaValida(ByVal NLicenza As String, ByVal TipoL As TipiLic) As Boolean
        Dim Sn As String = GeneraSnHd()
        ' A key carrying DD at positions 7–8 is checked as a teaching key, whatever type the
        ' caller asked for. The machine part it must carry then becomes the fixed "99999".
        If Mid(NLicenza, 7, 2) = "DD" Then TipoL = TipiLic.DIDATTICO

        Dim Tipo As String = ConverteTipoLic(TipoL)

        ' Only the first five characters of the stored value are compared; they must match
        ' positions 18–22 of the key.
        Sn = Mid(Sn, 1, 5)
        If TipoL = TipiLic.DIDATTICO Then
            Sn = "99999"
        End If

        ' A key with "X" in position 2 takes a separate path. The registry keeps a day, month and
        ' year, each offset by 100. The first call finds nothing (0 - 100 < 0), records today and
        ' passes. Later calls pass until DateDiff counts more than three month boundaries since
        ' that day. DateDiff counts boundaries crossed, not whole months, so a start on the 31st
        ' fails on the 1st four months on. This path skips every check below, expiry included.
        If Mid(NLicenza, 2, 1) = "X" Then
            Dim gg% = CInt(GetSetting("TalreDor", "ArcDoc", "VolPeD", "0")) - 100
            Dim mm% = CInt(GetSetting("TalreDor", "ArcDoc", "VolPeM", 0)) - 100
            Dim aa% = CInt(GetSetting("TalreDor", "ArcDoc", "VolPeY", 0)) - 100

            If gg < 0 Then
                SaveSetting("TalreDor", "ArcDoc", "VolPeD", (Now.Day + 100).ToString)
                SaveSetting("TalreDor", "ArcDoc", "VolPeM", (Now.Month + 100).ToString)
                SaveSetting("TalreDor", "ArcDoc", "VolPeY", (Now.Year + 100).ToString)
                Return True
            End If

            Dim data As New Date(aa, mm, gg)

            If DateDiff(DateInterval.Month, data, Now) > 3 Then
                Return False
            Else
                Return True
            End If
        End If


        If Tipo = "XX" Then
            MsgBox("Licenza: Manca tipo", , "LicenzaValida")
        End If

        LicenzaValida = False

        ' A listed key is refused outright. The keys with a cutoff are refused once the date from
        ' PrendiDataDaInternet passes that cutoff, which DateValue parses in the current culture's
        ' order. Until then they fall through to the normal checks.
        Select Case NLicenza

            Case "801174A100803183926209", "703290M300303252927299", "209020M301501253929069", "101810M361212242924729", "001810M361212242422279"
                Return False


            Case "106694M181803244226929", "706694M181803243926879", "802077M501908243326489", "002077M501908243230499", _
                "501810M361212242624549", "401813M361212242524499"
                Return False

            Case "609119M701112243919519", "008404M701608273626249"
                Return False


            Case "801848M743112253826409"
                If PrendiDataDaInternet() > DateValue("30/04/25") Then
                    Return False
                End If

            Case "801845M543112254816909"
                If PrendiDataDaInternet() > DateValue("30/04/25") Then
                    Return False
                End If

            Case "903652M792802232024429"
                If PrendiDataDaInternet() > DateValue("01/04/23") Then
                    Return False
                End If

            Case "901848M743112254516909"
                If PrendiDataDaInternet() > DateValue("06/06/25") Then
                    Return False
                End If

            Case "208631M563005253420489"
                Return False

        End Select




        If Environment.MachineName = "PC-SVILUPPO.example" And Sn = "284098" Then
            Return False
        End If

        If NLicenza = "" Then
            Return False
        End If

        ' Non-server keys must pass all of these checks. Position 1 must equal RestNumeroControllo
        ' of the rest of the key. Positions 18–22 must equal the machine part. Positions 7–8 must
        ' carry the type code, and a Standard request (M1) also accepts A1. Positions 16–17 must
        ' equal CheckLic of positions 2–15 plus 18–20.
        If TipoL <> TipiLic.SERVER Then
            ' Read before the checks below, on every call, even for keys that never need it.
            Dim LicServer As String = LicenzaLeggeTipo(TipiLic.SERVER)
            If RestNumeroControllo(Mid(NLicenza, 2, 100)) <> Val(Mid(NLicenza, 1, 1)) Then
                Return False
            End If

            If Mid(NLicenza, 18, 5) <> Sn Then Return False

            If Tipo = "M1" Then
                If Mid(NLicenza, 7, 2) <> Tipo And Mid(NLicenza, 7, 2) <> "A1" Then Return False
            Else
                If Mid(NLicenza, 7, 2) <> Tipo Then Return False
            End If

            If CheckLic(Mid(NLicenza, 2, 14) & Mid(NLicenza, 18, 3)) <> Mid(NLicenza, 16, 2) Then Return False

            ' A non-zero ninth character binds the key to the stored server key. That server key
            ' must not be expired by the internet date and must carry the same ninth character.
            ' When no server key is stored, the inner test always fails, so any such key is
            ' refused.
            If Mid(NLicenza, 9, 1) <> "0" Then
                If LicServer <> "" Then
                    If PrendiDataDaInternet() > LicenzaScad(LicServer) Then
                        MsgBox("Licenza SERVER scaduta il " & LicenzaScad(LicServer).ToShortDateString)
                        Return False
                    End If
                    If Mid(LicServer, 9, 1) <> Mid(NLicenza, 9, 1) Then
                        Return False
                    End If
                Else
                    If Mid(NLicenza, 9, 1) <> "0" Then
                        Return False
                    End If
                End If
            End If
        End If


        If TipoL = TipiLic.SERVER _
            AndAlso UCase(Tipo) = "SERVER" _
            AndAlso Not (RestNumeroControllo(Mid(NLicenza, 2, 100)) = Val(Mid(NLicenza, 1, 1)) _
            AndAlso Mid(NLicenza, 7, 2) = "SE" _
            AndAlso CheckLic(Mid(NLicenza, 2, 14) & Mid(NLicenza, 18, 3)) = Mid(NLicenza, 16, 2)) Then
            Return False
        End If

        ' The expiry is compared with the local date, not the internet one; an unreadable expiry
        ' gives the fallback date and fails here.
        If LicenzaScad(NLicenza) < Now.Date Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' When the teaching key is set in the registry, LicenzaLeggeTipo returns it for every type.
    ''' This check then validates it against the teaching machine part.
    ''' </summary>
    Public Function Didattico() As Boolean
        Dim NLicenza As String = LicenzaLeggeTipo(TipiLic.DIDATTICO)
        Return LicenzaValida(NLicenza, TipiLic.DIDATTICO)
    End Function

    ''' <summary>
    ''' Lists every stored key that expires on or before InferioreAdt, one line per key. Enum
    ''' members appear as public static fields, and aliases share values. The Visti list keeps each
    ''' value once, and the name printed is whichever field of that value comes first. While a
    ''' teaching key is set, LicenzaLeggeTipo returns it for every value, so it is listed once per
    ''' distinct value.
    ''' </summary>
    Public Function LicenzeScadenza(ByVal InferioreAdt As Date) As String
        LicenzeScadenza = ""
        Dim Visti As New List(Of Int32)
        For Each F As Reflection.FieldInfo In GetType(TipiLic).GetFields(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static)
            Dim T As Int32 = F.GetValue(Nothing)
            If Visti.Contains(T) Then Continue For ' altro nome di un tipo già visto
            Visti.Add(T)
            Dim a As String = LicenzaLeggeTipo(T)
            If a <> "" Then
                Dim adt As DateTime
                adt = LicenzaScad(a)
                If InferioreAdt >= adt Then
                    LicenzeScadenza = LicenzeScadenza & "Licenza " & F.Name & "   scade il " & adt.Date & vbCrLf
                End If
            End If
        Next

        Return LicenzeScadenza
    End Function

    ''' <summary>Senza argomento: la licenza delle esportazioni (XPdf) che passa a EsportaCSV.</summary>
    Public Function LicenzaValida(Optional ByVal Tipo As TipiLic = TipiLic.PDF) As Boolean
        Dim RsValida As Boolean = False
        Select Case Tipo
            Case TipiLic.Full
                RsValida = LicenzaValida(LicenzaLeggeTipo(Tipo), Tipo)
            Case TipiLic.Gold
                If LicenzaValida(LicenzaLeggeTipo(Tipo), Tipo) Or LicenzaValida(LicenzaLeggeTipo(TipiLic.Full), TipiLic.Full) Then
                    RsValida = True
                End If
            Case TipiLic.Silver
                If LicenzaValida(LicenzaLeggeTipo(Tipo), Tipo) Or LicenzaValida(LicenzaLeggeTipo(TipiLic.Gold), TipiLic.Gold) Or LicenzaValida(LicenzaLeggeTipo(TipiLic.Full), TipiLic.Full) Then
                    RsValida = True
                End If
            Case TipiLic.Standard
                If LicenzaValida(LicenzaLeggeTipo(Tipo), Tipo) Or LicenzaValida(LicenzaLeggeTipo(TipiLic.Silver), TipiLic.Silver) Or LicenzaValida(LicenzaLeggeTipo(TipiLic.Gold), TipiLic.Gold) Or LicenzaValida(LicenzaLeggeTipo(TipiLic.Full), TipiLic.Full) Then
                    RsValida = True
                End If
            Case TipiLic.ARCDOC
                RsValida = LicenzaValida(LicenzaLeggeTipo(Tipo), Tipo)
            Case Else
                If Tipo = TipiLic.FattureXML Then
                    If LicenzaValida(LicenzaLeggeTipo(Tipo), Tipo) Or LicenzaValida(LicenzaLeggeTipo(TipiLic.Silver), TipiLic.Silver) Or LicenzaValida(LicenzaLeggeTipo(TipiLic.Gold), TipiLic.Gold) Or LicenzaValida(LicenzaLeggeTipo(TipiLic.Full), TipiLic.Full) Then
                        RsValida = True
                    End If
                Else
                    If Tipo = TipiLic.Ricon Then
                        If LicenzaValida(LicenzaLeggeTipo(Tipo), Tipo) Then
                            RsValida = True
                        End If
                    Else
                        If LicenzaValida(LicenzaLeggeTipo(Tipo), Tipo) Or LicenzaValida(LicenzaLeggeTipo(TipiLic.Full), TipiLic.Full) Then
                            RsValida = True
                        End If
                    End If
                End If
        End Select
        Return RsValida
    End Function

    ''' <summary>
    ''' Returns the first non-empty stored key along the same ladder that LicenzaValida uses for the
    ''' four tiers. Every other type reads only its own key.
    ''' </summary>
    Public Function LicenzaLegge(ByVal Tipo As TipiLic, Optional ByVal NonDidattico As Boolean = False) As String
        Dim RsLegge As String = ""
        Select Case Tipo
            Case TipiLic.Full
                RsLegge = LicenzaLeggeTipo(Tipo)
            Case TipiLic.Gold
                RsLegge = LicenzaLeggeTipo(Tipo)
                If RsLegge = "" Then
                    RsLegge = LicenzaLeggeTipo(TipiLic.Full)
                End If
            Case TipiLic.Silver
                RsLegge = LicenzaLeggeTipo(Tipo)
                If RsLegge = "" Then
                    RsLegge = LicenzaLeggeTipo(TipiLic.Gold)
                End If
                If RsLegge = "" Then
                    RsLegge = LicenzaLeggeTipo(TipiLic.Full)
                End If
            Case TipiLic.Standard
                RsLegge = LicenzaLeggeTipo(Tipo)
                If RsLegge = "" Then
                    RsLegge = LicenzaLeggeTipo(TipiLic.Silver)
                End If
                If RsLegge = "" Then
                    RsLegge = LicenzaLeggeTipo(TipiLic.Gold)
                End If
                If RsLegge = "" Then
                    RsLegge = LicenzaLeggeTipo(TipiLic.Full)
                End If
            Case Else
                RsLegge = LicenzaLeggeTipo(Tipo)
        End Select
        Return RsLegge
    End Function
    ''' <summary>
    ''' A teaching key in the registry is returned for every type, unless NonDidattico asks to skip
    ''' it. Otherwise the key is looked up in Lic2.xml by type code and by owner. Server keys are
    ''' stored under "000000" and all others under the current machine value, so keys saved before
    ''' that value changed are no longer found.
    ''' </summary>
    Public Function LicenzaLeggeTipo(ByVal TipoL As TipiLic, Optional ByVal NonDidattico As Boolean = False) As String
        Dim NLicenza As String = String.Empty

        Dim tipo As String = ConverteTipoLic(TipoL)

        If Not NonDidattico Then 'Se NonDidattico e vero, ho chiesto esplicitamente licenza non didattica, serve ad allegaXml
            Dim LicDidatt As String = GetSetting("TalreDor", "Licenze", "LicenzaDidattica", "")
            If LicDidatt <> "" Then
                NLicenza = LicDidatt
            End If
        End If

        If NLicenza = String.Empty Then
            Dim dir As String = Utility.Util.DirTxtLegge
            Dim tblLic As New DataTable()

            ' A missing file is created with its schema only, and this call returns "" without
            ' reading it.
            If IO.File.Exists(dir & "\Lic2.xml") = False Then
                CreaXMLlicenze()
                Return ""
            End If

            Dim Seriale As String
            If tipo <> "SE" Then
                Seriale = GeneraSnHd()
            Else
                Seriale = "000000"
            End If

            tblLic.ReadXml(dir & "\Lic2.xml")
            Dim L() As DataRow = tblLic.Select("Seriale='" & Seriale & "' AND Tipo='" & tipo & "'")
            ' Standard also accepts a row stored with code A1 when no M1 row exists.
            If L.Count = 0 And TipoL = TipiLic.Standard Then
                L = tblLic.Select("Seriale='" & Seriale & "' AND Tipo='A1'")
            End If

            ' Duplicates are reported but not removed; the first row returned by Select is used.
            If L.Count > 1 Then
                MsgBox("Ci sono più licenze di tipo " & tipo & " per il seriale " & Seriale, MsgBoxStyle.Information)
            End If

            If L.Count > 0 Then
                NLicenza = CStr(L(0)("Licenza"))
            End If
        End If
        Return NLicenza
    End Function

    ''' <summary>
    ''' Replaces the stored key of one type in Lic2.xml. For non-server types, it removes every row
    ''' with this type code and also every A1 row for this machine, whatever type is being written.
    ''' An empty key for a non-server type stops after that removal. For the server type, it removes
    ''' all SE rows and every key whose ninth character is "0" before adding the new row.
    ''' </summary>
    Public Function LicenzaScrive(ByVal Licenza As String, ByVal TipoL As TipiLic) As String

        Dim Tipo As String = ConverteTipoLic(TipoL)

        Dim dir As String = Utility.Util.DirTxtLegge

        Dim tblLic As New DataTable()

        If System.IO.File.Exists(dir & "\Lic2.xml") = False Then
            CreaXMLlicenze()
        End If

        Dim seriale As String = GeneraSnHd()

        ' ReadXml on a DataTable with no columns needs the inline schema, which is why every write
        ' to this file uses XmlWriteMode.WriteSchema.
        tblLic.ReadXml(dir & "\Lic2.xml")

        Dim L() As DataRow
        Dim i As Integer
        If TipoL <> TipiLic.SERVER Then
            L = tblLic.Select("Seriale='" & seriale & "' AND Tipo='" & Tipo & "'")
            For i = 0 To L.Count - 1
                ' Delete marks the row, and WriteXml then leaves it out of the file.
                L(i).Delete()
            Next
            L = tblLic.Select("Seriale='" & seriale & "' AND Tipo='A1'")
            For i = 0 To L.Count - 1
                L(i).Delete()
            Next
        End If

        ' The message from the server branch below is never reached for non-server types, because
        ' their empty key has already ended the call here.
        If Licenza = "" And Tipo <> "SE" Then
            'Scrivo licenza vuota significa cancellare licenza (funziona anche se cancello la licenza SE con comando SLIC del Setup
            tblLic.WriteXml(dir & "\Lic2.xml", XmlWriteMode.WriteSchema)
            Return ""
        End If


        '---------Cancello licenza Server superata------
        If TipoL = TipiLic.SERVER Then
            L = tblLic.Select("Tipo='SE'")
            For i = 0 To L.Count - 1
                L(i).Delete()
            Next

            L = tblLic.Select()
            For i = 0 To L.Count - 1
                If Mid(L(i)("Licenza"), 9, 1) = "0" Then
                    L(i).Delete()
                End If
            Next


            If Licenza = "" Then
                'Scrivo licenza vuota significa cancellare licenza SERVER (funziona anche se cancello la licenza SE con comando SLIC del Setup
                tblLic.WriteXml(dir & "\Lic2.xml", XmlWriteMode.WriteSchema)
                Return ""
            End If
        End If

        ' Server keys are stored under the "000000" owner, so LicenzaLeggeTipo finds them on any
        ' machine.
        Dim NewRow As DataRow = tblLic.NewRow()

        If TipoL <> TipiLic.SERVER Then
            NewRow("Tipo") = Tipo
        Else
            NewRow("Tipo") = "SE"
        End If
        NewRow("Licenza") = Licenza

        If TipoL <> TipiLic.SERVER Then
            NewRow("Seriale") = seriale
        Else
            NewRow("Seriale") = "000000"
        End If

        tblLic.Rows.Add(NewRow)

        tblLic.WriteXml(dir & "\Lic2.xml", XmlWriteMode.WriteSchema)

        Return "Licenza " & Tipo & " inserita correttamente" & vbCrLf

    End Function

    ''' <summary>
    ''' Runs the backup on the calling thread while the form is shown. Because Show returns at once
    ''' and Close runs only after EseguiBackupG returns, the form is visible for exactly the length
    ''' of the backup.
    ''' </summary>
    Public Sub Backup(ByVal SoloDitta As String, ByVal CartellaDestinazione As String)
        Dim Copia As New CopiaRipristinaFrm
        Copia.Show()
        Copia.Label1.Text = "Backup automatico in corso." & vbCrLf & "Cartella di destinazione:"
        Copia.CartDestBackup.Text = CartellaDestinazione
        Copia.EseguiBackupG(SoloDitta, CartellaDestinazione)
        Copia.Close()
    End Sub

    ''' <summary>
    ''' Removes every row holding this exact key, whatever its type or owner. Quotes are doubled so
    ''' the Select filter stays valid.
    ''' </summary>
    Public Sub LicenzaElimina(ByVal Licenza As String)
        Dim Dir As String = Utility.Util.DirTxtLegge

        Dim TblLic As New DataTable()
        If System.IO.File.Exists(Dir & "\Lic2.xml") = False Then
            CreaXMLlicenze()
        End If
        TblLic.ReadXml(Dir & "\Lic2.xml")
        Dim TblRows() As DataRow = TblLic.Select("Licenza='" & Replace(Licenza, "'", "''") & "'")
        For i As Integer = 0 To TblRows.Count - 1
            TblRows(i).Delete()
        Next
        TblLic.WriteXml(Dir & "\Lic2.xml", XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>
    ''' Maps a type to the two-character code stored in Lic2.xml and expected at positions 7–8 of a
    ''' key. Aliases resolve to the same code because the Select Case compares values. Values
    ''' without a case give "XX".
    ''' </summary>
    Private Function ConverteTipoLic(ByVal TipoL As TipiLic) As String
        Dim Tipo As String

        Select Case TipoL
            Case TipiLic.Standard
                Tipo = "M1"
            Case TipiLic.Silver
                Tipo = "M3"
            Case TipiLic.Gold
                Tipo = "M5"
            Case TipiLic.Full
                Tipo = "M7"
            Case TipiLic.PDF
                Tipo = "A2"
            Case TipiLic.COMPENSI
                Tipo = "A3"
            Case TipiLic.ARCDOC
                Tipo = "A4"
            Case TipiLic.CESPITI
                Tipo = "A5"
            Case TipiLic.AGENTI
                Tipo = "A6"
            Case TipiLic.WinRiba
                Tipo = "A7"
            Case TipiLic.CentriDiCosto
                Tipo = "A9"
            Case TipiLic.DIDATTICO
                Tipo = "DD"
            Case TipiLic.SERVER
                Tipo = "SE"
            Case TipiLic.GRATIS
                Tipo = "01"
            Case TipiLic.FATTURAPA
                Tipo = "30"
            Case TipiLic.FATTURAPARINN
                Tipo = "31"
            Case TipiLic.LIQIVA
                Tipo = "B1"
            Case TipiLic.ComunicazioniAE
                Tipo = "B2"
            Case TipiLic.FattureXML
                Tipo = "B4"
            Case TipiLic.Ricon
                Tipo = "AR"
            Case Else
                Tipo = "XX"
        End Select
        Return Tipo
    End Function

    ''' <summary>
    ''' Writes an empty table with the three string columns. WriteXml replaces any existing file, so
    ''' callers only run this when the file is missing.
    ''' </summary>
    Friend Sub CreaXMLlicenze()
        ' Crea il file xml delle licenze con dentro solo lo schema (WriteSchema)
        Dim dirlic As String = Utility.Util.DirTxtLegge
        Dim TblLic As New DataTable("Licenze")

        TblLic.Columns.Add("Tipo", Type.GetType("System.String"))
        TblLic.Columns.Add("Licenza", Type.GetType("System.String"))
        TblLic.Columns.Add("Seriale", Type.GetType("System.String"))

        TblLic.WriteXml(dirlic & "\Lic2.xml", XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>
    ''' Uses the WMI moniker through late-bound COM. The serials of all baseboards are joined with
    ''' ", ", and the leading separator is then removed, so one board yields just its serial and no
    ''' board yields "".
    ''' </summary>
    Private Function SystemSerialNumber() As String
        Dim oWMI, oItems, oItem
        'The interface to WMI, giving the computer name here gets info remotely
        oWMI = GetObject("WinMgmts:")
        'Win32_BaseBoard is serial number of the motherboard
        oItems = oWMI.InstancesOf("Win32_BaseBoard")

        Dim uniqueID As String = ""

        For Each oItem In oItems
            uniqueID &= ", " & oItem.SerialNumber
            'pick up the mainboard SerialNumber.
        Next
        'get rid of the extra comma and space at the start of the string
        If uniqueID.Length > 0 Then uniqueID = uniqueID.Substring(2)
        Return uniqueID
    End Function

    ''' <summary>
    ''' Keeps the MAC of the first adapter WMI lists as IP-enabled, with its colons removed. It
    ''' returns "" when no adapter has IP enabled. Every ManagementObject is disposed, including
    ''' those visited after the first match.
    ''' </summary>
    Public Function GetMACAddress() As String

        Dim mc As ManagementClass = New ManagementClass("Win32_NetworkAdapterConfiguration") 'Cerca le schede attive di rete
        Dim moc As ManagementObjectCollection = mc.GetInstances()

        Dim mac As String = String.Empty
        For Each mo As ManagementObject In moc

            If mac = String.Empty Then
                If mo("IPEnabled") Then
                    mac = mo("MacAddress").ToString()
                End If
            End If

            mo.Dispose()
        Next

        mac = mac.Replace(":", "")

        Return mac

    End Function

    ''' <summary>
    ''' Keeps the first non-empty ProcessorId. Any WMI failure is swallowed, leaving whatever value
    ''' was reached, "" by default.
    ''' </summary>
    Private Function CpuId() As String
        Dim cpu As String = String.Empty
        Dim searcher As ManagementObjectSearcher

        Try
            searcher = New ManagementObjectSearcher("root\CIMV2", "SELECT ProcessorId FROM Win32_Processor")

            For Each processor As ManagementObject In searcher.Get()
                cpu = processor("ProcessorId").ToString
                If cpu <> "" Then
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try

        Return cpu

    End Function

    ''' <summary>
    ''' Takes the first two characters of the current directory, for example "C:". It picks the
    ''' logical disk whose WMI path text contains them and returns that disk's volume serial. The
    ''' fixed default is used when nothing matches or the serial is empty.
    ''' </summary>
    Private Function SnHd() As String 'Disco rigido

        Dim nrSerieDef As String = "123ABC456"
        Dim SnHdDrive As String = Environment.CurrentDirectory
        SnHdDrive = Mid(SnHdDrive, 1, 2)

        Dim oClass As New System.Management.ManagementClass("Win32_LogicalDisk")
        Dim oInstance As System.Management.ManagementObjectCollection = oClass.GetInstances
        Dim nrSerie As String = String.Empty
        For Each oObject As System.Management.ManagementObject In oInstance
            If InStr(oObject.ToString.ToUpper, SnHdDrive.ToUpper) <> 0 Then
                nrSerie = Convert.ToString(oObject("VolumeSerialNumber"))
                If nrSerie <> String.Empty Then
                    nrSerieDef = nrSerie
                    Exit For
                End If
            End If
        Next
        Return nrSerieDef
    End Function

    ''' <summary>
    ''' Computes a single check digit, Luhn style: values at odd positions are summed, values at
    ''' even positions go through Pari, and the result is (10 - total mod 10) mod 10. For example,
    ''' "12" gives 1 + Pari(2) = 5, so the digit is 5, and a total of 20 gives 0. Callers pass
    ''' Mid(key, 2, 100), so at most 100 characters arrive; they fit Array(100) indexed from 1.
    ''' </summary>
    Private Function RestNumeroControllo(ByVal Numero As String) As Integer
        Dim Indice As Integer
        Dim Array(100) As Integer
        Dim Somma As Integer
        Dim SommaPari As Integer
        Dim TotaleSomme As Integer

        For Indice = 1 To Len(Numero)
            Dim LLLLL = Mid(Numero, Indice, 1)
            Select Case LLLLL
                Case "A" To "Z"
                    Array(Indice) = Asc(LLLLL) - 65
                Case "0" To "9"
                    Array(Indice) = Val(LLLLL)
            End Select
            Array(Indice) = Val(Mid(Numero, Indice, 1))
        Next

        For Indice = 1 To Len(Numero) Step 2
            Somma = Somma + Array(Indice)
        Next

        For Indice = 2 To Len(Numero) Step 2
            SommaPari = SommaPari + Pari(Array(Indice))
        Next

        TotaleSomme = SommaPari + Somma

        If TotaleSomme > 9 Then TotaleSomme = TotaleSomme - Int(TotaleSomme / 10) * 10

        TotaleSomme = 10 - TotaleSomme
        TotaleSomme = TotaleSomme - Int(TotaleSomme / 10) * 10

        RestNumeroControllo = TotaleSomme
    End Function

    ''' <summary>
    ''' Doubles n and adds the two digits of the result: 7 gives 14, then 1 + 4 = 5. For n from 0 to
    ''' 9 the result stays between 0 and 9.
    ''' </summary>
    Private Function Pari(ByVal n As Integer) As Integer
        n = n * 2
        If n > 9 Then n = Int(n / 10) + (n - Int(n / 10) * 10)
        Pari = n
    End Function

    ''' <summary>
    ''' Sums weights over 17 characters. Digits keep their value, and a letter becomes 0–25 by its
    ''' place in the alphabet. Positions 1–6, 7–12 and 13–17 each use their own weight table. Values
    ''' 10–25, which only letters give, match no Case and add nothing. The total is at most 85 and
    ''' comes back as its decimal text. For example, an 8 adds 5 in the first band and 3 in the
    ''' second.
    ''' </summary>
    Private Function CheckLic(ByVal LLLL) As String
        Dim i As Integer
        Dim a(20) As Integer
        Dim b As Integer

        For i = 1 To 17
            Dim CarDaConv As String = Mid(LLLL, i, 1)
            Select Case CarDaConv
                Case "A" To "Z"
                    a(i) = Asc(CarDaConv) - 65
                Case "0" To "9"
                    a(i) = Val(CarDaConv)
            End Select
        Next

        For i = 1 To 6
            Select Case a(i)
                Case 0 To 1
                    b = b + 1
                Case 2 To 3
                    b = b + 0
                Case 4 To 5
                    b = b + 3
                Case 6 To 7
                    b = b + 2
                Case 8
                    b = b + 5
                Case 9
                    b = b + 4
            End Select
        Next

        For i = 7 To 12
            Select Case a(i)
                Case 0 To 1
                    b = b + 4
                Case 2 To 3
                    b = b + 2
                Case 4 To 5
                    b = b + 5
                Case 6 To 7
                    b = b + 0
                Case 8
                    b = b + 3
                Case 9
                    b = b + 1
            End Select
        Next

        For i = 13 To 17
            Select Case a(i)
                Case 0 To 1
                    b = b + 3
                Case 2 To 3
                    b = b + 0
                Case 4 To 5
                    b = b + 1
                Case 6 To 7
                    b = b + 4
                Case 8
                    b = b + 2
                Case 9
                    b = b + 5
            End Select
        Next
        CheckLic = b
    End Function

    ''' <summary>
    ''' Keeps a date in two places, the VolPe section of the database INIfile table and the
    ''' registry. Whichever copy is later is written over the other, and when the database date is
    ''' today both are rewritten with today. When neither copy exists, both default to today. The
    ''' method returns True, after a message, once the current time reaches six months past the
    ''' registry date.
    ''' </summary>
    Public Function Volpe(ByVal Db As MDB) As Boolean

        SaveSetting("TalreDor", "ArcDoc", "VolPe", "X")

        Dim Daysave As String = ReadINIfile(Db, "VolPe", "g", Now.Day.ToString)
        Dim Monthsave As String = ReadINIfile(Db, "VolPe", "m", Now.Month.ToString)
        Dim Yearsave As String = ReadINIfile(Db, "VolPe", "a", Now.Year.ToString)
        ' Val turns each stored text into a number; a non-numeric value gives 0, and the Date
        ' constructor then throws.
        Dim DataSave As New Date(Val(Yearsave), Val(Monthsave), Val(Daysave))

        Dim Dayreg As String = GetSetting("TalreDor", "ArcDoc", "g", Now.Day.ToString)
        Dim Monthreg As String = GetSetting("TalreDor", "ArcDoc", "m", Now.Month.ToString)
        Dim Yearreg As String = GetSetting("TalreDor", "ArcDoc", "a", Now.Year.ToString)
        Dim DataReg As New Date(Val(Yearreg), Val(Monthreg), Val(Dayreg))

        If DataSave > DataReg Then
            SaveSetting("TalreDor", "ArcDoc", "g", Daysave)
            SaveSetting("TalreDor", "ArcDoc", "m", Monthsave)
            SaveSetting("TalreDor", "ArcDoc", "a", Yearsave)
        End If

        If DataReg > DataSave Then
            WriteINIfile(Db, "VolPe", "g", Dayreg)
            WriteINIfile(Db, "VolPe", "m", Monthreg)
            WriteINIfile(Db, "VolPe", "a", Yearreg)
        End If


        If DataSave = New Date(Now.Year, Now.Month, Now.Day) Then
            WriteINIfile(Db, "VolPe", "g", Now.Day.ToString)
            WriteINIfile(Db, "VolPe", "m", Now.Month.ToString)
            WriteINIfile(Db, "VolPe", "a", Now.Year.ToString)
            SaveSetting("TalreDor", "ArcDoc", "g", Now.Day.ToString)
            SaveSetting("TalreDor", "ArcDoc", "m", Now.Month.ToString)
            SaveSetting("TalreDor", "ArcDoc", "a", Now.Year.ToString)
            Dim dataoggi As New Date(Now.Year, Now.Month, Now.Day)
        End If

        ' DataReg is the registry date read at the start, before any copy above, so an update made
        ' during this call counts only from the next call.
        If Now < DateAdd(DateInterval.Month, 6, DataReg) Then
            Return False
        Else
            MsgBox("Per inserire nuove operazioni è necessario inserire o rinnovare la licenza", MsgBoxStyle.Information, "TalreDor")
            Return True
        End If


    End Function

    ''' <summary>
    ''' Reads the date from the text of a public time page: the body is uppercased, and the first
    ''' "&gt;weekday, month day, year&lt;" match is parsed with the current culture. The time of day
    ''' is not used in the result. A non-OK status, or any failure, returns the fixed fallback date.
    ''' </summary>
    Public Shared Function LeggeDataOraDaInternet() As DateTime

        Dim Data As New DateTime(1980, 1, 1)

        Try
            Dim reqGetTime As Net.HttpWebRequest = Net.WebRequest.Create("http://nist.time.gov/timezone.cgi?UTC/s/0")
            reqGetTime.Method = "GET"
            reqGetTime.Accept = "text/html, application/xhtml+xml, */*"
            reqGetTime.UserAgent = "Mozilla/5.0 (compatible; MSIE 9.0; Windows NT 6.1; Trident/5.0)"
            reqGetTime.CachePolicy = New Net.Cache.RequestCachePolicy(Net.Cache.RequestCacheLevel.NoCacheNoStore)
            Dim resp As Net.HttpWebResponse = reqGetTime.GetResponse()

            If resp.StatusCode = Net.HttpStatusCode.OK Then
                Dim receiveStream As IO.Stream = resp.GetResponseStream()
                Dim oStreamReader As New IO.StreamReader(receiveStream)
                Dim tempString As String = oStreamReader.ReadToEnd.ToUpper
                Dim timestring = Text.RegularExpressions.Regex.Match(tempString, ">\d+:\d+:\d+<").Value
                Data = DateTime.Parse(Convert.ToString(Text.RegularExpressions.Regex.Match(tempString, ">\w+,\s\w+\s\d+,\s\d+<").Value & Convert.ToString(" ")).Replace(">", "").Replace("<", ""))
            End If

            Return Data

        Catch
            Return Data
        End Try

    End Function

    ''' <summary>
    ''' Mails TI2.zip from the temp folder, with the sender address and the text in the body, to the
    ''' support mailbox. The password comes from the Errori.Password app setting. A missing file
    ''' makes the Attachment constructor throw, and like any other failure it ends up in the message
    ''' box.
    ''' </summary>
    Public Sub InviaCartellaTI2(Mittente As String, Corpo As String)
        Dim Msg As New Net.Mail.MailMessage()
        Dim mySmtpClient As SmtpClient = New SmtpClient("posta.assistenza.example", 25)
        Try
            mySmtpClient.Credentials = New System.Net.NetworkCredential("errori@assistenza.example", System.Configuration.ConfigurationManager.AppSettings("Errori.Password"))
            Msg.Attachments.Add(New Net.Mail.Attachment(Path.GetTempPath() & "TI2.zip"))
            ' The timeout is the file size in bytes, taken as milliseconds: a 2,000,000-byte zip
            ' allows about 33 minutes.
            mySmtpClient.Timeout = New System.IO.FileInfo(Path.GetTempPath() & "TI2.zip").Length
            Msg.From = New MailAddress("errori@assistenza2.example")
            Msg.To.Add("errori@assistenza.example")
            Msg.Subject = "Invio archivi TalreDor"
            Msg.Body = "Email: " & Mittente & vbCrLf & vbCrLf & Corpo
            mySmtpClient.Send(Msg)
            MsgBox("segnalazione inviata")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' The DaNoiCloud registry flag decides which restore form opens; both are modal and get the
    ''' same company.
    ''' </summary>
    Public Sub CopiaRipristina(DittaSelezionata As String)
        If Not DaNoiCloud() Then
            Dim Copia As New CopiaRipristinaFrm
            Copia.DittaSelezionata = DittaSelezionata
            Copia.ShowDialog()
        Else
            Dim Copia As New CopiaRipristinaFrmNew
            Copia.DittaSelezionata = DittaSelezionata
            Copia.ShowDialog()

        End If
    End Sub


    ''' <summary>
    ''' Paths starting with "/" or "\", and paths whose first character sorts at or before "9"
    ''' (digits, most punctuation, or an empty path), count as network or cloud paths and return
    ''' True. Otherwise the drive of the path root is asked for its type. A relative path has an
    ''' empty root, so DriveInfo throws; that ends in the message and False. Nothing also ends in
    ''' False.
    ''' </summary>
    Public Function IsNetworkPath(ByVal path As String) As Boolean
        Dim result As Boolean = False

        Try
            If path.StartsWith("/") = False And path.StartsWith("\") = False And Mid(path, 1, 1) > "9" Then

                Dim rootPath As String = IO.Path.GetPathRoot(path)
                Dim InfoDrive As DriveInfo = New DriveInfo(rootPath)
                Return InfoDrive.DriveType = DriveType.Network
            Else
                'Se inizia con / e un path relativo, per esempio su CC se una ditta inizia con / vuol dire che esso è in the Cloud
                'Non è utile tenere il path come rootPath = Directory.GetDirectoryRoot
                result = True
            End If
        Catch ex As Exception
            MsgBox("IsNetworkPath: " & path & vbCrLf & vbCrLf & "Cartella non valida")
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Turns the field blue while the message is up, but only for IDATITEXT and RT controls. It
    ''' then clears the colour and puts focus back on the field. The call binds to the McMsgbox
    ''' overload with a single OK button.
    ''' </summary>
    Public Sub MsgBlu(Campo As Object, Caption As String, Frm As Form, Optional ByVal Xspost As Integer = 0, Optional ByVal Yspost As Integer = 0)
        Dim ColX As Boolean = False

        If Campo.GetType.Name.ToUpper = "IDATITEXT" Or Campo.GetType.Name.ToUpper = "RT" Then ColX = True
        If ColX Then Campo.zColoreBlu = True
        McMsgbox(Caption, Frm, Xspost, Yspost)
        If ColX Then
            Campo.zColoreBlu = False
            Campo.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Commas become dots, then the text is split on dots. The integer part comes from Val, and the
    ''' fraction is added, or subtracted when the text starts with "-". For example, "-12,5" gives
    ''' -12 - 0.5 = -12.5, "-0.5" gives -0.5, and "400.000" gives 400. Text with more than one
    ''' separator, such as "1.234.567", gives a message and 0.
    ''' </summary>
    Public Function RestDecimalDaStringa(Valore As String) As Decimal 'prendo anche Numeri senza punto decimale, es  400.000
        Valore = Valore.Replace(",", ".")
        Dim Sindex As String() = Valore.ToString.Split(".")
        Dim Decimale As Decimal
        Decimale = CDec(Val(Sindex(0)))
        Dim N As Integer = Sindex.Count
        If N = 1 Then
        ElseIf N = 2 Then
            If Mid(Valore, 1, 1) <> "-" Then
                Decimale += Val("0." & Sindex(1))
            Else
                Decimale -= Val("0." & Sindex(1))
            End If
        Else
            MsgBox("Valore " & Valore & vbLf & "c'e più di un separatore decimale", MsgBoxStyle.Critical)
            Decimale = CDec(Val("0"))
        End If
        Return Decimale
    End Function

    ''' <summary>
    ''' Turns a value into text for storage. Nothing gives "". Booleans become "0" or "1", dates
    ''' become yyyy-MM-dd, and Int16 values become plain digits. Decimals use NumDecimali places,
    ''' with a dot as separator: 3.14159 with 2 gives "3.14". Any other type, Int32 included, shows
    ''' a message and returns "".
    ''' </summary>
    Public Function ConvValoreInStringa(Valore As Object, Optional NumDecimali As Integer = -1) As String
        Dim S As String = ""
        If Valore Is Nothing Then
            S = ""
            Return S
        End If
        Dim Type As Type = Valore.GetType
        If Type Is GetType(String) Then
            S = Valore
        ElseIf Type Is GetType(System.Boolean) Then
            If Valore = False Then
                S = "0"
            Else
                S = "1"
            End If

        ElseIf Type Is GetType(System.DateTime) Then
            S = Format(Valore, "yyyy-MM-dd")
        ElseIf Type Is GetType(System.Int16) Then
            S = Valore
        ElseIf Type Is GetType(Decimal) Then
            If NumDecimali = -1 Then
                MsgBox("Funz. ConvValoreInStringa: " & Valore.ToString & "tipo: " & Valore.GetType.ToString & "E'necessario passare in numero di decimali", MsgBoxStyle.Critical)
            End If
            ' With NumDecimali left at -1, the String constructor throws after the message, so a
            ' Decimal never reaches Format without a count.
            Dim Zeri As String = New String("0", NumDecimali)
            S = Format(Valore, "0." & Zeri)
            S = S.Replace(",", ".")
        Else
            MsgBox("ConvValoreInStringa: " & Valore.ToString & "tipo: " & Valore.GetType.ToString & " non previsto", MsgBoxStyle.Critical)
            'E' necessario che il tipo sia decimal (oltre a DateTime e String, anche se l'autocompletamento dice solosting e DateTime
        End If
        Return S
    End Function

    ''' <summary>
    ''' Adds one to the string as a base-62 counter over the 0–9, A–Z, a–z sequence, starting from
    ''' the rightmost character. A "z" becomes "0" and the carry moves left: "A9" gives "AA", and
    ''' "Az" gives "B0". "zz" wraps to "00" without growing. A character outside the sequence has
    ''' index -1 and becomes "0". An empty string comes back unchanged.
    ''' </summary>
    Public Function IncrementaStr(ByVal S As String) As String
        Dim Chars As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz"
        Dim Lenx As Integer = Len(S)
        For I As Integer = Lenx To 1 Step -1
            If Mid(S, I, 1) = "z" Then
                Mid(S, I, 1) = "0"
            Else
                Dim posix As Integer = Chars.IndexOf(Mid(S, I, 1))
                S = Mid(S, 1, I - 1) & Mid(Chars, posix + 1 + 1, 1) & Mid(S, I + 1, Lenx - I)
                Exit For

            End If
        Next
        Return S
    End Function
    ''' <summary>
    ''' One stopwatch per instance; calling TimeElapsedStop before TimeElapsedStart throws, because
    ''' no Stopwatch exists yet.
    ''' </summary>
    Dim stopWatch As Stopwatch
    Public Sub TimeElapsedStart()
        stopWatch = New Stopwatch()
        stopWatch.Start()
    End Sub
    Public Function TimeElapsedStop() As Long
        stopWatch.Stop()
        Dim ts As TimeSpan = stopWatch.Elapsed
        ' TotalMilliseconds is a Double, and the conversion to Long rounds it.
        Return ts.TotalMilliseconds
    End Function

    ''' <summary>
    ''' Cuts so that the result, suffix included, is MaxLeng long: "Abcdefghij" with 8 and "..."
    ''' gives "Abcde...". A suffix longer than MaxLeng makes Mid's length negative, and the catch
    ''' then returns the text uncut.
    ''' </summary>
    Public Function TroncaStringa(Stringa As String, MaxLeng As Integer, Puntini As String) As String
        If Len(Stringa) <= MaxLeng Then Return Stringa
        Try
            Return Mid(Stringa, 1, MaxLeng - Len(Puntini)) & Puntini
        Catch ex As Exception
            Return Stringa
        End Try
    End Function

End Class
