Public Module Varie
    ''' <summary>
    ''' These values do not follow size order (MoltoPiccolo is 5), so keep each number when adding
    ''' or reordering members.
    ''' </summary>
    Public Enum Dimensioni
        MoltoPiccolo = 5
        Piccolo = 1
        Normale = 2
        Grande = 3
        Grande_Bold = 4
        Intermedio = 6
    End Enum
    Public Enum McTipi
        Stringa = 0
        Valuta = 1
        Intero = 2
        Data = 3
        Check = 4
        NonImpostato = -1
    End Enum

    Public ColSeCollegatoConTaInte As System.Drawing.Color = System.Drawing.Color.LightSlateGray
End Module
