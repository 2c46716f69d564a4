''' <summary>
''' Obligation types; the values are stored as auflagentyp and ToString is the display text.
''' </summary>
Public Enum EnumAuflagenType
    Einmalig = 1
    Wiederkehrend = 2
    Vorschrift = 3
End Enum
