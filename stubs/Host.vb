' The Excel stand-in: loads App.dll like Excel loads an add-in, builds the ribbon from the add-in's
' customUI XML and calls its callbacks by name, and shows Sheet1 in a grid. It is a plain host for
' trying the add-in here, not a spreadsheet.
Imports System.Reflection
Imports Microsoft.Office.Core
Imports Microsoft.Office.Tools.Excel
Imports Excel = Microsoft.Office.Interop.Excel

Namespace ExcelStandIn

    Public Module Program
        <STAThread()>
        Public Sub Main()
            System.Windows.Forms.Application.EnableVisualStyles()
            Dim host As New ExcelHost(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App.dll"))
            System.Windows.Forms.Application.Run(New ExcelWindow(host))
        End Sub
    End Module

    ''' <summary>What Excel does with an add-in: makes it, hands it the Application, takes its ribbon.</summary>
    Public Class ExcelHost
        Public ReadOnly Property Application As New Excel.Application
        Public ReadOnly Property AddIn As AddInBase
        ''' <summary>The object the add-in handed over, whose methods are the ribbon's callbacks.</summary>
        Public ReadOnly Property Extensibility As IRibbonExtensibility
        Public ReadOnly Property Ribbon As RibbonView

        Public Sub New(ByVal addInPath As String)
            ' Excel finds a VSTO add-in through its deployment manifest and registry entry, but
            ' here the first non-abstract AddInBase subclass in App.dll is taken instead, and
            ' First throws when there is none.
            Dim addInType As Type = Assembly.LoadFrom(addInPath).GetTypes().First(
                Function(t) GetType(AddInBase).IsAssignableFrom(t) AndAlso Not t.IsAbstract)
            _AddIn = CType(Activator.CreateInstance(addInType), AddInBase)
            _Extensibility = AddIn.Load(Application)
            _Ribbon = New RibbonView(Extensibility, Extensibility.GetCustomUI("Microsoft.Excel.Workbook"), Application)
        End Sub
    End Class

    Friend Class RibbonControl
        Implements IRibbonControl

        Public Sub New(ByVal id As String, ByVal context As Object, ByVal tag As String)
            Me.Id = id
            Me.Context = context
            Me.Tag = tag
        End Sub

        Public ReadOnly Property Id As String Implements IRibbonControl.Id
        Public ReadOnly Property Context As Object Implements IRibbonControl.Context
        Public ReadOnly Property Tag As String Implements IRibbonControl.Tag
    End Class

    ''' <summary>One tab, group or control of the customUI and what its callbacks last said.</summary>
    Public Class RibbonItem
        Public ReadOnly Property Element As XElement
        Public ReadOnly Property Id As String
        Public ReadOnly Property Control As Control
        Public ReadOnly Property RibbonControl As IRibbonControl
        Public Property Label As String
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property Pressed As Boolean
        Public Property Text As String
        Public Property Supertip As String
        Public ReadOnly Property ItemIds As New List(Of String)
        Public ReadOnly Property ItemLabels As New List(Of String)

        Friend Sub New(ByVal element As XElement, ByVal control As Control, ByVal context As Object)
            _Element = element
            _Id = If(element.@id, element.@idMso)
            _Control = control
            _RibbonControl = New RibbonControl(Id, context, element.@tag)
            Label = element.@label
            Supertip = element.@supertip
        End Sub
    End Class

    ''' <summary>
    ''' The ribbon: a tab page for each tab of the customUI, holding its groups and controls.
    ''' Invalidate and InvalidateControl re-query the get* callbacks on the UI thread.
    ''' </summary>
    Public Class RibbonView
        Inherits TabControl
        Implements IRibbonUI

        Private ReadOnly _callbacks As Object
        Private ReadOnly _items As New List(Of RibbonItem)
        Private ReadOnly _root As XElement
        Private ReadOnly _stale As New List(Of String)
        Private ReadOnly _tips As New ToolTip()

        Public Sub New(ByVal callbacks As Object, ByVal customUI As String, ByVal context As Object)
            _callbacks = callbacks
            Dock = DockStyle.Top
            Height = 200
            _root = XDocument.Parse(customUI).Root
            For Each tab As XElement In _root.Descendants().Where(Function(x) x.Name.LocalName = "tab")
                ' Office merges a tab with idMso TabHome into its built-in Home tab, beside the
                ' built-in groups; here it becomes a new page holding only the customUI's own
                ' groups.
                Dim page As New TabPage(If(tab.@label, If(tab.@idMso = "TabHome", "开始", tab.@idMso)))
                Dim groups As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True}
                page.Controls.Add(groups)
                TabPages.Add(page)
                _items.Add(New RibbonItem(tab, page, context))
                For Each group As XElement In tab.Elements().Where(Function(x) x.Name.LocalName = "group")
                    Dim box As New GroupBox With {.Text = group.@label, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
                    Dim controls As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .Location = New Point(4, 18), .AutoSize = True, .MaximumSize = New Size(0, 140)}
                    box.Controls.Add(controls)
                    groups.Controls.Add(box)
                    _items.Add(New RibbonItem(group, box, context))
                    For Each element As XElement In group.Elements()
                        Dim item As New RibbonItem(element, MakeControl(element), context)
                        controls.Controls.Add(item.Control)
                        _items.Add(item)
                    Next
                Next
            Next
            Dim onLoad As String = _root.@onLoad
            If onLoad IsNot Nothing Then CallBack(onLoad, Me)
            MarkStale(Nothing)
        End Sub

        Private Function MakeControl(ByVal element As XElement) As Control
            Dim id As String = element.@id
            Select Case element.Name.LocalName
                Case "button"
                    Dim button As New Button With {.AutoSize = True}
                    AddHandler button.Click, Sub() Press(id)
                    Return button
                Case "toggleButton", "checkBox"
                    Dim check As New CheckBox With {.AutoSize = True}
                    If element.Name.LocalName = "toggleButton" Then check.Appearance = System.Windows.Forms.Appearance.Button
                    AddHandler check.Click, Sub() Toggle(id, check.Checked)
                    Return check
                Case "comboBox"
                    Dim combo As New ComboBox With {.Width = 120}
                    AddHandler combo.SelectionChangeCommitted, Sub() Choose(id, CStr(combo.SelectedItem))
                    AddHandler combo.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then Choose(id, combo.Text)
                    Return combo
                Case "gallery"
                    Dim gallery As New ComboBox With {.Width = 120, .DropDownStyle = ComboBoxStyle.DropDownList}
                    AddHandler gallery.SelectionChangeCommitted, Sub() Pick(id, gallery.SelectedIndex)
                    Return gallery
                ' Office also draws editBox, dropDown, menu, splitButton, labelControl and other
                ' elements and calls their actions; here each becomes a plain label, and only its
                ' get* callbacks are ever called.
                Case Else
                    Return New Label With {.AutoSize = True}
            End Select
        End Function

        ''' <summary>An item as the ribbon shows it, after the re-queries asked so far.</summary>
        Public Function Item(ByVal id As String) As RibbonItem
            Requery()
            Return _items.First(Function(x) x.Id = id)
        End Function

        ''' <summary>The names of every callback the customUI binds.</summary>
        Public Function CallbackNames() As IEnumerable(Of String)
            Return _root.DescendantsAndSelf().SelectMany(Function(x) x.Attributes()) _
                .Where(Function(a) a.Name.LocalName.StartsWith("get") OrElse a.Name.LocalName.StartsWith("on")) _
                .Select(Function(a) a.Value).Distinct()
        End Function

        Public Sub Press(ByVal id As String)
            Dim target As RibbonItem = Item(id)
            If target.Enabled Then CallBack(target.Element.@onAction, target.RibbonControl)
        End Sub

        Public Sub Toggle(ByVal id As String, ByVal pressed As Boolean)
            Dim target As RibbonItem = Item(id)
            If Not target.Enabled Then Return
            target.Pressed = pressed
            CallBack(target.Element.@onAction, target.RibbonControl, pressed)
        End Sub

        Public Sub Choose(ByVal id As String, ByVal text As String)
            Dim target As RibbonItem = Item(id)
            If target.Enabled Then CallBack(target.Element.@onChange, target.RibbonControl, text)
        End Sub

        Public Sub Pick(ByVal id As String, ByVal index As Integer)
            Dim target As RibbonItem = Item(id)
            If target.Enabled AndAlso index >= 0 Then CallBack(target.Element.@onAction, target.RibbonControl, target.ItemIds(index), index)
        End Sub

        Private Function CallBack(ByVal name As String, ByVal ParamArray args() As Object) As Object
            Dim method As MethodInfo = _callbacks.GetType().GetMethod(name)
            ' Office throws nothing into the add-in for a callback it cannot find or one that
            ' throws: it skips it and shows an error only when add-in UI errors are switched on.
            ' Here both reach whoever raised the callback, and the inner exception keeps its own
            ' stack trace.
            If method Is Nothing Then Throw New MissingMethodException(_callbacks.GetType().FullName, name)
            Try
                Return method.Invoke(_callbacks, args)
            Catch ex As TargetInvocationException
                Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
                Return Nothing
            End Try
        End Function

        Public Sub InvalidateRibbon() Implements IRibbonUI.Invalidate
            MarkStale(Nothing)
        End Sub

        Public Sub InvalidateRibbonControl(ByVal ControlID As String) Implements IRibbonUI.InvalidateControl
            MarkStale(ControlID)
        End Sub

        ''' <summary>
        ''' Like Office, re-queries later on the UI thread, not inside the callback that asked;
        ''' Nothing stands for every item.
        ''' </summary>
        Private Sub MarkStale(ByVal id As String)
            SyncLock _stale
                _stale.Add(id)
            End SyncLock
            If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf Requery))
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            BeginInvoke(New MethodInvoker(AddressOf Requery))
        End Sub

        Private Sub Requery()
            Dim ids As List(Of String)
            SyncLock _stale
                ids = _stale.ToList()
                _stale.Clear()
            End SyncLock
            For Each target As RibbonItem In _items.Where(Function(x) ids.Contains(Nothing) OrElse ids.Contains(x.Id))
                RefreshItem(target)
            Next
        End Sub

        Private Shared ReadOnly PerItem As String() = {"getItemID", "getItemLabel", "getItemImage", "getItemScreentip", "getItemSupertip"}

        ''' <summary>Asks every get* callback of the item, then shows what they said.</summary>
        Private Sub RefreshItem(ByVal target As RibbonItem)
            Dim getters As Dictionary(Of String, String) = target.Element.Attributes() _
                .Where(Function(a) a.Name.LocalName.StartsWith("get")) _
                .ToDictionary(Function(a) a.Name.LocalName, Function(a) a.Value)
            Dim control As IRibbonControl = target.RibbonControl
            For Each getter As KeyValuePair(Of String, String) In getters
                If getter.Key = "getItemCount" OrElse PerItem.Contains(getter.Key) Then Continue For
                ' Each getter found is called, but only the six answers below are kept. getImage,
                ' getScreentip, getSize and the other getters Office uses are dropped, as are the
                ' answers of getItemImage, getItemScreentip and getItemSupertip.
                Dim answer As Object = CallBack(getter.Value, control)
                Select Case getter.Key
                    Case "getLabel" : target.Label = CStr(answer)
                    Case "getEnabled" : target.Enabled = CBool(answer)
                    Case "getVisible" : target.Visible = CBool(answer)
                    Case "getPressed" : target.Pressed = CBool(answer)
                    Case "getText" : target.Text = CStr(answer)
                    Case "getSupertip" : target.Supertip = CStr(answer)
                End Select
            Next
            If getters.ContainsKey("getItemCount") Then
                target.ItemIds.Clear()
                target.ItemLabels.Clear()
                For index As Integer = 0 To CInt(CallBack(getters("getItemCount"), control)) - 1
                    For Each getter As KeyValuePair(Of String, String) In getters.Where(Function(g) PerItem.Contains(g.Key))
                        Dim answer As Object = CallBack(getter.Value, control, index)
                        If getter.Key = "getItemID" Then target.ItemIds.Add(CStr(answer))
                        If getter.Key = "getItemLabel" Then target.ItemLabels.Add(CStr(answer))
                    Next
                Next
            End If
            ShowItem(target)
        End Sub

        Private Sub ShowItem(ByVal target As RibbonItem)
            Dim page As TabPage = TryCast(target.Control, TabPage)
            If page IsNot Nothing Then
                If target.Visible <> TabPages.Contains(page) Then
                    TabPages.Clear()
                    TabPages.AddRange(_items.Where(Function(x) TypeOf x.Control Is TabPage AndAlso x.Visible).Select(Function(x) CType(x.Control, TabPage)).ToArray())
                End If
                Return
            End If
            target.Control.Enabled = target.Enabled
            target.Control.Visible = target.Visible
            ' Office shows a screentip with the supertip beneath it; here the tooltip is only the
            ' supertip, or the label when the supertip is Nothing.
            _tips.SetToolTip(target.Control, If(target.Supertip, target.Label))
            Dim check As CheckBox = TryCast(target.Control, CheckBox)
            If check IsNot Nothing Then check.Checked = target.Pressed
            Dim combo As ComboBox = TryCast(target.Control, ComboBox)
            If combo IsNot Nothing Then
                combo.Items.Clear()
                combo.Items.AddRange(target.ItemLabels.ToArray())
                If combo.DropDownStyle <> ComboBoxStyle.DropDownList Then combo.Text = target.Text
            ElseIf TypeOf target.Control IsNot GroupBox Then
                target.Control.Text = target.Label
            End If
        End Sub
    End Class

    ''' <summary>The stand-in's window: the ribbon above Sheet1's grid.</summary>
    Public Class ExcelWindow
        Inherits Form

        Private ReadOnly _sheet As Excel.Worksheet
        Private ReadOnly _grid As New DataGridView With {.Dock = DockStyle.Fill, .VirtualMode = True, .AllowUserToAddRows = False}
        Private _syncing As Boolean

        Public Sub New(ByVal host As ExcelHost)
            _sheet = host.Application.ActiveSheet
            Text = "Excel 替身 - " & _sheet.Name
            Size = New Size(1200, 720)
            ' Excel's sheet runs far past column Z and row 200; the grid shows only columns A to Z
            ' and rows 1 to 200, so values set outside them stay in Sheet1 but are not shown.
            For column As Integer = 0 To 25
                _grid.Columns.Add(ChrW(AscW("A"c) + column), ChrW(AscW("A"c) + column))
            Next
            _grid.RowCount = 200
            For row As Integer = 0 To _grid.RowCount - 1
                _grid.Rows(row).HeaderCell.Value = CStr(row + 1)
            Next
            Controls.Add(_grid)
            Controls.Add(host.Ribbon)
            AddHandler _grid.CellValueNeeded, Sub(s, e) e.Value = _sheet.Value(e.RowIndex + 1, e.ColumnIndex + 1)
            AddHandler _grid.CellValuePushed, Sub(s, e) _sheet.Value(e.RowIndex + 1, e.ColumnIndex + 1) = e.Value
            AddHandler _grid.SelectionChanged, AddressOf GridSelectionChanged
            AddHandler _sheet.Changed, Sub() If Not _syncing Then BeginInvoke(New MethodInvoker(AddressOf SheetChanged))
        End Sub

        Private Sub GridSelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _syncing OrElse _grid.SelectedCells.Count = 0 Then Return
            Dim cells As List(Of DataGridViewCell) = _grid.SelectedCells.Cast(Of DataGridViewCell)().ToList()
            Dim top As Integer = cells.Min(Function(c) c.RowIndex)
            Dim left As Integer = cells.Min(Function(c) c.ColumnIndex)
            _syncing = True
            _sheet.SelectArea(top + 1, left + 1, cells.Max(Function(c) c.RowIndex) - top + 1, cells.Max(Function(c) c.ColumnIndex) - left + 1)
            _syncing = False
        End Sub

        Private Sub SheetChanged()
            _grid.Invalidate()
            _syncing = True
            Dim area As Rectangle = _sheet.SelectedArea
            _grid.CurrentCell = _grid(_sheet.ActiveColumn - 1, _sheet.ActiveRow - 1)
            For row As Integer = area.Top To area.Bottom - 1
                For column As Integer = area.Left To area.Right - 1
                    _grid(column - 1, row - 1).Selected = True
                Next
            Next
            _syncing = False
        End Sub
    End Class

End Namespace
