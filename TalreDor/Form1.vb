''' <summary>
''' Declares a class that has no members of its own and adds no behavior.
''' </summary>
Public Class Form1

End Class
