Imports AccountForms.GlobalSettings

Public Class RibbonTests

    <Fact>
    Public Sub CustomUI_BindsEveryCallbackOfRibbon1AndNoOther()
        Dim host = StartExcel()
        ' Takes every public instance method declared on Ribbon1 itself, except GetCustomUI. Each
        ' one must be a callback named in the ribbon XML, and the XML must name no other.
        Dim callbacks = GetType(ExcelAddIn2.Ribbon1).GetMethods(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.DeclaredOnly) _
            .Select(Function(m) m.Name).Where(Function(n) n <> "GetCustomUI")
        ' Both lists are sorted first, so only membership is compared, not order.
        Assert.Equal(callbacks.OrderBy(Function(n) n), host.Ribbon.CallbackNames().OrderBy(Function(n) n))
        Assert.Equal("物料编码生成器", host.Ribbon.Item("tabPartCode").Label)
    End Sub

    <Fact>
    Public Sub HelpDoc_OpensHelpTextBesideTheAddIn()
        Dim host = StartExcel()
        ' The opener log is deleted first, so WaitForOpener can only find what this press wrote.
        IO.File.Delete(OpenerLog)
        host.Ribbon.Press("btnHelpDoc")
        Dim opened = WaitForOpener()
        Assert.True(IO.File.Exists(opened))
        ' The logged path must point to an existing file whose text mentions the part selector.
        Assert.Contains("物料选择器", IO.File.ReadAllText(opened))
    End Sub

    <Theory>
    <InlineData("btnHelpLink", "HelpUrl")>
    <InlineData("btnShop", "ShopUrl")>
    <InlineData("btnAccount", "AccountUrl")>
    Public Sub Links_OpenTheirSettingOrSayItIsUnset(ByVal id As String, ByVal key As String)
        Dim host = StartExcel()
        ' With no URL saved under the key, pressing the button only shows a message that names the
        ' key.
        Answer(Sub() host.Ribbon.Press(id), Reply(DialogResult.OK))
        Assert.Contains(key, Dialogs.Single())
        IO.File.Delete(OpenerLog)
        ' Once a URL is saved under the same product settings key, the same press opens it, and
        ' the opener log records exactly that URL.
        SaveSetting(ProductName, "Settings", key, "http://localhost/" & key)
        host.Ribbon.Press(id)
        Assert.Equal("http://localhost/" & key, WaitForOpener())
    End Sub

    <Fact>
    Public Sub About_ShowsTrialStateAndLoggedInUser()
        Dim host = StartExcel()
        LogIn(host)
        Answer(Sub() host.Ribbon.Press("btnAbout"), Reply(DialogResult.OK))
        ' The About text shows both the expired trial and the name of the user logged in above.
        Assert.Contains("试用已到期", Dialogs.Single())
        Assert.Contains("张三", Dialogs.Single())
    End Sub

    <Fact>
    Public Sub TabCheckboxes_HideAndShowTheTab_AlsoAfterARestart()
        Dim host = StartExcel()
        Assert.True(host.Ribbon.Item("tabPartCode").Visible)
        ' Unticking chkTab hides the tab and also clears chkShowTab, so both checkboxes follow the
        ' same visibility.
        host.Ribbon.Toggle("chkTab", False)
        Assert.False(host.Ribbon.Item("tabPartCode").Visible)
        Assert.False(host.Ribbon.Item("chkShowTab").Pressed)
        ' A second host loaded from the same add-in assembly has to start with the tab hidden, so
        ' the choice must survive a restart.
        Dim restarted = New ExcelStandIn.ExcelHost(GetType(ExcelAddIn2.Ribbon1).Assembly.Location)
        Assert.False(restarted.Ribbon.Item("tabPartCode").Visible)
        restarted.Ribbon.Toggle("chkShowTab", True)
        Assert.True(restarted.Ribbon.Item("tabPartCode").Visible)
    End Sub

    Private Function WaitForOpener() As String
        ' Polls for up to 50 × 100 ms, about 5 s. On timeout it returns Nothing, so the caller's
        ' assert fails instead of hanging.
        For tries As Integer = 1 To 50
            If IO.File.Exists(OpenerLog) Then Return IO.File.ReadAllText(OpenerLog).Trim()
            Threading.Thread.Sleep(100)
        Next
        Return Nothing
    End Function

End Class
