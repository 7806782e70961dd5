Imports System.Reflection
Imports Microsoft.Office.Core
Imports ExcelStandIn
Imports AccountForms.GlobalSettings

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the Excel stand-in with the add-in on fresh settings and sample data, and answers the
''' dialogs a callback opens. Settings and opened files go to a folder of the test run.
''' </summary>
Friend Module Fixture

    Friend ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "partcode-tests-" & Process.GetCurrentProcess().Id)
    ''' <summary>What the opener on PATH was asked to open, a line each.</summary>
    Friend ReadOnly OpenerLog As String = IO.Path.Combine(Folder, "opened.txt")
    ''' <summary>The text of each dialog that Answer met, in order.</summary>
    Friend ReadOnly Dialogs As New List(Of String)

    Sub New()
        IO.Directory.CreateDirectory(Folder)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Folder)
        Dim opener As String = IO.Path.Combine(Folder, "xdg-open")
        IO.File.WriteAllText(opener, "#!/bin/sh" & vbLf & "echo ""$*"" >> '" & OpenerLog & "'" & vbLf)
        Process.Start("chmod", "+x " & opener).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Folder & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    ''' <summary>A new database file holding stubs/sample.sql.</summary>
    Friend Function SampleDatabase() As String
        Dim file As String = IO.Path.Combine(Folder, Guid.NewGuid().ToString("N") & ".db")
        Run(file, IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample.sql")))
        Return file
    End Function

    Friend Function Run(ByVal file As String, ByVal sql As String) As Object
        Using connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & file), command As New Mono.Data.Sqlite.SqliteCommand(sql, connection)
            connection.Open()
            Return command.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Starts Excel with the sample as both the part library and the master database.</summary>
    Friend Function StartExcel(Optional ByVal database As String = Nothing) As ExcelHost
        ResetSettings()
        database = If(database, SampleDatabase())
        SaveSetting(ProductName, "Settings", "DatabasePath", database)
        SaveSetting(ProductName, "Settings", "LoginDatabase", database)
        Return New ExcelHost(GetType(ExcelAddIn2.Ribbon1).Assembly.Location)
    End Function

    ''' <summary>Logs 张三 in through the login group.</summary>
    Friend Sub LogIn(ByVal host As ExcelHost)
        host.Ribbon.Choose("cmbLogin", "张三")
        Answer(Sub() host.Ribbon.Press("btnLogin"), TypeIn("123456"))
    End Sub

    ''' <summary>The add-in's ribbon callbacks, for actions whose controls the licence check disables.</summary>
    Friend Function Callbacks(ByVal host As ExcelHost) As ExcelAddIn2.Ribbon1
        Return CType(host.Extensibility, ExcelAddIn2.Ribbon1)
    End Function

    Friend Function Control(ByVal host As ExcelHost, ByVal id As String) As IRibbonControl
        Return host.Ribbon.Item(id).RibbonControl
    End Function

    Friend Function Cell(ByVal host As ExcelHost, ByVal row As Integer, ByVal column As Integer) As Object
        Return host.Application.ActiveSheet.Value(row, column)
    End Function

    ''' <summary>Fills Sheet1 from (1, 1) with the rows given and selects them.</summary>
    Friend Sub Fill(ByVal host As ExcelHost, ByVal ParamArray rows As String()())
        For r As Integer = 0 To rows.Length - 1
            For c As Integer = 0 To rows(r).Length - 1
                host.Application.ActiveSheet.Value(r + 1, c + 1) = rows(r)(c)
            Next
        Next
        host.Application.ActiveSheet.SelectArea(1, 1, rows.Length, rows.Max(Function(x) x.Length))
    End Sub

    ''' <summary>
    ''' Runs the action; each modal dialog it opens is handed to the next answer, which runs in the
    ''' dialog's own message loop; one that no answer is left for is cancelled and fails the test.
    ''' </summary>
    Friend Sub Answer(ByVal action As Action, ByVal ParamArray answers As Action(Of Form)())
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim met As New HashSet(Of Form)
        Dim unexpected As Integer = 0
        Dialogs.Clear()
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each form As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible AndAlso Not met.Contains(f)).ToList()
                        met.Add(form)
                        Dim field As FieldInfo = form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        Dialogs.Add(If(field Is Nothing, form.Text, CStr(field.GetValue(form))))
                        Dim reply As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.Cancel
                        If pending.Count = 0 Then unexpected += 1 Else reply = pending.Dequeue()
                        form.BeginInvoke(New MethodInvoker(Sub() reply(form)))
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Assert.Equal(0, unexpected)
        Assert.Empty(pending)
    End Sub

    Friend Function Reply(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(form) form.DialogResult = result
    End Function

    Friend Function TypeIn(ByVal text As String) As Action(Of Form)
        Return Sub(form)
                   form.Controls.OfType(Of TextBox)().First().Text = text
                   CType(form.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    Friend Function ChooseFile(ByVal file As String) As Action(Of Form)
        Return Sub(form)
                   form.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                   CType(form.AcceptButton, Button).PerformClick()
               End Sub
    End Function

End Module
