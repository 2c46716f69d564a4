' Stand-in for the host program that loads the plug-in: sets the active project with its data source
' (setting GARLAREN_DB) and the current user (setting GARLAREN_USER, default 1), registers VertragMain
' with the plug-in manager under its full type name, shows it docked in a window and runs the message loop.
' Start arguments make the host's calls: FromWI (before Load), AssignHID=<hid> (after Load), Vertrag=<autoid> (session value to show it).
Imports GarlaRen
Imports TORTERIO.DRARALIO
Imports TORTERIO.PlugInLib
Imports TORTERIO.XMLStructure

Public Module Host

    Public Sub Main(args As String())
        Application.EnableVisualStyles()
        XMLProject.ActiveProject = New XMLProject(New TORTERIODataSource())
        DRARALIOSecurityProvider.Login(CInt(If(Environment.GetEnvironmentVariable("GARLAREN_USER"), "1")))
        PlugInManager.Instance = New PlugInManager With {.SecurityProvider = New DRARALIOSecurityProvider()}
        Dim key = GetType(VertragMain).FullName
        Dim info = CType(Attribute.GetCustomAttribute(GetType(VertragMain), GetType(PlugInInfoAttribute)), PlugInInfoAttribute)
        PlugInManager.Instance.PlugIns(key) = New PlugInInfo With {.TabName = info.TabName}
        Dim frm As New Form With {.Width = 1500, .Height = 900, .StartPosition = FormStartPosition.CenterScreen}
        Dim plugIn As New VertragMain With {.PlugInManager = PlugInManager.Instance, .ContainerForm = frm, .Dock = DockStyle.Fill,
            .FromWI = Array.Exists(args, Function(a) a.Equals("FromWI", StringComparison.OrdinalIgnoreCase))}
        frm.Text = PlugInManager.Instance.PlugIns(key).TabName
        frm.Controls.Add(plugIn)
        AddHandler frm.Shown, Sub()
                                  Dim hid = Wert(args, "AssignHID"), vertrag = Wert(args, "Vertrag")
                                  If hid IsNot Nothing Then plugIn.AssignHID = hid
                                  If vertrag IsNot Nothing Then TORTERIO.SessionService.SetValue("ProzessDokumente_ShowVertrag", vertrag & ";")
                              End Sub
        Application.Run(frm)
    End Sub

    Private Function Wert(args As String(), name As String) As String
        Return Array.Find(args, Function(a) a.StartsWith(name & "=", StringComparison.OrdinalIgnoreCase))?.Substring(name.Length + 1)
    End Function

End Module
