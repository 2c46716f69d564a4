' Stand-in for the framework's WinForms controls (TORTERIO.*, ADGV, CheckBoxComboBox, Theming, grid tools).

Namespace TORTERIO

    Public Class TORTERIO_DataGridView
        Inherits DataGridView
    End Class

    Public Class TORTERIO_TreeView
        Inherits TreeView
    End Class

    Public Class TORTERIO_TabControl
        Inherits TabControl
        Public Sub New(tabPadding As Size)
            Padding = New Point(tabPadding.Width, tabPadding.Height)
        End Sub
    End Class

    Public Class TORTERIO_LinkColumn
        Inherits DataGridViewLinkColumn
    End Class

    Public Class DataGridFilterBox
        Inherits UserControl
        Public Property Datagrid As DataGridView
        Public Property ExcludeColumns As String()
        Public Property FilterDelay As Integer
        Public Property FilterLabel As Label
        Public Property FilterPrefix As String
        Public Property FilterPrefixOr As Boolean
        Public Property ManualFilter As String
        Public Property ManualFilterOr As Boolean
        Public Property SetFiltertext As String
    End Class

    Public Class ControlContentChangedProvider
        Public Sub SetNotification(ctrl As Control, text As String)
            Throw New NotImplementedException()
        End Sub
    End Class

End Namespace

Namespace TORTERIO.ADGV

    Public Enum ADGVColumnHeaderCellBehavior
        [Default]
        DropDownMenu
    End Enum

    Public Enum ADGVFilterMenuDateTimeGrouping
        Month
        Advanced
    End Enum

    Public Class AdvancedDataGridView
        Inherits DataGridView
        Public Property DefaultCellBehavior As ADGVColumnHeaderCellBehavior
        Public Property DefaultDateTimeGrouping As ADGVFilterMenuDateTimeGrouping
        Public Property SortDescription As Dictionary(Of String, String)
        Public ReadOnly Property FilterString As String
        Public Event FilterStringChanged As EventHandler

        Public Sub ClearFilter(fireEvent As Boolean, column As DataGridViewColumn)
            Throw New NotImplementedException()
        End Sub
    End Class

End Namespace

Namespace TORTERIO.CheckBoxComboBox

    Public Class CheckBoxProperties
        Public Property ForeColor As Color
    End Class

    Public Class CheckBoxComboBoxItem
        Inherits CheckBox
    End Class

    Public Class CheckBoxComboBox
        Inherits ComboBox
        Public Property CheckBoxProperties As CheckBoxProperties
        Public Property DisplayMemberSingleItem As String
        Public ReadOnly Property CheckBoxItems As New List(Of CheckBoxComboBoxItem)
        Public Event CheckBoxCheckedChanged As EventHandler
    End Class

End Namespace

Namespace TORTERIO.TORTERIO_Theming

    Public Class Theme
        Public Property AccentColor As Color = SystemColors.Highlight
        Public Property TextColor As Color = SystemColors.ControlText
        Public Property IndicatorColorGreen As Color = Color.LightGreen
        Public Property IndicatorColorRed As Color = Color.LightCoral
        Public Property IndicatorColorOrange As Color = Color.Orange
    End Class

    Public Class Theming
        Public Shared Property CurrentTheme As New Theme
    End Class

End Namespace

Namespace TORTERIO.RKVView.CommonUIControls.Tools

    Public Class DataGridViewServiceProvider
        Public Shared Sub Register(grid As DataGridView)
            Throw New NotImplementedException()
        End Sub

        Public Shared Sub Fill(grid As DataGridView, data As Object)
            Throw New NotImplementedException()
        End Sub
    End Class

End Namespace

Namespace TORTERIO.Tools

    Public Class DataGridViewTools
        Public Shared Sub DoubleBuffered(grid As DataGridView, enabled As Boolean)
            Throw New NotImplementedException()
        End Sub
    End Class

End Namespace
