' Stand-in for the framework's WinForms controls (TORTERIO.*, ADGV, CheckBoxComboBox, Theming, grid tools).
Imports System.Text.RegularExpressions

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

    ''' <summary>
    ''' A search box over a grid: its text (unless empty or the prompt) filters the grid's DataView (or table's view) to
    ''' the rows where a visible bound column contains it, ANDed (ORed) with ManualFilter; FilterLabel shows the rows listed.
    ''' </summary>
    Public Class DataGridFilterBox
        Inherits UserControl
        Public Const Prompt As String = "Suchtext hier eingeben..."
        Private ReadOnly m_Box As New TextBox With {.Dock = DockStyle.Fill}
        Private WithEvents m_Timer As New Timer
        Private m_Grid As DataGridView
        Public Property ExcludeColumns As String()
        Public Property FilterLabel As Label
        Public Property FilterPrefix As String
        Public Property FilterPrefixOr As Boolean
        Public Property ManualFilter As String
        Public Property ManualFilterOr As Boolean

        Public Sub New()
            Controls.Add(m_Box)
            AddHandler m_Box.TextChanged, Sub()
                                              m_Timer.Stop()
                                              If m_Box.Focused Then m_Timer.Start()
                                          End Sub
            AddHandler m_Box.Enter, Sub() If m_Box.Text = Prompt Then m_Box.Text = ""
            AddHandler m_Box.Leave, Sub() If m_Box.Text = "" Then SetFiltertext = Prompt
        End Sub

        Public Property FilterDelay As Integer
            Get
                Return m_Timer.Interval
            End Get
            Set(value As Integer)
                m_Timer.Interval = Math.Max(1, value)
            End Set
        End Property

        Public Property Datagrid As DataGridView
            Get
                Return m_Grid
            End Get
            Set(value As DataGridView)
                If m_Grid IsNot Nothing Then RemoveHandler m_Grid.DataSourceChanged, AddressOf GridDataSourceChanged
                m_Grid = value
                If m_Grid IsNot Nothing Then AddHandler m_Grid.DataSourceChanged, AddressOf GridDataSourceChanged
            End Set
        End Property

        Public Property SetFiltertext As String
            Get
                Return m_Box.Text
            End Get
            Set(value As String)
                m_Box.Text = value
                m_Box.ForeColor = If(value = Prompt, SystemColors.GrayText, SystemColors.WindowText)
                ApplyFilter()
            End Set
        End Property

        Private Sub Tick(sender As Object, e As EventArgs) Handles m_Timer.Tick
            m_Timer.Stop()
            m_Box.ForeColor = SystemColors.WindowText
            ApplyFilter()
        End Sub

        Private Sub GridDataSourceChanged(sender As Object, e As EventArgs)
            ApplyFilter()
        End Sub

        ''' <summary>The row filter for the current text over the columns of the grid's view.</summary>
        Private Function BuildFilter(dv As DataView) As String
            Dim text = m_Box.Text.Trim()
            Dim f = ""
            If text <> "" AndAlso text <> Prompt Then
                Dim pattern = "'*" & Regex.Replace(text.Replace("'", "''"), "[\[\]\*%]", "[$0]") & "*'"
                f = String.Join(" OR ", m_Grid.Columns.Cast(Of DataGridViewColumn)().
                    Where(Function(c) c.Visible AndAlso dv.Table.Columns.Contains(c.DataPropertyName) AndAlso
                              Not If(ExcludeColumns, {}).Contains(c.Name)).
                    Select(Function(c) "Convert([" & c.DataPropertyName & "], 'System.String') LIKE " & pattern).Distinct())
                If f = "" Then f = "1=0"
            End If
            If Not String.IsNullOrEmpty(ManualFilter) Then f = If(f = "", ManualFilter, "(" & ManualFilter & ")" & If(ManualFilterOr, " OR ", " AND ") & "(" & f & ")")
            Return f
        End Function

        Private Sub ApplyFilter()
            Dim dv = If(TryCast(m_Grid?.DataSource, DataView), TryCast(m_Grid?.DataSource, DataTable)?.DefaultView)
            If dv Is Nothing Then Return
            Dim adgv = TryCast(m_Grid, ADGV.AdvancedDataGridView)
            If adgv IsNot Nothing Then
                adgv.SearchFilter = BuildFilter(dv)
            Else
                dv.RowFilter = BuildFilter(dv)
            End If
            If FilterLabel IsNot Nothing Then FilterLabel.Text = "Anzahl: " & dv.Count
        End Sub
    End Class

    Public Class ControlContentChangedProvider
        Inherits ErrorProvider
        Public Sub SetNotification(ctrl As Control, text As String)
            SetError(ctrl, text)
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
        Public Event FilterStringChanged As EventHandler
        ''' <summary>The values each filtered column keeps (its header menu); with a loaded filter and SearchFilter they filter the bound DataView.</summary>
        Protected ReadOnly ColumnFilters As New Dictionary(Of DataGridViewColumn, List(Of Object))
        Private m_SearchFilter As String = ""
        Private m_LoadedFilter As String = ""

        Public ReadOnly Property FilterString As String
            Get
                Return String.Join(" AND ", {m_LoadedFilter}.Concat(ColumnFilters.Select(Function(f) Ausdruck(f.Key.DataPropertyName, f.Value))).Where(Function(f) f <> ""))
            End Get
        End Property

        Private Shared Function Ausdruck(feld As String, werte As List(Of Object)) As String
            Dim teile As New List(Of String)
            If werte.Any(Function(v) IsDBNull(v)) Then teile.Add("[" & feld & "] IS NULL")
            Dim rest = werte.Where(Function(v) Not IsDBNull(v)).Select(Function(v) If(TypeOf v Is String, "'" & CStr(v).Replace("'", "''") & "'",
                If(TypeOf v Is Date, CDate(v).ToString("\#MM\/dd\/yyyy HH:mm:ss\#", Globalization.CultureInfo.InvariantCulture), Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)))).ToList()
            If rest.Count > 0 Then teile.Add("[" & feld & "] IN (" & String.Join(", ", rest) & ")")
            Return "(" & If(teile.Count = 0, "1=0", String.Join(" OR ", teile)) & ")"
        End Function

        ''' <summary>Replaces all column filters by a stored FilterString.</summary>
        Public Sub LoadFilter(filter As String)
            ColumnFilters.Clear()
            m_LoadedFilter = If(filter, "")
            ApplyFilters()
            RaiseEvent FilterStringChanged(Me, EventArgs.Empty)
        End Sub

        Friend Property SearchFilter As String
            Get
                Return m_SearchFilter
            End Get
            Set(value As String)
                m_SearchFilter = value
                ApplyFilters()
                RaiseEvent FilterStringChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Sub ApplyFilters()
            Dim dv = TryCast(DataSource, DataView)
            If dv IsNot Nothing Then dv.RowFilter = String.Join(" AND ", {FilterString, m_SearchFilter}.Where(Function(f) f <> "").Select(Function(f) "(" & f & ")"))
        End Sub

        Protected Overrides Sub OnDataSourceChanged(e As EventArgs)
            ApplyFilters()
            MyBase.OnDataSourceChanged(e)
        End Sub

        ''' <summary>Removes the filter of column (of all columns when Nothing).</summary>
        Public Sub ClearFilter(fireEvent As Boolean, column As DataGridViewColumn)
            If column Is Nothing Then ColumnFilters.Clear() : m_LoadedFilter = "" Else ColumnFilters.Remove(column)
            ApplyFilters()
            If fireEvent Then RaiseEvent FilterStringChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnCellPainting(e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            If e.RowIndex <> -1 OrElse e.ColumnIndex < 0 OrElse e.Handled OrElse DefaultCellBehavior <> ADGVColumnHeaderCellBehavior.DropDownMenu Then Return
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim x = e.CellBounds.Right - 12, y = e.CellBounds.Top + e.CellBounds.Height \ 2 - 2
            e.Graphics.FillPolygon(If(ColumnFilters.ContainsKey(Columns(e.ColumnIndex)), Brushes.Green, Brushes.Gray), {New Point(x, y), New Point(x + 8, y), New Point(x + 4, y + 5)})
            e.Handled = True
        End Sub

        ''' <summary>A click on the header's drop-down mark opens the column's filter menu; elsewhere it sorts.</summary>
        Protected Overrides Sub OnColumnHeaderMouseClick(e As DataGridViewCellMouseEventArgs)
            Dim col = Columns(e.ColumnIndex)
            Dim dv = TryCast(DataSource, DataView)
            If DefaultCellBehavior <> ADGVColumnHeaderCellBehavior.DropDownMenu OrElse e.Button <> MouseButtons.Left OrElse e.X < col.Width - 16 OrElse
                dv Is Nothing OrElse Not dv.Table.Columns.Contains(col.DataPropertyName) Then
                MyBase.OnColumnHeaderMouseClick(e)
                Return
            End If
            Dim werte = dv.Table.Rows.Cast(Of DataRow)().Select(Function(r) r(col.DataPropertyName)).Distinct().OrderBy(Function(v) If(IsDBNull(v), Nothing, v)).ToList()
            Using menu As New ADGVFilterMenu(col.HeaderText, werte, If(ColumnFilters.ContainsKey(col), ColumnFilters(col), werte))
                menu.Location = PointToScreen(New Point(GetColumnDisplayRectangle(col.Index, False).Left, ColumnHeadersHeight))
                Select Case menu.ShowDialog(Me)
                    Case DialogResult.OK
                        If menu.Gewaehlt.Count = werte.Count Then ColumnFilters.Remove(col) Else ColumnFilters(col) = menu.Gewaehlt
                    Case DialogResult.Ignore
                        ColumnFilters.Remove(col)
                    Case Else
                        Return
                End Select
            End Using
            ApplyFilters()
            Invalidate()
            RaiseEvent FilterStringChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A column's filter menu: its values to tick; OK keeps the ticked ones, Ignore ("Filter entfernen") removes the filter.</summary>
    Public Class ADGVFilterMenu
        Inherits Form
        Public ReadOnly Werte As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
        Private ReadOnly m_Werte As List(Of Object)

        Public Sub New(titel As String, liste As List(Of Object), gewaehlt As List(Of Object))
            Text = titel
            FormBorderStyle = FormBorderStyle.SizableToolWindow
            StartPosition = FormStartPosition.Manual
            ShowInTaskbar = False
            Size = New Size(280, 320)
            m_Werte = liste
            For Each v In liste
                Werte.Items.Add(If(IsDBNull(v), "(Leer)", If(TypeOf v Is Date AndAlso CDate(v) = CDate(v).Date, CDate(v).ToShortDateString(), v.ToString())), gewaehlt.Contains(v))
            Next
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
            Dim leiste As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 30, .FlowDirection = FlowDirection.RightToLeft}
            leiste.Controls.AddRange({New Button With {.Text = "Abbrechen", .DialogResult = DialogResult.Cancel}, ok, New Button With {.Text = "Filter entfernen", .DialogResult = DialogResult.Ignore, .AutoSize = True}})
            Controls.AddRange({Werte, leiste})
            AcceptButton = ok
        End Sub

        Public ReadOnly Property Gewaehlt As List(Of Object)
            Get
                Return Werte.CheckedIndices.Cast(Of Integer)().Select(Function(i) m_Werte(i)).ToList()
            End Get
        End Property
    End Class

End Namespace

Namespace TORTERIO.CheckBoxComboBox

    Public Class CheckBoxProperties
        Public Property ForeColor As Color
    End Class

    ''' <summary>An entry of a CheckBoxComboBox; Visible says whether the drop-down offers it.</summary>
    Public Class CheckBoxComboBoxItem
        Inherits CheckBox
        Public Shadows Property Visible As Boolean = True
    End Class

    ''' <summary>
    ''' A combo box whose entries are check boxes, shown in a drop-down that stays open; the face
    ''' lists the checked entries. CheckBoxItems(i + 1) belongs to Items(i); CheckBoxItems(0) is the
    ''' control's own blank entry. A tick raises CheckBoxCheckedChanged, then SelectedIndexChanged.
    ''' With a DataSource, a Boolean ValueMember property of each item is kept equal to its check box.
    ''' </summary>
    Public Class CheckBoxComboBox
        Inherits ComboBox
        Private ReadOnly m_CheckBoxes As New List(Of CheckBoxComboBoxItem) From {New CheckBoxComboBoxItem}
        Private ReadOnly m_DropDown As New ToolStripDropDown With {.AutoClose = True}
        Public Property CheckBoxProperties As CheckBoxProperties
        Public Property DisplayMemberSingleItem As String
        Public Event CheckBoxCheckedChanged As EventHandler

        Public Sub New()
            DrawMode = DrawMode.OwnerDrawFixed
        End Sub

        Public ReadOnly Property CheckBoxItems As List(Of CheckBoxComboBoxItem)
            Get
                While m_CheckBoxes.Count > Items.Count + 1
                    m_CheckBoxes.RemoveAt(m_CheckBoxes.Count - 1)
                End While
                For i = 0 To Items.Count - 1
                    If m_CheckBoxes.Count = i + 1 Then
                        Dim cb As New CheckBoxComboBoxItem
                        AddHandler cb.CheckedChanged, Sub()
                                                          Invalidate()
                                                          RaiseEvent CheckBoxCheckedChanged(cb, EventArgs.Empty)
                                                          OnSelectedIndexChanged(EventArgs.Empty)
                                                      End Sub
                        m_CheckBoxes.Add(cb)
                    End If
                    If m_CheckBoxes(i + 1).Tag IsNot Items(i) Then Bind(m_CheckBoxes(i + 1), Items(i))
                Next
                Return m_CheckBoxes
            End Get
        End Property

        Private Sub Bind(cb As CheckBoxComboBoxItem, item As Object)
            cb.Tag = item
            cb.Text = GetItemText(item)
            If CheckBoxProperties IsNot Nothing Then cb.ForeColor = CheckBoxProperties.ForeColor
            Dim prop = If(String.IsNullOrEmpty(ValueMember), Nothing, ComponentModel.TypeDescriptor.GetProperties(item).Find(ValueMember, True))
            If prop Is Nothing OrElse prop.PropertyType IsNot GetType(Boolean) Then Return
            cb.Checked = CBool(prop.GetValue(item))
            Dim npc = TryCast(item, ComponentModel.INotifyPropertyChanged)
            If npc IsNot Nothing Then AddHandler npc.PropertyChanged, Sub(s, e) If cb.Tag Is item AndAlso e.PropertyName = prop.Name Then cb.Checked = CBool(prop.GetValue(item))
            AddHandler cb.CheckedChanged, Sub() If cb.Tag Is item AndAlso Not prop.IsReadOnly Then prop.SetValue(item, cb.Checked)
        End Sub

        Protected Overrides Sub OnDropDown(e As EventArgs)
            MyBase.OnDropDown(e)
            BeginInvoke(New MethodInvoker(AddressOf ShowCheckBoxes))
        End Sub

        Private Sub ShowCheckBoxes()
            DroppedDown = False
            Dim boxes = CheckBoxItems.Skip(1).Where(Function(c) c.Visible).ToArray()
            Dim list As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .WrapContents = False, .BackColor = SystemColors.Window}
            For Each cb In boxes
                cb.Font = Font
                cb.Margin = New Padding(2, 0, 2, 0)
                cb.Size = New Size(Math.Max(Width - 6, TextRenderer.MeasureText(cb.Text, Font).Width + 30), 22)
            Next
            list.Controls.AddRange(boxes)
            list.Size = New Size(boxes.Select(Function(c) c.Width + 6).DefaultIfEmpty(Width).Max(), boxes.Length * 22 + 4)
            m_DropDown.Items.Clear()
            m_DropDown.Items.Add(New ToolStripControlHost(list) With {.AutoSize = False, .Size = list.Size, .Margin = Padding.Empty})
            m_DropDown.Show(Me, 0, Height)
        End Sub

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            Dim text As String
            If (e.State And DrawItemState.ComboBoxEdit) <> 0 OrElse e.Index < 0 Then
                text = String.Join(", ", CheckBoxItems.Skip(1).Where(Function(c) c.Checked).Select(Function(c) c.Text))
            Else
                text = GetItemText(Items(e.Index))
            End If
            TextRenderer.DrawText(e.Graphics, text, e.Font, e.Bounds, e.ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub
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

    ''' <summary>Fills grids; a registered grid keeps its sort order when it is filled again.</summary>
    Public Class DataGridViewServiceProvider
        Private Shared ReadOnly Registered As New Runtime.CompilerServices.ConditionalWeakTable(Of DataGridView, Object)

        Public Shared Sub Register(grid As DataGridView)
            Registered.GetValue(grid, Function(g) New Object())
        End Sub

        Public Shared Sub Fill(grid As DataGridView, data As Object)
            Dim registration As Object = Nothing
            Dim sortCol = If(Registered.TryGetValue(grid, registration), grid.SortedColumn, Nothing)
            Dim order = grid.SortOrder
            grid.DataSource = data
            If sortCol IsNot Nothing AndAlso grid.Columns.Contains(sortCol) AndAlso sortCol.DataPropertyName <> "" Then
                grid.Sort(sortCol, If(order = SortOrder.Descending, ComponentModel.ListSortDirection.Descending, ComponentModel.ListSortDirection.Ascending))
            End If
        End Sub
    End Class

End Namespace

Namespace TORTERIO.Tools

    Public Class DataGridViewTools
        Public Shared Sub DoubleBuffered(grid As DataGridView, enabled As Boolean)
            GetType(Control).GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(grid, enabled)
        End Sub
    End Class

End Namespace
