''' <summary>
''' Groups documents by keyword (Schlagwoerter) or by document type (Schlagwoerter2); the names are also column names.
''' </summary>
Public Enum EnumUnterscheidungSchlagwoerter
    Schlagwoerter
    Schlagwoerter2
End Enum
