''' <summary>
''' Shared Guid keys, one per price type; ucPreishistorie takes such a Guid as PreisTypID to select
''' which history the data layer reads. The fields are not ReadOnly, so reassigning one changes the
''' key for all users.
''' </summary>
Public Class PM_PreisTypID
    Public Shared Standard As New Guid("77EBD3C9-7ACE-4D2D-873A-0871FB395024")
    Public Shared Betriebskosten As New Guid("EC8C0AAC-D671-47A3-B8AF-8D79E59FEE3A")
    Public Shared Heizkosten As New Guid("6C8FB599-F942-4B8E-873D-77B835B45715")
    Public Shared Versicherung_Wert As New Guid("5FDBC687-469F-47B3-8250-7557027DEFA4")
    Public Shared Versicherung_Zugang As New Guid("FBEFD9E2-194A-4228-B25A-C91929D7ED1E")
    Public Shared Versicherung_Abgang As New Guid("6ECACD0F-1712-4491-AE08-D7750AC20B50")
    Public Shared Versicherung_Versicherungsflaeche As New Guid("92BBE4AF-DFD7-4B05-8819-7A388EF4383B")
    Public Shared Versicherung_Investitionsdeckung As New Guid("4F37D3E0-E334-4F0B-814D-DBCBFF5B42BD")

End Class
