Imports AccountForms
Imports AccountForms.GlobalSettings

Public Class PartTests

    Private Shared Function OpenSelector(ByVal host As ExcelStandIn.ExcelHost) As PartSearchForm
        ' The toggle's click callback is called with pressed = True, and the newest open
        ' PartSearchForm is taken as the selector it opened.
        Callbacks(host).rxtgl_click(Control(host, "rxtgl"), True)
        Return Application.OpenForms.OfType(Of PartSearchForm)().Last()
    End Function

    <Fact>
    Public Sub Toggle_OpensTheSelector_AndClosingItReleasesTheToggle()
        Dim host = StartExcel()
        Dim form = OpenSelector(host)
        Assert.True(Callbacks(host).GetPressed(Control(host, "rxtgl")))
        ' The list starts with all four sample parts, before any filter text is entered.
        Assert.Equal(4, form.LV1.Items.Count)
        form.btnExit.PerformClick()
        ' Closing the form with its exit button has to un-press the ribbon toggle, or the toggle
        ' would stay down with no selector open.
        Assert.False(host.Ribbon.Item("rxtgl").Pressed)
    End Sub

    <Fact>
    Public Sub Selector_FiltersByTheChosenField_CaseAside_InCodeOrder()
        Dim form = OpenSelector(StartExcel())
        ' "m3" matches the "M3" specs of both T parts even though the case differs, and they are
        ' listed in code order.
        form.TextBox1.Text = "m3"
        Assert.Equal({"T-0001", "T-0002"}, form.LV1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        ' Choosing the third search field makes "m3" match nothing, so the list empties and the
        ' label shows the no-match text.
        form.AxCmbBox.SelectedIndex = 2
        Assert.Empty(form.LV1.Items)
        Assert.Equal("没有匹配的物料", form.Label1.Text)
        form.TextBox1.Text = "电"
        ' "电" matches both P parts in the newly chosen field, again in code order.
        Assert.Equal({"P-0100", "P-0101"}, form.LV1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        form.Close()
    End Sub

    <Fact>
    Public Sub Selector_WritesTheConfirmedEntryIntoTheRow_AndMovesDown()
        Dim host = StartExcel()
        host.Application.ActiveSheet.SelectArea(2, 1, 1, 1)
        Dim form = OpenSelector(host)
        ' Confirming with nothing selected only shows a message. No entry form opens and nothing
        ' is written.
        Answer(Sub() form.btnOK.PerformClick(), Reply(DialogResult.OK))
        Assert.Contains("请先在列表中选择", Dialogs.Single())
        ' Item 1 in code order is P-0101, the second of the four sample parts.
        form.LV1.Items(1).Selected = True
        Answer(Sub() form.btnOK.PerformClick(),
               Sub(dialog)
                   Dim entry = CType(dialog, PartEntryForm)
                   ' "五" is not a number, so the first confirm is refused with the quantity
                   ' message. The second confirm, with "5" and a note, is accepted.
                   entry.TextBox2.Text = "五"
                   entry.Button1.PerformClick()
                   entry.TextBox2.Text = "5"
                   entry.TextBox3.Text = "备用"
                   entry.Button1.PerformClick()
               End Sub, Reply(DialogResult.OK))
        Assert.Contains("数量须是", Dialogs.Last())
        ' Columns 1 to 5 of row 2 receive code, name, spec, quantity and note. The active cell
        ' then moves down one row, to row 3.
        Assert.Equal({"P-0101", "电阻", "10K 0603", "5", "备用"}, Enumerable.Range(1, 5).Select(Function(c) CStr(Cell(host, 2, c))))
        Assert.Equal(3, host.Application.ActiveCell.Row)
        Assert.Equal(1, form.ResultCode)
        form.Close()
    End Sub

    <Fact>
    Public Sub Refresh_AndAutoRefresh_PickUpANewPart()
        Dim host = StartExcel()
        Dim ribbon = Callbacks(host)
        Run(DatabasePath, "INSERT INTO Parts VALUES ('X-1', '新件', '')")
        ' The refresh button callback re-reads the Parts table, so the part inserted just before
        ' it shows up in GetParts.
        ribbon.Show_PartcodeBase(Control(host, "btnRefresh"))
        Assert.Contains("X-1", GetParts().AsEnumerable().Select(Function(r) r(0)))
        Run(DatabasePath, "INSERT INTO Parts VALUES ('X-2', '新件', '')")
        ribbon.Refresh_PartName(Control(host, "tglAutoRefresh"), True)
        Assert.True(ribbon.GetPressed(Control(host, "tglAutoRefresh")))
        ' The auto-refresh timer is a private field, reached by reflection and set to 50 ms so
        ' that a tick comes quickly.
        Dim timer = CType(GetType(ExcelAddIn2.Ribbon1).GetField("conTimer", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(ribbon), Timers.Timer)
        timer.Interval = 50
        ' Polls for up to 50 × 100 ms, about 5 s, until the count reaches 6: the 4 sample parts
        ' plus X-1 and X-2.
        For tries As Integer = 1 To 50
            If GetParts().Rows.Count = 6 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' The toggle is switched off before the asserts, so a failing count cannot leave the timer
        ' running into later tests.
        ribbon.Refresh_PartName(Control(host, "tglAutoRefresh"), False)
        Assert.Equal(6, GetParts().Rows.Count)
        Assert.False(ribbon.GetPressed(Control(host, "tglAutoRefresh")))
    End Sub

    <Fact>
    Public Sub ListItemComparer_ComparesTheColumnAsTextOrAsNumbers()
        Dim ten As New ListViewItem({"a", "10"})
        Dim nine As New ListViewItem({"b", "9"})
        ' Compared as text, "10" sorts before "9" because '1' < '9'. The second argument 1
        ' switches to a numeric comparison, where 10 > 9.
        Assert.True(New ListItemComparer(1, 0).Compare(ten, nine) < 0)
        Assert.True(New ListItemComparer(1, 1).Compare(ten, nine) > 0)
        ' The default comparer also puts the first item first. This holds whether it compares
        ' column 0 ("a" before "b") or column 1 as text.
        Assert.True(New ListItemComparer().Compare(ten, nine) < 0)
    End Sub

End Class
