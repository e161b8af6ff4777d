' Keeps one PDF attached to a record, identified by Tipo and ID, either as bytes in the ByteArcDoc
' table or as a file under DirArcDoc. Init must run first: it copies any stored document into a
' private temp file and sets the Visto mark and EsisteNomePdf. Clicking the control lets ArcDocFrm
' work on that temp file. Salva then writes the temp file back to the chosen store, or removes the
' stored copy if the temp file is gone. Elimina deletes the stored copy directly.
Imports MdbSQL
Imports Extensions
Imports Utility
Imports System.IO

Public Class ArcDoc

    Private Shared myLogger As Extensions.Logger = LOGGERINIT.myLogger
    ''' <summary>
    ''' Set by any click, even if nothing changes in the dialog, and cleared only by Salva, which
    ''' does nothing while it is False.
    ''' </summary>
    Dim Modificato As Boolean = False
    ''' <summary>
    ''' Chooses the store for every method: True uses ByteArcDoc rows, False uses the folder tree
    ''' built by NomePdf.
    ''' </summary>
    Dim ByteFattXmlNelDB As Boolean = False
    Dim db As Mdb

    Public Tipo As String
    Public Anno As Integer
    Public ID As Long
    Public Ge As Object
    Public NomePdfTmp As String
    Public EsisteNomePdf As Boolean

    Private DirArcDoc As String
    Public ByteEffettivi() As Byte
    Public Sub Init( _
        ByVal DirArcDocX As String, _
        ByVal GeX As Object, _
        ByVal TipoX As String, _
        ByVal AnnoX As Integer, _
        ByVal IDx As Long, _
        ByVal ByteFattXmlNelDBx As Boolean, _
        ByVal dbx As Mdb)

        Anno = AnnoX
        Tipo = TipoX
        ID = IDx
        Ge = GeX
        DirArcDoc = DirArcDocX
        db = dbx
        ByteFattXmlNelDB = ByteFattXmlNelDBx
        ' One temp file per control, kept across Inits, so two controls of the same Tipo never
        ' share it.
        If NomePdfTmp = "" Then NomePdfTmp = Environ("Temp") & "\ArcDoc2" & Tipo & Guid.NewGuid().ToString("N") & ".pdf"
        ' Deletes what an earlier Init left behind, so a previous record's document cannot appear
        ' for this one.
        If IO.File.Exists(NomePdfTmp) Then Kill(NomePdfTmp)
        If ByteFattXmlNelDB Then
            Dim rs As Recordset = New Recordset
            rs.Open(db, "select * from ByteArcDoc where " & Ge.Cw("tipo", "=", Tipo) & " and " & Ge.Cw("IdTipo", "=", ID))
            If Not rs.NoMatch Then
                ByteEffettivi = rs.Field("ByteArcDoc").Value
                Visto.Visible = True
                EsisteNomePdf = True
                File.WriteAllBytes(NomePdfTmp, ByteEffettivi)
            Else
                Visto.Visible = False
                EsisteNomePdf = False
            End If
            rs.Dispose
        Else
            ' And evaluates both sides, so NomePdf runs and creates its folders even when ID is 0;
            ' a record with ID 0 never shows a file document.
            If Ge.EsisteFile(NomePdf) And ID > 0 Then
                Visto.Visible = True
                EsisteNomePdf = True
                FileCopy(NomePdf, NomePdfTmp)
            Else
                Visto.Visible = False
                EsisteNomePdf = False
            End If
        End If

    End Sub
    Protected Overrides Sub SetBoundsCore(x As Integer, y As Integer, width As Integer, height As Integer, specified As BoundsSpecified)
        ' The width is passed as the height, so the control stays square, and Visto is kept on the
        ' right edge.
        MyBase.SetBoundsCore(x, y, width, width, specified)
        Me.Visto.Left = Me.Width - Me.Visto.Width
    End Sub

    Private Sub ArcDoc_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        Modificato = True
        myLogger.Debug("ArcDoc_MouseClick", "")
        Dim Frm As ArcDocFrm = New ArcDocFrm
        Frm.Ctrl = Me
        Frm.Ge = Ge
        myLogger.Debug("1 ArcDoc_MouseClick NomePdfTmp=" & NomePdfTmp, "")
        Frm.NomePdfTmp = NomePdfTmp
        Frm.LbTipoId.Text = "Id " & Me.ID.ToString & " tipo " & Me.Tipo
        Frm.ShowDialog()
        Frm.Dispose()
        myLogger.Debug("ArcDoc_MouseClick fatto Frm.ShowDialog NomePdfTmp=" & NomePdfTmp, "")
        ' After the dialog closes, the state depends only on whether the temp file still exists.
        If Ge.EsisteFile(NomePdfTmp) Then
            myLogger.Debug("ArcDoc_MouseClick il file NomePdfTmp=" & NomePdfTmp & " esiste", "")
            Visto.Visible = True
            EsisteNomePdf = True
        Else
            myLogger.Debug("ArcDoc_MouseClick il file NomePdfTmp=" & NomePdfTmp & " non esiste", "")
            Visto.Visible = False
            EsisteNomePdf = False
        End If
    End Sub
    ''' <summary>
    ''' Builds the archive path and creates any missing folders as a side effect. For example,
    ''' DirArcDoc "D", Tipo "A", Anno 7 and ID 42 give D\A\7\42.pdf; with Anno 0 the path is
    ''' D\A\42.pdf.
    ''' </summary>
    Public Function NomePdf() As String

        If IO.Directory.Exists(DirArcDoc) = False Then MkDir(DirArcDoc)
        If IO.Directory.Exists(DirArcDoc & "\" & Tipo) = False Then MkDir(DirArcDoc & "\" & Tipo)
        If Me.Anno > 0 Then
            If IO.Directory.Exists(DirArcDoc & "\" & Tipo & "\" & Me.Anno) = False Then MkDir(DirArcDoc & "\" & Tipo & "\" & Me.Anno)
            Return DirArcDoc & "\" & Tipo & "\" & Me.Anno & "\" & ID & ".pdf"
        Else
            Return DirArcDoc & "\" & Tipo & "\" & ID & ".pdf"
        End If
    End Function

    Public Sub Salva(ByVal IDx As Long)

        If Modificato Then
            ' ID is replaced before any path or query uses it, so a record that has just received
            ' its key is saved under that key.
            ID = IDx
            Dim MyPdf = New McPdfCls(Ge)
            If ByteFattXmlNelDB Then
                If IO.File.Exists(NomePdfTmp) Then
                    Dim rs As Recordset = New Recordset
                    Dim ArcDocByte() As Byte

                    Try
                        rs.Open(db, "select * from ByteArcDoc where " & Ge.Cw("tipo", "=", Tipo) & " and " & Ge.CW("IdTipo", "=", ID))

                        ' Inserts a row when none matches Tipo and IdTipo, and updates it
                        ' otherwise, so each pair keeps at most one row.
                        If rs.NoMatch Then
                            rs.AddNew()
                        Else
                            rs.Edit()
                        End If
                        rs.Field("Tipo").Value = Tipo
                        rs.Field("IdTipo").Value = ID
                        ArcDocByte = IO.File.ReadAllBytes(NomePdfTmp)
                        rs.Field("ByteArcDoc").Value = ArcDocByte
                        rs.Update()
                    Finally
                        rs.Dispose()
                    End Try

                Else
                    db.Delete("ByteArcDoc", "IdTipo", ID, "Tipo", Tipo)
                End If

            Else
                If IO.File.Exists(NomePdfTmp) Then
                    FileCopy(NomePdfTmp, NomePdf)
                Else
                    ' Any failure while deleting the archive file, for example when it does not
                    ' exist, is ignored.
                    Try
                        Kill(NomePdf)
                    Catch ex As Exception
                    End Try

                End If
            End If
            Modificato = False
        End If
    End Sub
    Public Sub Elimina()
        If ByteFattXmlNelDB Then
            ' Uses the ID currently held, which is the one from Init or the last Salva.
            db.Delete("ByteArcDoc", "IdTipo", ID, "Tipo", Tipo)
        Else
            If System.IO.File.Exists(NomePdf) Then Kill(NomePdf)
        End If

    End Sub
    Private Sub Visto_Click(sender As Object, e As EventArgs) Handles Visto.Click
        ' Clicking the mark opens the same dialog as clicking the control.
        ArcDoc_MouseClick(Nothing, Nothing)
    End Sub

    Private Sub ArcDoc_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.TabStop = False
    End Sub
    Private Sub ArcDoc_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub
End Class
