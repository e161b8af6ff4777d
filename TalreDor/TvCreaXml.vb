''' <summary>
''' Opens an XML element with a text value and later closes it on a caller-supplied XmlTextWriter;
''' each ApriNodo needs a matching ChiudiNodo, and nesting follows call order.
''' </summary>
Public Class TvCreaXml
    '---------------------------------------------------------------
    ' apre un nodo xml
    '---------------------------------------------------------------
    Public Sub ApriNodo(ByVal livello As String, ByVal nodoName As String, ByVal writer As System.Xml.XmlTextWriter, Optional ByVal chiave As String = "nessuna chiave")
        ' The element name comes from livello, not nodoName.
        writer.WriteStartElement(livello)
        ' nodoName becomes the element's text, so children written before ChiudiNodo follow it.
        writer.WriteString(nodoName)
    End Sub
    '--------------------------------------------------------------------
    ' chiude un nodo xml
    '--------------------------------------------------------------------
    Public Sub ChiudiNodo(ByVal writer As System.Xml.XmlTextWriter)
        ' Closes the innermost open element on this writer.
        writer.WriteEndElement()
    End Sub

End Class
