''' <summary>
''' States a form gives its controls. UserVisDis (shown to the user but disabled) is 0, so assigned to
''' Enabled it gives False.
''' </summary>
Public Interface MgrControlliPosizioniIF
    Enum genStato
        UserVisDis = 0
    End Enum
End Interface
