' Stand-in for the host program that loads the plug-in: sets the active project with its data
' source, shows a window and runs the message loop.
Imports TORTERIO.XMLStructure

Public Module Host

    Public Sub Main()
        Application.EnableVisualStyles()
        XMLProject.ActiveProject = New XMLProject(New TORTERIODataSource())
        Dim frm As New Form With {.Text = "Prozessdokumente", .Width = 1400, .Height = 850}
        Application.Run(frm)
    End Sub

End Module
