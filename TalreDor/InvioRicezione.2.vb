Imports System.IO

Imports System.IO.Compression
Imports System.Data.Common
Imports System.CodeDom
Imports System.Security.Cryptography.X509Certificates
Imports System.Data.SqlTypes
Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports System.Linq
Imports System.Drawing


Imports System.Collections.Generic
Imports System.Xml.XPath
Imports System.Web

Imports System.IO.StringReader
Imports System.Text.Encoding
Imports System.CommonExtend


Imports FirmaDigitaleCS.FirmaDigitale



Partial Public Class InvioRicezione
    Inherits System.Windows.Forms.Form

    Friend WithEvents PanelSelnoraJalroRen As System.Windows.Forms.Panel
    Friend WithEvents OptJalroRenSDI As System.Windows.Forms.RadioButton

#Region "Helper Report Milestone Cliente"
    Private Sub TracciaReportCliente(ByVal nomeOperazione As String, ByVal reportFinale As String)
        Try
            ' Empty or blank reports are not written to the activity log.
            If String.IsNullOrWhiteSpace(reportFinale) Then Return
            Dim testoSicuro As String = reportFinale
            ' Reports over 7000 characters keep the first 7000 followed by a truncation marker.
            If testoSicuro.Length > 7000 Then
                testoSicuro = testoSicuro.Substring(0, 7000) & vbCrLf & "... [report troncato]"
            End If
            Track("", DbDitta, Me.Name & " > " & nomeOperazione & vbCrLf & testoSicuro, Utility.OperazioneTracciatura.Export)
        Catch ex As Exception
            ' Errors are only written to the logger, so a logging failure never interrupts the
            ' invoice operation.
            mylogger.write("Errore tracciatura report cliente: " & ex.Message)
        End Try
    End Sub
#End Region
#Region "Limiti Selnora - condivisi a livello di classe"

    Private Shared Sub LeggiSelnoraLimitiResetDaServer()
        SyncLock _selnoraLimitiLock
            _selnoraLimitiClic = -1
            _selnoraLimitiPagine = -1
            _selnoraLimitiMsg = ""
            _selnoraCodiceSdi = ""
            _selnoraSdiIntest = ""
            _selnoraPromoTitolo = ""
            _selnoraPromoTesto = ""
            _selnoraFormTitolo = ""
            _selnoraHeaderIntest = ""
            _selnoraHeaderTitolo = ""
            _selnoraAttesaMsg = ""
            _selnoraPulsanteOk = ""
            ' These defaults match what LeggiSelnoraLimiti keeps when the file is missing or has no
            ' such keys.
            _selnoraFinestraSec = 60
            _selnoraAttesaMs = 5000
            _selnoraCaricaPagMs = 0
            _selnoraCaricaPagMsg = ""
            _selnoraLimitiPerPiva.Clear()
            _selnoraQueueClic.Clear()
            _selnoraQueuePagine.Clear()
            _selnoraLimitiCaricati = False
        End SyncLock
        ' The reload runs after the lock is released. Until it finishes, readers see the same
        ' defaults a failed load would leave.
        LeggiSelnoraLimiti()
    End Sub


    ''' <summary> Carica limiti da file remoto (cache in-memoria, caricato una volta) </summary>

    Private Shared Sub LeggiSelnoraLimiti()
        SyncLock _selnoraLimitiLock
            ' The file is read once per process. The flag is set even when the download or parsing
            ' fails, so nothing is retried until LeggiSelnoraLimitiResetDaServer is called.
            If _selnoraLimitiCaricati Then Return
            Try
                Dim testo As String = System.CommonExtend.Get(
                    "http://www.vendor-updates.example/download/Selnora/SelnoraLimiti.txt")
                Dim righe() As String = testo.Split(
                    New Char() {vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                For Each riga As String In righe
                    riga = riga.Trim
                    If riga = "" OrElse riga.StartsWith("#") Then Continue For
                    Dim idxUguale As Integer = riga.IndexOf("="c)
                    ' Lines with no "=" or starting with "=" are skipped. The value is split only
                    ' at the first "=", so a value may itself contain "=".
                    If idxUguale < 1 Then Continue For
                    ' Only the key is uppercased, so texts keep their original case.
                    Dim chiave As String = riga.Substring(0, idxUguale).Trim.ToUpper
                    Dim valore As String = riga.Substring(idxUguale + 1).Trim

                    Select Case chiave
                        ' Val returns 0 for non-numeric text, so a malformed number gives 0 rather
                        ' than an error.
                        Case "CLIC" : _selnoraLimitiClic = CInt(Val(valore))
                        Case "PAGINE" : _selnoraLimitiPagine = CInt(Val(valore))
                        Case "MSG" : _selnoraLimitiMsg = valore.Replace("\n", vbCrLf)
                        ' Codice SDI proprio di JalroRen
                        Case "CODICESDI" : _selnoraCodiceSdi = valore.Trim
                        ' Nuove chiavi - testi variabili per le schermate Selnora
                        Case "SDIINTEST" : _selnoraSdiIntest = valore.Replace("\n", vbCrLf).Trim
                        Case "PROMOTITOLO" : _selnoraPromoTitolo = valore.Replace("\n", vbCrLf).Trim
                        Case "PROMOTESTO" : _selnoraPromoTesto = valore.Replace("\n", vbCrLf).Trim
                        Case "TITOLOFORM" : _selnoraFormTitolo = valore.Replace("\n", vbCrLf).Trim
                        Case "HEADERINTEST" : _selnoraHeaderIntest = valore.Replace("\n", vbCrLf).Trim
                        Case "HEADERTITOLO" : _selnoraHeaderTitolo = valore.Replace("\n", vbCrLf).Trim
                        Case "ATTESAMSG" : _selnoraAttesaMsg = valore.Replace("\n", vbCrLf).Trim
                        Case "PULSANTEOK" : _selnoraPulsanteOk = valore.Replace("\n", vbCrLf).Trim
                        ' The window is never below 1 second and the delays are never negative,
                        ' whatever the file says.
                        Case "FINESTRASEC" : _selnoraFinestraSec = Math.Max(1, CInt(Val(valore)))
                        Case "ATTESAMS" : _selnoraAttesaMs = Math.Max(0, CInt(Val(valore)))
                        Case "CARICAPAGMS" : _selnoraCaricaPagMs = Math.Max(0, CInt(Val(valore)))
                        Case "CARICAPAGMSG" : _selnoraCaricaPagMsg = valore.Replace("\n", vbCrLf).Trim
                        Case Else
                            If chiave.StartsWith("PIVA:") Then
                                Dim parti() As String = chiave.Split(":"c)
                                ' A PIVA key must have exactly three parts, "PIVA:<id>:<type>".
                                ' The key was already uppercased, so both stored parts are
                                ' uppercase.
                                If parti.Length = 3 Then
                                    Dim piva As String = parti(1).Trim.ToUpper
                                    Dim tipo As String = parti(2).Trim.ToUpper
                                    If Not _selnoraLimitiPerPiva.ContainsKey(piva) Then
                                        _selnoraLimitiPerPiva(piva) =
                                    New Dictionary(Of String, Integer)
                                    End If
                                    ' A later line for the same id and type overwrites an earlier
                                    ' one.
                                    _selnoraLimitiPerPiva(piva)(tipo) = CInt(Val(valore))
                                End If
                            End If
                    End Select
                Next

            Catch
                ' In caso di errore i campi restano a -1/"" -> illimitati
            End Try
            _selnoraLimitiCaricati = True
        End SyncLock
    End Sub

    ''' <summary> Restituisce il limite Selnora per 'chiave' ("CLIC" o "PAGINE").
    '''           Prima cerca una sezione PIVA:... in cache; se non la trova usa il generale. </summary>
    Private Shared Function GetSelnoraLimite(ByVal chiave As String,
                                       ByVal pivaDitta As String) As Integer
        ' 1) cerca override PIVA in cache
        Dim tipo As String = chiave.ToUpper
        ' With an empty id only the general limits apply. A per-id value, when present, always
        ' wins over the general one.
        If pivaDitta <> "" Then
            Dim piva As String = pivaDitta.ToUpper
            If _selnoraLimitiPerPiva.ContainsKey(piva) Then
                If _selnoraLimitiPerPiva(piva).ContainsKey(tipo) Then
                    Return _selnoraLimitiPerPiva(piva)(tipo)
                End If
            End If
        End If
        ' 2) cache generale
        If tipo = "CLIC" Then Return _selnoraLimitiClic
        If tipo = "PAGINE" Then Return _selnoraLimitiPagine
        ' Any key other than CLIC or PAGINE falls back to -1.
        Return -1
    End Function

    ''' <summary> Conta l'evento; restituisce True se il limite è stato superato. </summary>
    Private Shared Function SelnoraLimiteSuperato(
    ByVal queue As Queue(Of DateTime),
    ByVal maxPerMinuto As Integer) As Boolean
        SyncLock _selnoraCountLock
            Dim soglia As DateTime = DateTime.Now.AddSeconds(-_selnoraFinestraSec)
            ' Entries older than _selnoraFinestraSec seconds (60 by default) are dropped first, so
            ' the count covers only the current window. The parameter name says "per minute", but
            ' the window length is whatever FINESTRASEC sets.
            Do While queue.Count > 0 AndAlso queue.Peek() < soglia
                queue.Dequeue()
            Loop
            ' A refused event is not enqueued, so refused attempts do not extend the block. For
            ' example, with a limit of 3 in a 60 s window, events at 0, 10 and 20 s pass, one at
            ' 30 s is refused, and one at 61 s passes again.
            If queue.Count >= maxPerMinuto Then Return True
            queue.Enqueue(DateTime.Now)
            Return False
        End SyncLock
    End Function

#End Region

End Class
