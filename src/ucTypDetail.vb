''' <summary>
''' Detail panel for a contract type; VertragMain only keeps a field of it.
''' </summary>
Public Class ucTypDetail
    Inherits System.Windows.Forms.UserControl
End Class
