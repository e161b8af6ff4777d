''' <summary>
''' Holds program-wide enums and one shared color in a module, so code can use them without naming
''' the module. Dimensioni gives size codes, where many alias names share seven distinct numbers.
''' McTipi gives value kinds, with -1 meaning no kind is set.
''' </summary>
Public Module Varie
    ''' <summary>
    ''' These values do not follow size order (MoltoPiccolo is 5), so keep each number when adding
    ''' or reordering members.
    ''' </summary>
    Public Enum Dimensioni
        MoltoPiccolo = 5
        ''' <summary>
        ''' No member is 0, yet an unassigned Dimensioni variable or field is 0 by default, so it
        ''' matches none of these names.
        ''' </summary>
        Piccolo = 1
        Normale = 2
        Grande = 3
        Grande_Bold = 4
        Intermedio = 6
        ' The same sizes under the other names the designer files use.
        Minima = MoltoPiccolo : Minimo = MoltoPiccolo : Minimum = MoltoPiccolo : Min = MoltoPiccolo : Micro = MoltoPiccolo : Minuscola = MoltoPiccolo : Piccolissimo = MoltoPiccolo : Piccolissimo1 = MoltoPiccolo : Piccolissimo2 = MoltoPiccolo : piccolissima = MoltoPiccolo : piccolissima5 = MoltoPiccolo : MoltoPiccola = MoltoPiccolo : Molto_Piccola = MoltoPiccolo : TantoPiccolo = MoltoPiccolo : Supersmall = MoltoPiccolo : SuperMini = MoltoPiccolo : XS = MoltoPiccolo : xSmall = MoltoPiccolo : XPiccolo = MoltoPiccolo : QUADRATINO = MoltoPiccolo : PiccolaSX = MoltoPiccolo : MoltoStretto = MoltoPiccolo : n50 = MoltoPiccolo : Five = MoltoPiccolo : cinque = MoltoPiccolo : Dimensione5 = MoltoPiccolo : PiccoloGrande = MoltoPiccolo
        ''' <summary>
        ''' An alias is the same number as its target, so Dimensioni.Small = Dimensioni.Piccolo is
        ''' True. ToString on a value may return any of the names for that number, so the name it
        ''' prints can differ from the one assigned.
        ''' </summary>
        Piccola = Piccolo : Piccoli = Piccolo : Piccolo2 = Piccolo : Piccolo3 = Piccolo : iPiccola = Piccolo : Mini = Piccolo : Small = Piccolo : Small_1 = Piccolo : S = Piccolo : p = Piccolo : Stretto = Piccolo : Stretta = Piccolo : PiuStretto = Piccolo : Sottile = Piccolo : SottoMezzo = Piccolo : Font8 = Piccolo : pn8_5 = Piccolo : n75 = Piccolo : One = Piccolo : uno = Piccolo : Dimensione1 = Piccolo : Eccezzioni_Piccolo_10_blackx = Piccolo : H90x90 = Piccolo : MslCaption = Piccolo
        Media = Intermedio : MediaMedia = Intermedio : iMedia = Intermedio : iMedia2 = Intermedio : iMedia3 = Intermedio : MediaPiccola = Intermedio : MedioPiccola2 = Intermedio : PiccolaMedia = Intermedio : Mediobasso = Intermedio : GrandePiccola = Intermedio : QuasiNormale = Intermedio : X9 = Intermedio : sei = Intermedio : Dimensione6 = Intermedio : Grandino = Intermedio
        ''' <summary>
        ''' Names such as NonDefinita and Nessuna are also 2 here, so a control given one of them
        ''' gets the Normale size.
        ''' </summary>
        Medio = Normale : Medio4 = Normale : Medio4a = Normale : Medio5 = Normale : Medi = Normale : Medium = Normale : M = Normale : MM = Normale : XM = Normale : X = Normale : Normal = Normale : Nor = Normale : cNormale = Normale : StNormale = Normale : StMedio = Normale : Standard = Normale : Std = Normale : xStd = Normale : X01_Standard = Normale : n100 = Normale : X10 = Normale : pn9_75 = Normale : Two = Normale : due = Normale : Dimensione2 = Normale : X2 = Normale : Quattro = Normale : NonDefinita = Normale : NonDefinito = Normale : NonSpecificata = Normale : Nessuna = Normale : Personalizzata = Normale : Variabile = Normale : SuAuto = Normale : Visualizza = Normale : Immagine = Normale : Giordi = Normale : Pop = Normale : StSottoCodice = Normale : StNote = Normale : NoCaption = Normale : SuLabel = Normale : Capoverso = Normale : CodArticolo = Normale : OreMinuti = Normale : EccezioneDiSacco = Normale : Me_Padre_50 = Normale : check = Normale : Lungo = Normale : TreSpazi = Normale : doppiaRiga = Normale
        g = Grande : Large = Grande : Large_1 = Grande : sLarge = Grande : Xlarge = Grande : iGrande = Grande : cGrande = Grande : Grande3 = Grande : Alta = Grande : PiuGrande = Grande : MediaGrande = Grande : medioGrande = Grande : GrandeMedia = Grande : Mediumbig = Grande : MaxMedio = Grande : Massima = Grande : Gigante = Grande : Font14 = Grande : n125 = Grande : Three = Grande : tre = Grande : Dimensione3 = Grande : X0001_Titolo = Grande
        GrandissimoGrassetto = Grande_Bold : GNormale = Grande_Bold : PIUpiu = Grande_Bold : Mediograssetto = Grande_Bold : MoltoGrande = Grande_Bold : ExtraGrande = Grande_Bold : Enorme = Grande_Bold : XXlarge = Grande_Bold : Doppio = Grande_Bold : MaxMaxMedio = Grande_Bold : X0002_Titolo = Grande_Bold
        ' A size of its own, drawn only by iDatiText (11 points, not bold).
        Grandissimo = 7
    End Enum
    ''' <summary>
    ''' A McTipi variable left unassigned defaults to 0, which is Stringa, not NonImpostato, so the
    ''' unset state must be assigned explicitly.
    ''' </summary>
    Public Enum McTipi
        Stringa = 0
        Valuta = 1
        Intero = 2
        Data = 3
        Check = 4
        NonImpostato = -1
    End Enum

    ''' <summary>
    ''' A public field rather than a constant, so any code can reassign it, and every later reader
    ''' sees the new color.
    ''' </summary>
    Public ColSeCollegatoConTaInte As System.Drawing.Color = System.Drawing.Color.LightSlateGray
End Module
