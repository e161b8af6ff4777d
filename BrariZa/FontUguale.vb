''' <summary>
''' Sets a control's font only when it differs. Mono repaints a control on every font assignment,
''' where .NET skips an equal font, so a font set while painting would repaint forever.
''' </summary>
Friend Module FontUguale
    Friend Sub ImpostaFont(ByVal c As Control, ByVal f As Font)
        If Not c.Font.Equals(f) Then c.Font = f
    End Sub
End Module
