''' <summary>
''' What FAddIndex adds: a new base year or a new year under a base year.
''' </summary>
Public Enum EnumArt
    Basisjahr
    Jahr
End Enum
