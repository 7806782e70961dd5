Imports AccountForms.GlobalSettings

Public Class QueryTests

    ''' <summary>
    ''' Each query reads the column-1 cell of the selected row and writes its answer into column 2
    ''' of the same row. The answers handle any dialogs the query opens.
    ''' </summary>
    Private Shared Sub QueryAt(ByVal host As ExcelStandIn.ExcelHost, ByVal row As Integer, ByVal ParamArray answers As Action(Of Form)())
        host.Application.ActiveSheet.SelectArea(row, 1, 1, 1)
        Answer(Sub() Callbacks(host).Code_Query(Control(host, "btnQuery")), answers)
    End Sub

    <Fact>
    Public Sub Query_ByNameOrNameAndSpec_GivesTheCode_ByCodeTheNameAndSpec()
        Dim host = StartExcel()
        Fill(host, {"螺母"}, {"螺钉,M3x10"}, {"T-0002"})
        ' A name alone, "螺母", finds T-0002. Name and spec joined by the default comma, "螺钉,M3x10",
        ' find T-0001.
        QueryAt(host, 1)
        QueryAt(host, 2)
        ' Picking the QueryByCode gallery item reverses the direction: a code in column 1 gives
        ' name and spec, joined with the same comma, in column 2.
        Callbacks(host).MyGalleryMacro(Control(host, "galQuery"), "QueryByCode", 1)
        QueryAt(host, 3)
        Assert.Equal({"T-0002", "T-0001", "螺母,M3"}, {Cell(host, 1, 2), Cell(host, 2, 2), Cell(host, 3, 2)})
    End Sub

    <Fact>
    Public Sub Query_EmptyCellOrUnknownName_GivesAMessage()
        Dim host = StartExcel()
        Fill(host, {"螺丝"})
        ' Row 2 is empty, so the query stops at the prompt to select a cell first and writes
        ' nothing.
        QueryAt(host, 2, Reply(DialogResult.OK))
        Assert.Contains("请先选择", Dialogs.Single())
        QueryAt(host, 1, Reply(DialogResult.OK))
        ' A name that is not in the library gives a message that repeats the name, and column 2 is
        ' left unchanged.
        Assert.Contains("未找到: 螺丝", Dialogs.Single())
    End Sub

    <Fact>
    Public Sub BatchQuery_FillsTheColumnAndCountsWhatItDidNotFind()
        Dim host = StartExcel()
        Fill(host, {"螺母"}, {"电容"}, {"螺丝"})
        ' The batch query runs over the filled rows and ends with one summary message instead of
        ' one message per row.
        Answer(Sub() Callbacks(host).Code_QueryBat(Control(host, "btnQueryBat")), Reply(DialogResult.OK))
        Assert.Contains("找到 2 个, 未找到 1 个", Dialogs.Single())
        ' The row that was not found keeps an empty column-2 cell, so it is counted as 1 not found
        ' rather than given a value.
        Assert.Equal({"T-0002", "P-0100", Nothing}, {Cell(host, 1, 2), Cell(host, 2, 2), Cell(host, 3, 2)})
    End Sub

    <Fact>
    Public Sub Delimiter_IsUsedByTheNextQuery_AndAnEmptyOneIsRefused()
        Dim host = StartExcel()
        Dim ribbon = Callbacks(host)
        Answer(Sub() ribbon.SetDelimiter(Control(host, "btnDelimiter")), TypeIn("/"))
        ' An empty delimiter is refused with a message, and "/" from the previous call stays in
        ' force, as the supertip shows.
        Answer(Sub() ribbon.SetDelimiter(Control(host, "btnDelimiter")), TypeIn(""), Reply(DialogResult.OK))
        Assert.Contains("不能为空", Dialogs.Last())
        Assert.Equal("分隔符号: /", host.Ribbon.Item("btnDelimiter").Supertip)
        ' With "/" as the delimiter, the cell splits into name "电阻" and spec "10K 0603", which
        ' identify P-0101.
        Fill(host, {"电阻/10K 0603"})
        QueryAt(host, 1)
        Assert.Equal("P-0101", Cell(host, 1, 2))
    End Sub

    <Fact>
    Public Sub SetDatabase_SwitchesTheLibrary()
        Dim host = StartExcel()
        Dim library = SampleDatabase()
        ' Removing the T parts leaves this copy with only the 2 P parts, so the count below proves
        ' the add-in now reads the chosen file.
        Run(library, "DELETE FROM Parts WHERE PartCode LIKE 'T%'")
        Answer(Sub() Callbacks(host).Set_Database(Control(host, "btnSetDatabase")), ChooseFile(library))
        Assert.Equal(library, GetSetting(ProductName, "Settings", "DatabasePath"))
        Assert.Equal(2, GetParts().Rows.Count)
    End Sub

    <Fact>
    Public Sub EditDatabase_WritesRows_SkippingThoseWithoutCodeOrName()
        Dim host = StartExcel()
        ' The second row has no code and the third has no name, so both are skipped. X-1 is a new
        ' code and is added, while T-0001 already exists and has its spec overwritten.
        Fill(host, {"X-1", "新件", "S1"}, {"", "无编码", "S2"}, {"X-2", "", "S3"}, {"T-0001", "螺钉", "M4"})
        Answer(Sub() Callbacks(host).Edit_Database(Control(host, "btnEditDatabase")), Reply(DialogResult.OK))
        Assert.Contains("已写入 2 行, 跳过 2 行", Dialogs.Single())
        Assert.Equal("M4", Run(DatabasePath, "SELECT PartSpec FROM Parts WHERE PartCode = 'T-0001'"))
        ' 4 sample parts + X-1 = 5. The T-0001 update does not add a row.
        Assert.Equal(5, GetParts().Rows.Count)
    End Sub

    <Fact>
    Public Sub DelDatabase_DeletesTheSelectedCodesOnlyAfterYes()
        Dim host = StartExcel()
        Dim ribbon = Callbacks(host)
        Fill(host, {"T-0001"}, {"T-0002"})
        ' Answering No to the confirmation leaves all 4 parts. COUNT(*) comes back as a Long,
        ' hence 4L.
        Answer(Sub() ribbon.Del_Database(Control(host, "btnDelDatabase")), Reply(DialogResult.No))
        Assert.Equal(4L, Run(DatabasePath, "SELECT COUNT(*) FROM Parts"))
        ' Answering Yes deletes both codes in column 1, and a message then reports the count. 4 −
        ' 2 leaves 2 parts.
        Answer(Sub() ribbon.Del_Database(Control(host, "btnDelDatabase")), Reply(DialogResult.Yes), Reply(DialogResult.OK))
        Assert.Contains("已删除 2 个", Dialogs.Last())
        Assert.Equal(2, GetParts().Rows.Count)
    End Sub

    <Fact>
    Public Sub ClassBase_ComesIntoTheSheet_AndEditedRowsGoBack()
        Dim host = StartExcel()
        host.Application.ActiveSheet.SelectArea(2, 3, 1, 1)
        ' The class table is written starting at the active cell: codes in column 3 and names in
        ' column 4, one class per row.
        Callbacks(host).Open_Codebase2(Control(host, "btnOpenClassbase"))
        Assert.Equal({"P", "外购件", "T", "标准件"}, {Cell(host, 2, 3), Cell(host, 2, 4), Cell(host, 3, 3), Cell(host, 3, 4)})
        Fill(host, {"J", "家电件"})
        ' Edit_Classbase writes the sheet's class rows back to the Classes table, so the newly
        ' filled class J becomes readable from the database.
        Answer(Sub() Callbacks(host).Edit_Classbase(Control(host, "btnEditClassbase")), Reply(DialogResult.OK))
        Assert.Equal("家电件", Run(DatabasePath, "SELECT ClassName FROM Classes WHERE ClassCode = 'J'"))
    End Sub

    <Fact>
    Public Sub CodeBase_ShowsPartSpecFormWithItsPictureAndLines()
        Dim host = StartExcel()
        Dim picture As Image = Nothing
        Dim lines As Integer
        Answer(Sub() Callbacks(host).Set_PartcodeBase(Control(host, "btnCodeBase")),
               Sub(form)
                   Dim spec = CType(form, AccountForms.PartSpecForm)
                   picture = spec.PictureBox1.Image
                   ' Each shape container is expected to hold one line, so the sum is 2.
                   lines = spec.ShapeContainer1.Shapes.Count + spec.ShapeContainer2.Shapes.Count
                   spec.Close()
               End Sub)
        Assert.NotNull(picture)
        Assert.Equal(2, lines)
    End Sub

End Class
