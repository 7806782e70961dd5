Imports AccountForms.GlobalSettings

Public Class LoginTests

    <Fact>
    Public Sub Licence_TrialOverAndUnregistered_DisablesTheGatedControls()
        ' Unregistered is the starting state here, so the licence check is expected to fail and
        ' both ribbon controls tested below are expected to be disabled.
        Dim host = StartExcel()
        Assert.False(CheckLicense())
        Assert.False(host.Ribbon.Item("rxtgl").Enabled)
        Assert.False(host.Ribbon.Item("btnEditDatabase").Enabled)
        ' IsRegistered is shared state, so the Finally block puts it back to False even if the
        ' assert fails, and later tests still start unregistered.
        Try
            IsRegistered = True
            Assert.True(CheckLicense())
        Finally
            IsRegistered = False
        End Try
    End Sub

    <Fact>
    Public Sub Login_RightPassword_TakesTheUsersLevel()
        Dim host = StartExcel()
        ' The login combo lists the two sample users in this order. The guest account is the one
        ' used for the level-zero case in the next test.
        Assert.Equal({"张三", "访客"}, host.Ribbon.Item("cmbLogin").ItemLabels)
        host.Ribbon.Choose("cmbLogin", "张三")
        ' The password is typed into the dialog that the login button opens, and success shows no
        ' further message.
        Answer(Sub() host.Ribbon.Press("btnLogin"), TypeIn("123456"))
        Assert.Equal(2, UserLevel)
        ' After a successful login the button label becomes the user name followed by the level in
        ' brackets, so level 2 gives "(2级)".
        Assert.Equal("张三 (2级)", host.Ribbon.Item("btnLogin").Label)
    End Sub

    <Fact>
    Public Sub Login_Refuses_NoUserWrongPasswordAndLevelZero()
        Dim host = StartExcel()
        ' With no user chosen, pressing login gives only a message box, answered with OK, and no
        ' password prompt.
        Answer(Sub() host.Ribbon.Press("btnLogin"), Reply(DialogResult.OK))
        Assert.Contains("请先选择", Dialogs.Single())
        host.Ribbon.Choose("cmbLogin", "张三")
        ' A wrong password is refused after it has been typed, so the test answers both the prompt
        ' and the message that follows.
        Answer(Sub() host.Ribbon.Press("btnLogin"), TypeIn("654321"), Reply(DialogResult.OK))
        Assert.Contains("密码错误", Dialogs.Last())
        host.Ribbon.Choose("cmbLogin", "访客")
        ' The guest's password is correct, but the account is level 0, so it is still refused. The
        ' level stays 0 and the button keeps its plain "登录" label.
        Answer(Sub() host.Ribbon.Press("btnLogin"), TypeIn("guest"), Reply(DialogResult.OK))
        Assert.Contains("没有登录权限", Dialogs.Last())
        Assert.Equal(0, UserLevel)
        Assert.Equal("登录", host.Ribbon.Item("btnLogin").Label)
    End Sub

    <Fact>
    Public Sub Logout_ClearsUserAndLevel()
        Dim host = StartExcel()
        LogIn(host)
        ' The logout callback is called directly instead of through a button press. It must clear
        ' the user, reset the level to 0 and empty the combo text.
        Callbacks(host).Login_Exit(Control(host, "btnLogout"))
        Assert.Null(CurrentUser)
        Assert.Equal(0, UserLevel)
        Assert.Null(host.Ribbon.Item("cmbLogin").Text)
    End Sub

    <Fact>
    Public Sub LoginSet_PicksTheMasterDatabaseAndReadsItsUsers()
        Dim host = StartExcel()
        Dim master = SampleDatabase()
        ' Deleting the guest from this copy means that a one-user list can only have come from the
        ' chosen file, not from the database that was loaded at start-up.
        Run(master, "DELETE FROM Users WHERE UserName = '访客'")
        Answer(Sub() host.Ribbon.Press("btnLoginSet"), ChooseFile(master))
        Assert.Equal({"张三"}, host.Ribbon.Item("cmbUser").ItemLabels)
        Assert.Equal("总数据库: " & master, host.Ribbon.Item("btnLoginSet").Supertip)
    End Sub

    <Fact>
    Public Sub RefreshUsers_ReadsANewUser()
        Dim host = StartExcel()
        ' The new row has the user name, an empty password and level 1. It goes into whatever
        ' database the LoginDatabase registry setting names, so the refresh has to re-read that
        ' file.
        Run(GetSetting(ProductName, "Settings", "LoginDatabase"), "INSERT INTO Users VALUES ('李四', '', 1)")
        host.Ribbon.Press("btnRefreshUser")
        Assert.Contains("李四", host.Ribbon.Item("cmbLogin").ItemLabels)
    End Sub

    <Fact>
    Public Sub UserCombo_PutsTheNameIntoTheActiveCell()
        Dim host = StartExcel()
        ' Selecting row 3, column 2 gives the user combo a target cell, and Cell reads the value
        ' back from the same row and column.
        host.Application.ActiveSheet.SelectArea(3, 2, 1, 1)
        host.Ribbon.Choose("cmbUser", "张三")
        Assert.Equal("张三", Cell(host, 3, 2))
    End Sub

End Class
