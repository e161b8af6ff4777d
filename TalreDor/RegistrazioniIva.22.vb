Imports MdbSQL
Imports GeneralCls
Imports BrariZa
Imports System.IO
Imports EngineXml
Imports System.Xml.Serialization

Partial Public Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the stored XML for the self-invoice attached to this registration. The file path comes
    ''' from the register type (03 uses the passive-invoice folder, 01 the active one), or from the
    ''' database when the XML is kept there. An existing file goes to ShowFileXml, and a missing one
    ''' raises a warning.
    ''' </summary>
    Private Sub pVisualizzaXmlRevChargeAutofattura_Click(sender As Object, e As EventArgs) Handles pVisualizzaXmlRevChargeAutofattura.Click
        If Me.NomeFileXmlRevChargeAutofattura.Value <> "" Then
            Dim FileXml$ = ""
            Select Case Me.TipoRiva
                Case "03"
                    FileXml = Ge.CartFattElettrPassiveContabilizzate(DbDitta.DirDittaCorrente) + "\" + Me.NomeFileXmlRevChargeAutofattura.Value
                Case "01"
                    FileXml = Ge.CartFattElettrAttiveContabilizzate(DbDitta.DirDittaCorrente) + "\" + Me.NomeFileXmlRevChargeAutofattura.Value
                ' Other register types leave FileXml empty, so only the database branch below can
                ' still supply a file.
                Case Else
                    MsgBox("Registro iva di tipo " & Me.TipoRiva & " per il quale non è previsto collegamento con fatture elettroniche")
            End Select
            Dim Sorgente$ = ""
            ' The database copy replaces any folder path and is loaded by the numeric article
            ' value, so that field must hold a number.
            If ByteFattXmlNelDB Then
                FileXml = CaricaFileXmlDalDB(CLng(Me.ArticoloRevChargeAutofattura.Value), db)
                Sorgente = "DB"
            End If
            If Ge.EsisteFile(FileXml) Then
                Dim X = New EngineXml.MAPIobjects
                X = Nothing
                ' Val of a missing or empty INI value gives 0, which turns the OpenSSL flag off;
                ' any nonzero number turns it on.
                ShowFileXml(Me, FileXml, Sorgente, "",
                            Val(Ge.ReadINIfile(db, "Varie", "OpenSSL", "")) <> 0,
                            "", X, False)
            Else
                MsgBox("Non trovo il file " & FileXml, MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

End Class
