' Turns a slash-separated font description such as "Arial/10/True/False/True" into a Font object.
' The fields are name, size and then bold, italic and underline flags. The flags are strings that
' VB converts to Boolean.
Imports system.Runtime.InteropServices
Imports System.Drawing.Printing
Namespace Mpu
Module Funzioni
    Public Function DecodificaFont(ByVal fontX As String) As System.Drawing.Font
        Dim FontName1 As String
        Dim FontSize1 As String
        Dim Grassetto, Corsivo As String

        ' DecodificaFont needs at least five parts; a shorter string throws
        ' IndexOutOfRangeException before any font is made.
        Dim Split As String() = fontX.ToString.Split(New [Char]() {"/"c})
        FontName1 = Split(0)
        FontSize1 = Split(1)
        Grassetto = Split(2)
        Corsivo = Split(3)

        ' Each flag is ORed onto the style, so bold and italic combine; the font is made once.
        Dim Stile As FontStyle = FontStyle.Regular
        ' "True" or "False" converts implicitly; any other text throws InvalidCastException. The
        ' example above gives Arial 10 Bold|Underline.
        If Grassetto Then Stile = Stile Or FontStyle.Bold
        If Corsivo Then Stile = Stile Or FontStyle.Italic
        Dim Sottolineato As String = Split(4)
        If Sottolineato Then Stile = Stile Or FontStyle.Underline
        Dim Font1 As New Font(FontName1, CSng(FontSize1), Stile)

        'sottolineato (4)
        'barrato     (5)
        ' style       (6)

        Return Font1
    End Function

    ''' <summary>
    ''' An older decoder that reads only name, size and bold, and ignores any other fields.
    ''' </summary>
    Public Function xDecodificaFont(ByVal fontX As String) As System.Drawing.Font
        Dim FontName1 As String
        Dim FontSize1 As String
        Dim Grassetto As String

        Dim Split As String() = fontX.ToString.Split(New [Char]() {"/"c})
        FontName1 = Split(0)
        FontSize1 = Split(1)
        Grassetto = Split(2)

        ' The Regular font is built first and then replaced when the bold flag converts to True.
        Dim Font1 As New Font(FontName1, FontSize1)
        If Grassetto Then
            Font1 = New Font(FontName1, CSng(FontSize1), FontStyle.Bold)
        End If

        'sottolineato (4)
        'barrato     (5)
        ' style       (6)

        Return Font1
    End Function

End Module
End Namespace
