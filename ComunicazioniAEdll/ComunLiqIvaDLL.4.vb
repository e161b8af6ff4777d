' Checks the input of a user control for a VAT communication. One function decides whether a
' module counts as filled in. The other checks the front-page fields in a fixed order, stops at
' the first bad field and shows a message attached to it through Ge.MsgBlu. It returns False on
' that failure and True only after every check has passed.
Partial Public Class ComunLiqIvaDLL
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The module named by Lx counts as filled in unless its month and quarter fields are both
    ''' empty and AlmenoUnImporto finds no amount. Any one of the three is enough. Because And does
    ''' not short-circuit, AlmenoUnImporto is called even when a month is present.
    ''' </summary>
    Private Function ModuloCompilato(Lx As String) As Boolean
        If CampoModulo(Lx, "Mese").Value = "" And CampoModulo(Lx, "Trimestre").Value = "" And Not AlmenoUnImporto(Lx) Then
            'si presume voluto che in questi casi non ci sia il modulo
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The result starts as False, so every Exit Function below reports failure to the caller.
    ''' </summary>
    Private Function ControlloDatiFrontespizio() As Boolean
        ControlloDatiFrontespizio = False
        ' The taxpayer code is accepted either as a VAT number or as a fiscal code.
        If Ge.CheckPivaOppureCodFisc(CodiceFiscale.Value, 0, "PARTITA IVA o CODICE FISCALE", True) = False Then
            Ge.MsgBlu(CodiceFiscale, CodiceFiscale.zCaption & " errato", ParentForm, 0, 0)
            Exit Function
        End If
        ' Tax years before 2017 are rejected: 2016 fails and 2017 passes.
        If AnnoImposta.Value < 2017 Then
            Ge.MsgBlu(AnnoImposta, AnnoImposta.zCaption & " ERRATO", ParentForm, 0, 0)
            Exit Function
        End If
        If Ge.CheckPartitaIva(PartitaIVA.Value, 0, "PARTITA IVA", True) = False Then
            Ge.MsgBlu(PartitaIVA, PartitaIVA.zCaption & "errata", ParentForm, 0, 0)
            Exit Function
        End If
        ' The optional identifiers here and below are validated only when they are not empty.
        If PIVAControllante.Value <> "" Then
            If Ge.CheckPartitaIva(PIVAControllante.Value, 0, "PARTITA IVA", True) = False Then
                Ge.MsgBlu(PIVAControllante, PIVAControllante.zCaption & "errata", ParentForm, 0, 0)
                Exit Function
            End If
        End If
        ' Values are compared as strings, so only empty or "1" to "13" pass; "0" or "01" is
        ' rejected.
        Select Case UltimoMese.Value
            Case "", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13"
            Case Else
                Ge.MsgBlu(UltimoMese, UltimoMese.zCaption & " errato", ParentForm, 0, 0)
                Exit Function
        End Select
        If CFDichiarante.Value <> "" Then
            If Ge.CheckPivaOppureCodFisc(CFDichiarante.Value, 0, "PARTITA IVA o CODICE FISCALE", True) = False Then
                Ge.MsgBlu(CFDichiarante, CFDichiarante.zCaption & " errato", ParentForm, 0, 0)
                Exit Function
            End If
        End If
        ' Role codes accept only empty or the strings "1" to "15".
        Select Case CodiceCaricaDichiarante.Value
            Case "", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15"
            Case Else
                Ge.MsgBlu(CodiceCaricaDichiarante, CodiceCaricaDichiarante.zCaption & " errato", ParentForm, 0, 0)
                Exit Function
        End Select
        If CodiceFiscaleSocieta.Value <> "" Then
            If Ge.CheckPivaOppureCodFisc(CodiceFiscaleSocieta.Value, 0, "PARTITA IVA o CODICE FISCALE", True) = False Then
                Ge.MsgBlu(CodiceFiscaleSocieta, CodiceFiscaleSocieta.zCaption & " errato", ParentForm, 0, 0)
                Exit Function
            End If
        End If
        If CFIntermediario.Value <> "" Then
            If Ge.CheckPivaOppureCodFisc(CFIntermediario.Value, 0, "PARTITA IVA o CODICE FISCALE", True) = False Then
                Ge.MsgBlu(CFIntermediario, CFIntermediario.zCaption & " errato", ParentForm, 0, 0)
                Exit Function
            End If
        End If
        If CodiceFiscaleDichiarante.Value <> "" Then
            If Ge.CheckPivaOppureCodFisc(CodiceFiscaleDichiarante.Value, 0, "PARTITA IVA o CODICE FISCALE", True) = False Then
                Ge.MsgBlu(CodiceFiscaleDichiarante, CodiceFiscaleDichiarante.zCaption & " errato", ParentForm, 0, 0)
                Exit Function
            End If
        End If
        Select Case CodiceCarica.Value
            Case "", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15"
            Case Else
                Ge.MsgBlu(CodiceCarica, CodiceCarica.zCaption & " errato", ParentForm, 0, 0)
                Exit Function
        End Select
        ' When the taxpayer code also passes as a VAT number, the declarant fiscal code becomes
        ' mandatory.
        If Ge.CheckPartitaIva(CodiceFiscale.Value, 0, "PARTITA IVA", True) Then
            If CFDichiarante.Value = "" Then
                Ge.MsgBlu(CFDichiarante, "inserire il codice fiscale dichiarante", ParentForm, 0, 0)
                Exit Function
            End If
        End If
        ' A declarant code needs a role code, but a role code without a declarant code still
        ' passes.
        If CFDichiarante.Value <> "" And CodiceCaricaDichiarante.Value = "" Then
            Ge.MsgBlu(CodiceCaricaDichiarante, "inserire il codice carica dichiarante", ParentForm, 0, 0)
            Exit Function
        End If

        ' This line is reached only when every check above has passed.
        ControlloDatiFrontespizio = True

    End Function

End Class
