' An Excel ribbon extension that connects customUI controls to a SQLite parts library, a user
' database and the sheet. Office loads the XML through GetCustomUI and then calls
' rxIRibbonUI_onLoad, which stores the IRibbonUI, restores DatabasePath from the settings file and
' loads the user names. The get callbacks answer control state from the shared GlobalSettings
' values: CurrentUser, UserLevel, the licence check and saved settings. Action callbacks change
' those values, the sheet or the databases, then call Invalidate so Office asks again. Part
' lookups read the cached table from GetParts, which RefreshData reloads on demand or, while
' auto-refresh is on, on each tick of a 60-second timer. Most action callbacks use myIRibbonUI, so
' they need onLoad to have run first.
Imports Microsoft.Office.Core
Imports System.Windows.Forms
Imports Microsoft.Office.Tools.Excel
Imports Microsoft.Office.Interop.Excel
Imports System.Timers
Imports AccountForms.GlobalSettings

Namespace ExcelAddIn2
    ''' <summary>
    ''' Office finds the callbacks named in the ribbon XML by late binding, so the class has to be
    ''' visible to COM.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Class Ribbon1
        Implements Microsoft.Office.Core.IRibbonExtensibility

        Private conTimer As System.Timers.Timer
        Private Const Caption As String = "物料编码生成器"
        Private Const Section As String = "Settings"
        ''' <summary>The user names of the master database, as Load_id last read them.</summary>
        Private _userNames As New List(Of String)
        ''' <summary>
        ''' A single selector window is reused while it is open; rxtgl_click creates a new one only
        ''' after the previous one has been disposed.
        ''' </summary>
        Private _searchForm As AccountForms.PartSearchForm

#Region "Ribbon1 构造函数"

        Public Sub New()
            ' The interval is 60000 ms, that is one refresh per minute. A System.Timers.Timer
            ' starts disabled, so nothing runs until Refresh_PartName turns it on.
            conTimer = New System.Timers.Timer(60000)
            AddHandler conTimer.Elapsed, AddressOf conTimer_Elapsed
        End Sub

#End Region

#Region "IRibbonExtensibility 成员"

        ''' <summary>
        ''' Office calls this once per ribbon ID and uses the returned string as the customUI XML:
        ''' the embedded Ribbon1.xml for every ID.
        ''' </summary>
        Public Function GetCustomUI(ByVal ribbonID As String) As String Implements Microsoft.Office.Core.IRibbonExtensibility.GetCustomUI
            ' The resource name is the default namespace followed by the file name, so renaming
            ' Ribbon1.xml or the namespace makes the stream Nothing.
            Using reader As New IO.StreamReader(GetType(Ribbon1).Assembly.GetManifestResourceStream("ExcelAddIn2.Ribbon1.xml"))
                Return reader.ReadToEnd()
            End Using
        End Function

#End Region

#Region "Ribbon 回调"
        '在这里创建回调方法。有关添加回调方法的详细信息，请参阅 http://go.microsoft.com/fwlink/?LinkID=271226

        '创建一个IRibbonUI对象
        Public myIRibbonUI As IRibbonUI

        ''' <summary>
        ''' Office passes the IRibbonUI here once when the customUI loads.
        ''' </summary>
        Public Sub rxIRibbonUI_onLoad(ByVal ribbon As IRibbonUI)
            myIRibbonUI = ribbon
            ' The library path is restored before any control asks for its supertip or for parts,
            ' so the ribbon opens on the last chosen library.
            DatabasePath = GetSetting(ProductName, Section, "DatabasePath")
            Load_id()
        End Sub

#End Region

#Region "Helpers"

        Public Function GetLabel(ByVal control As IRibbonControl) As String
            ' UserLevel above 0 means a successful Login_Enter; for example, user A at level 2 is
            ' labelled "A (2级)". Otherwise the login caption is shown.
            If UserLevel > 0 Then Return CurrentUser & " (" & UserLevel & "级)"
            Return "登录"
        End Function

        Public Function GetSupertip(ByVal control As IRibbonControl) As String
            Select Case control.Id
                Case "btnLoginSet" : Return "总数据库: " & GetSetting(ProductName, Section, "LoginDatabase")
                Case "btnDelimiter" : Return "分隔符号: " & Delimiter()
                Case Else : Return "物料名称库: " & DatabasePath
            End Select
        End Function

        Public Function GetItemHeight(ByVal control As IRibbonControl) As Integer
            Return 0
        End Function

        Public Function GetItemWidth(ByVal control As IRibbonControl) As Integer
            Return 0
        End Function

        ''' <summary>
        ''' The gallery holds the two query options; the combo boxes hold the user names.
        ''' </summary>
        Public Function GetItemCount(ByVal control As IRibbonControl) As Integer
            ' Gallery index 0 is query by name and index 1 is query by code. MyGalleryMacro stores
            ' that index as QueryBy, and QueryCell treats "1" as by code.
            If control.Id = "galQuery" Then Return 2
            Return _userNames.Count
        End Function

        Public Function GetItemID(ByVal control As IRibbonControl, ByVal index As Integer) As String
            If control.Id = "galQuery" Then Return {"QueryByName", "QueryByCode"}(index)
            Return _userNames(index)
        End Function

        Public Function GetItemLabel(ByVal control As IRibbonControl, ByVal index As Integer) As String
            If control.Id = "galQuery" Then Return {"按名称查编码", "按编码查名称"}(index)
            Return _userNames(index)
        End Function

        Public Function GetItemImage(ByVal control As IRibbonControl, ByVal index As Integer) As stdole.IPictureDisp
            Return Nothing
        End Function

        Public Function GetText(ByVal control As IRibbonControl) As String
            If control.Id = "cmbLogin" Then Return CurrentUser
            Return ""
        End Function

        ''' <summary>
        ''' Controls bound to this callback are enabled while the licence check passes.
        ''' </summary>
        Public Function GetEnable(ByVal control As IRibbonControl) As Boolean
            Return CheckLicense()
        End Function

        Public Function GetVisible(ByVal control As IRibbonControl) As Boolean
            Return True
        End Function

        Public Function GetSize(ByVal control As IRibbonControl) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Enabled while the licence check passes and a user is logged in.
        ''' </summary>
        Public Function GetEnable1(ByVal control As IRibbonControl) As Boolean
            ' Controls bound here need a logged-in user as well as a passing licence, so
            ' MyComboBoxMacro2 and Login_Exit, which set UserLevel to 0, disable them until the
            ' next login.
            Return CheckLicense() AndAlso UserLevel > 0
        End Function

        ''' <summary>
        ''' The selector toggle shows whether the selector is open, the auto-refresh box whether the
        ''' timer runs, the tab checkboxes whether the tab is shown.
        ''' </summary>
        Public Function GetPressed(ByVal control As IRibbonControl) As Boolean
            Select Case control.Id
                ' The toggle follows the real window: it is pressed only while a live selector is
                ' visible, so closing the form and invalidating rxtgl releases it.
                Case "rxtgl" : Return _searchForm IsNot Nothing AndAlso Not _searchForm.IsDisposed AndAlso _searchForm.Visible
                Case "tglAutoRefresh" : Return conTimer.Enabled
                Case Else : Return IsCustomTabVisible(control)
            End Select
        End Function

        Public Function IsCustomTabVisible(ByVal control As IRibbonControl) As Boolean
            ' Any stored value other than "False" shows the tab, including an unset key, so the
            ' tab is visible until a checkbox first turns it off.
            Return GetSetting(ProductName, Section, "TabVisible") <> "False"
        End Function
#End Region

#Region "自己的代码"

#Region "每个功能函数都加上 ByVal control As IRibbonControl 字句"

#Region "【设置/选择】分类码库"

        ''' <summary>
        ''' Writes the class list (code, name) into the sheet from the active cell down.
        ''' </summary>
        Public Sub Open_Codebase2(ByVal control As IRibbonControl)
            ' The check shows its own message and returns False when no library path is set.
            If Not LibraryIsSet() Then Return
            Dim cell As Range = Globals.ThisAddIn.Application.ActiveCell
            Dim classes As New DataTable()
            Using connection As SqliteConnection = OpenLibrary(), adapter As New SqliteDataAdapter("SELECT ClassCode, ClassName FROM Classes ORDER BY ClassCode", connection)
                adapter.Fill(classes)
            End Using
            ' Rows go downward from the active cell with the code in its column and the name one
            ' column right; whatever those cells held is overwritten.
            For row As Integer = 0 To classes.Rows.Count - 1
                cell.Offset(row, 0).Value = classes.Rows(row)(0)
                cell.Offset(row, 1).Value = classes.Rows(row)(1)
            Next
        End Sub


#End Region

#Region "【显示】物料名称选择器和【刷新】按钮"

        ''' <summary>
        ''' 物料编码生成 【刷新】按钮
        ''' </summary>
        Public Sub Show_PartcodeBase(ByVal control As IRibbonControl)
            RefreshData()
            myIRibbonUI.Invalidate()
        End Sub

#End Region

#Region "【选择】 绑定选项卡【物料编码生成器】 自动隐藏/显示"

        '当复选框的被选中和不选中使用以下回调
        Public Sub MyCheckboxMacro(ByVal control As IRibbonControl, ByVal isPressed As Boolean)
            ' CStr of a Boolean stores "True" or "False", which is the text IsCustomTabVisible
            ' compares against.
            SaveSetting(ProductName, Section, "TabVisible", isPressed)
            myIRibbonUI.Invalidate()
        End Sub

        Public Sub MyCheckboxMacro2(ByVal control As IRibbonControl, ByVal isPressed As Boolean)
            MyCheckboxMacro(control, isPressed)
        End Sub

#End Region

#Region "物料名称 选择器切换按钮"

        Public Sub rxtgl_click(ByVal control As IRibbonControl, ByVal pressed As Boolean)
            If Not pressed Then
                ' Closing a form that was shown modelessly disposes it, so the next press takes
                ' the branch that creates a new one.
                If _searchForm IsNot Nothing Then _searchForm.Close()
                Return
            End If
            If _searchForm Is Nothing OrElse _searchForm.IsDisposed Then
                _searchForm = New AccountForms.PartSearchForm()
                ' The handle lets the form invalidate rxtgl when it closes, so the toggle is
                ' released when the user closes the window directly.
                _searchForm.SetRibbonUi(myIRibbonUI)
            End If
            _searchForm.Show()
        End Sub

#End Region

#Region "设置物料编码名称库"
        ''' <summary>
        ''' 设定物料编码名称库
        ''' </summary>
        Public Sub Set_Database(ByVal control As IRibbonControl)
            Dim file As String = PickDatabase("选择物料名称库")
            If file Is Nothing Then Return
            DatabasePath = file
            ' The path is saved so that the next rxIRibbonUI_onLoad restores it. The cache is then
            ' reloaded from the new file, and the ribbon redraws supertips that show the path.
            SaveSetting(ProductName, Section, "DatabasePath", file)
            FlushCache()
            RefreshData()
            myIRibbonUI.Invalidate()
        End Sub
#End Region

#Region "刷新更新物料名称"
        Public Sub Refresh_PartName(ByRef control As IRibbonControl, ByVal isPressed As Boolean)
            ' Turning the timer on or off is the whole effect; GetPressed reads conTimer.Enabled
            ' to show the checkbox state.
            conTimer.Enabled = isPressed
        End Sub

#End Region

#Region "选择框的登录权限"

        Public Sub MyComboBoxMacro2(ByVal control As IRibbonControl, ByVal newString As String)
            CurrentUser = newString
            ' Picking another name drops any level already granted, so permission never carries
            ' over to a user whose password has not been checked.
            UserLevel = 0
            myIRibbonUI.Invalidate()
        End Sub


#End Region

#Region "刷新 人员选择列表"

        Public Sub Refresh_Manel(ByRef control As IRibbonControl)
            Load_id()
            myIRibbonUI.Invalidate()
        End Sub

        ''' <summary>
        ''' Reads the user names of the master database named by the setting LoginDatabase.
        ''' </summary>
        Private Sub Load_id()
            ' The list is replaced before the setting is read, so an unset LoginDatabase leaves
            ' the combo boxes empty instead of showing names from an earlier master.
            _userNames = New List(Of String)
            Dim master As String = GetSetting(ProductName, Section, "LoginDatabase")
            If String.IsNullOrEmpty(master) Then Return
            ' OpenMaster creates the Users table when it is missing, so a new master file yields
            ' an empty list rather than an error.
            Using connection As SqliteConnection = OpenMaster(master), command As New SqliteCommand("SELECT UserName FROM Users ORDER BY UserName", connection), reader As SqliteDataReader = command.ExecuteReader()
                While reader.Read()
                    _userNames.Add(reader.GetString(0))
                End While
            End Using
        End Sub

#End Region

#Region "设置 编码库"

        Public Sub Set_PartcodeBase(ByVal control As IRibbonControl)
            Using form As New AccountForms.PartSpecForm()
                form.ShowDialog()
            End Using
        End Sub

#End Region

#Region "物料编码查询"
        Public Sub Code_Query(ByVal control As IRibbonControl)
            Dim cell As Range = Globals.ThisAddIn.Application.ActiveCell
            ' Cell.Text is the displayed text, so a number shown with formatting is matched as it
            ' appears on screen.
            If cell.Text.Trim() = "" Then
                MsgBox("请先选择要查询的单元格。", MsgBoxStyle.Exclamation, Caption)
            ElseIf Not QueryCell(cell) Then
                MsgBox("未找到: " & cell.Text, MsgBoxStyle.Exclamation, Caption)
            End If
        End Sub

        ''' <summary>
        ''' 批量物料编码查询
        ''' </summary>
        Public Sub Code_QueryBat(ByVal control As IRibbonControl)
            Dim found As Integer = 0
            Dim missing As Integer = 0
            For Each cell As Range In Globals.ThisAddIn.Application.Selection.Cells
                ' Blank cells are counted neither as found nor as missing.
                If cell.Text.Trim() = "" Then Continue For
                If QueryCell(cell) Then found += 1 Else missing += 1
            Next
            MsgBox("查询完成: 找到 " & found & " 个, 未找到 " & missing & " 个。", MsgBoxStyle.Information, Caption)
        End Sub

        ''' <summary>
        ''' By name (QueryBy 0) the cell holds "name" or "name&lt;delimiter&gt;spec" and gets the code
        ''' to its right; by code (QueryBy 1) it holds a code and gets "name&lt;delimiter&gt;spec".
        ''' False when no part matches.
        ''' </summary>
        Private Function QueryCell(ByVal cell As Range) As Boolean
            Dim text As String = cell.Text.Trim()
            Dim separator As String = Delimiter()
            ' Only "1" selects the by-code direction; an unset setting or "0" queries by name.
            Dim byCode As Boolean = GetSetting(ProductName, Section, "QueryBy") = "1"
            ' Parts are scanned in code order and the first match wins. For example, with
            ' delimiter "," and a part named "Bolt" with spec "M6", a cell holding "Bolt" or
            ' "Bolt,M6" gets that part's code. By code, the cell gets "Bolt,M6", or just "Bolt"
            ' when the spec is empty.
            For Each part As DataRow In GetParts().Rows
                Dim spec As String = CStr(part("PartSpec"))
                If byCode AndAlso CStr(part("PartCode")) = text Then
                    cell.Offset(0, 1).Value = If(spec = "", CStr(part("PartName")), part("PartName") & separator & spec)
                    Return True
                End If
                If Not byCode AndAlso (text = CStr(part("PartName")) OrElse text = part("PartName") & separator & spec) Then
                    cell.Offset(0, 1).Value = part("PartCode")
                    Return True
                End If
            Next
            Return False
        End Function

        Private Function Delimiter() As String
            ' The comma is used only when the key is unset (Nothing); any stored text, even an
            ' empty one, replaces it.
            Return If(GetSetting(ProductName, Section, "Delimiter"), ",")
        End Function
#End Region

#Region "登录系统(总数据库)"

        ''' <summary>
        ''' Asks the chosen user's password and, when it matches, takes the user's level.
        ''' </summary>
        Public Sub Login_Enter(ByVal control As IRibbonControl)
            If String.IsNullOrEmpty(CurrentUser) Then
                MsgBox("请先选择登录人员。", MsgBoxStyle.Exclamation, Caption)
                Return
            End If
            Dim password As String = AskInput("请输入 " & CurrentUser & " 的密码:", "", True)
            If password Is Nothing Then Return
            Using connection As SqliteConnection = OpenMaster(GetSetting(ProductName, Section, "LoginDatabase")), command As New SqliteCommand("SELECT Password, UserLevel FROM Users WHERE UserName = @name", connection)
                command.Parameters.AddWithValue("@name", CurrentUser)
                Using reader As SqliteDataReader = command.ExecuteReader()
                    ' A missing user or a NULL stored password both count as a wrong password,
                    ' since "" never equals the 64-character hex hash of the input.
                    If Not reader.Read() OrElse If(reader.IsDBNull(0), "", reader.GetString(0)) <> HashPassword(password) Then
                        MsgBox("密码错误。", MsgBoxStyle.Exclamation, Caption)
                    ElseIf reader.IsDBNull(1) OrElse reader.GetInt32(1) = 0 Then
                        MsgBox(CurrentUser & " 没有登录权限。", MsgBoxStyle.Exclamation, Caption)
                    Else
                        UserLevel = CByte(reader.GetInt32(1))
                    End If
                End Using
            End Using
            ' The ribbon is invalidated whatever the outcome, so the label and GetEnable1 controls
            ' reflect the new UserLevel.
            myIRibbonUI.Invalidate()
        End Sub

#End Region

#Region "注销总数据库"

        Public Sub Login_Exit(ByVal control As IRibbonControl)
            CurrentUser = Nothing
            UserLevel = 0
            myIRibbonUI.Invalidate()
        End Sub

#End Region

#Region "设置登录的总数据库"

        Public Sub Login_Set(ByVal control As IRibbonControl)
            Dim file As String = PickDatabase("选择登录的总数据库")
            If file Is Nothing Then Return
            SaveSetting(ProductName, Section, "LoginDatabase", file)
            ' The current login is cleared because the selected user may not exist in the new
            ' master, and the name list is then reloaded from that master.
            Login_Exit(control)
            Load_id()
        End Sub

        ''' <summary>
        ''' The file chosen in an open-file dialog, or Nothing.
        ''' </summary>
        Private Function PickDatabase(ByVal title As String) As String
            ' With CheckFileExists off, a name that does not exist yet can be typed, and
            ' OpenDatabase then creates that file with its tables.
            Using dialog As New OpenFileDialog With {.Title = title, .Filter = "数据库文件 (*.db)|*.db|所有文件 (*.*)|*.*", .CheckFileExists = False}
                Return If(dialog.ShowDialog() = DialogResult.OK, dialog.FileName, Nothing)
            End Using
        End Function

#End Region

#Region "设置分隔符号"
        Public Sub SetDelimiter(ByVal control As IRibbonControl)
            Dim value As String = AskInput("请输入分隔符号:", Delimiter())
            If value Is Nothing Then Return
            ' An empty entry is refused because Delimiter would return the stored empty text
            ' instead of the comma default.
            If value = "" Then
                MsgBox("分隔符号不能为空。", MsgBoxStyle.Exclamation, Caption)
                Return
            End If
            SaveSetting(ProductName, Section, "Delimiter", value)
            myIRibbonUI.Invalidate()
        End Sub
#End Region

#Region "编辑分类码库"
        ''' <summary>
        ''' Writes each selected row (code, name) into Classes; rows without a code are skipped.
        ''' </summary>
        Public Sub Edit_Classbase(ByVal control As IRibbonControl)
            ' With two columns, WriteRows checks only the code cell, so a row with an empty name
            ' is still written.
            WriteRows("INSERT OR REPLACE INTO Classes (ClassCode, ClassName) VALUES (@p1, @p2)", 2)
        End Sub

#End Region

#Region "编辑物料名称库"

        ''' <summary>
        ''' Writes each selected row (code, name, spec) into Parts; rows without code or name are
        ''' skipped.
        ''' </summary>
        Public Sub Edit_Database(ByVal control As IRibbonControl)
            WriteRows("INSERT OR REPLACE INTO Parts (PartCode, PartName, PartSpec) VALUES (@p1, @p2, @p3)", 3)
            ' Parts feeds the cached table, so it is reloaded after writing; Classes is not
            ' cached, which is why Edit_Classbase skips this step.
            RefreshData()
        End Sub

        ''' <summary>
        ''' Runs the insert for each row of the selection with its first columns as @p1, @p2, ...;
        ''' a row whose first two cells are not both filled is skipped.
        ''' </summary>
        Private Sub WriteRows(ByVal sql As String, ByVal columns As Integer)
            If Not LibraryIsSet() Then Return
            Dim written As Integer = 0
            Dim skipped As Integer = 0
            Using connection As SqliteConnection = OpenLibrary()
                For Each row As Range In Globals.ThisAddIn.Application.Selection.Rows
                    ' OrElse binds more loosely than AndAlso, so the condition reads: the first
                    ' cell is blank, or there are more than two columns and the second cell is
                    ' blank.
                    If row(1, 1).Text.Trim() = "" OrElse columns > 2 AndAlso row(1, 2).Text.Trim() = "" Then
                        skipped += 1
                        Continue For
                    End If
                    Using command As New SqliteCommand(sql, connection)
                        For column As Integer = 1 To columns
                            ' Cells are taken relative to the selected row, so @p1 is the
                            ' selection's first column and not column A. INSERT OR REPLACE
                            ' overwrites an existing row with the same key.
                            command.Parameters.AddWithValue("@p" & column, row(1, column).Text.Trim())
                        Next
                        written += command.ExecuteNonQuery()
                    End Using
                Next
            End Using
            ' For example, a three-row selection with one blank code cell reports 2 written and 1
            ' skipped.
            MsgBox("已写入 " & written & " 行, 跳过 " & skipped & " 行。", MsgBoxStyle.Information, Caption)
        End Sub

        Private Function LibraryIsSet() As Boolean
            If Not String.IsNullOrEmpty(DatabasePath) Then Return True
            MsgBox("请先设置物料名称库。", MsgBoxStyle.Exclamation, Caption)
            Return False
        End Function

#End Region

#Region "删除物料名称 - 按钮"

        Public Sub Del_Database(ByVal control As IRibbonControl)
            If Not LibraryIsSet() Then Return
            ' Anything other than Yes, including closing the box, leaves the library unchanged.
            If MsgBox("确定从物料名称库中删除所选单元格中的物料编码吗?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Caption) <> MsgBoxResult.Yes Then Return
            Dim deleted As Integer = 0
            Using connection As SqliteConnection = OpenLibrary()
                For Each cell As Range In Globals.ThisAddIn.Application.Selection.Cells
                    Using command As New SqliteCommand("DELETE FROM Parts WHERE PartCode = @code", connection)
                        command.Parameters.AddWithValue("@code", cell.Text.Trim())
                        ' Each cell's text is taken as a code; cells matching no part add nothing
                        ' to the count, so the total reflects actual deletions.
                        deleted += command.ExecuteNonQuery()
                    End Using
                Next
            End Using
            MsgBox("已删除 " & deleted & " 个物料。", MsgBoxStyle.Information, Caption)
            RefreshData()
        End Sub


#End Region

#Region "帮助 - 具体"

        Public Sub Open_Codebase(ByVal control As IRibbonControl)
            ' CodeBase points to where the assembly was loaded from, so Help.txt is looked up
            ' beside the add-in's DLL.
            Globals.ThisAddIn.Application.ActiveWorkbook.FollowHyperlink(IO.Path.Combine(IO.Path.GetDirectoryName(New Uri(GetType(Ribbon1).Assembly.CodeBase).LocalPath), "Help.txt"))
        End Sub

        ''' <summary>
        ''' 帮助 - 链接
        ''' </summary>
        Public Sub Open_help(ByVal control As IRibbonControl)
            OpenLink("HelpUrl")
        End Sub

        ''' <summary>
        ''' Opens the address in the named setting; a message while it is unset.
        ''' </summary>
        Private Sub OpenLink(ByVal key As String)
            Dim url As String = GetSetting(ProductName, Section, key)
            If String.IsNullOrEmpty(url) Then
                MsgBox("尚未设置链接地址 (" & key & ")。", MsgBoxStyle.Information, Caption)
            Else
                Globals.ThisAddIn.Application.ActiveWorkbook.FollowHyperlink(url)
            End If
        End Sub


#End Region

#Region "在线商城 - 按钮"

        ''' <summary>
        ''' 在线商城按钮
        ''' </summary>
        Public Sub GoToShop(ByVal control As IRibbonControl)
            OpenLink("ShopUrl")
        End Sub
#End Region

#Region "关于信息"

        Public Sub Show_About(ByVal control As IRibbonControl)
            Dim state As String = "试用已到期"
            If IsRegistered Then
                state = "已注册"
            ElseIf CheckLicense() Then
                ' The date shown is StartDate plus TrialDays, which is the first day CheckLicense
                ' no longer accepts, since it requires Today to be strictly earlier.
                state = "试用至 " & StartDate.AddDays(TrialDays).ToString("yyyy-MM-dd")
            End If
            MsgBox(ProductName & " 版本 " & GetType(Ribbon1).Assembly.GetName().Version.ToString() & vbCrLf & state & vbCrLf &
                   "当前用户: " & If(UserLevel > 0, CurrentUser, "未登录"), MsgBoxStyle.Information, "关于")
        End Sub

#End Region

#Region "转到爱吧账号"

        Public Sub Goto_Shop(ByVal control As IRibbonControl)
            OpenLink("AccountUrl")
        End Sub


#End Region

#Region "所有查询选项名称框"

        Public Sub MyGalleryMacro(ByVal control As IRibbonControl, ByVal selectedId As String, ByVal selectedIndex As Integer)
            ' The index is stored as "0" or "1", which is the form QueryCell tests against.
            SaveSetting(ProductName, Section, "QueryBy", selectedIndex)
        End Sub


#End Region

#Region "所有人员选择名称框"
        Public Sub MyComboBoxMacro(ByVal control As IRibbonControl, ByVal newString As String)
            ' Choosing a name in this combo box writes it into the active cell and does not change
            ' the logged-in user.
            Globals.ThisAddIn.Application.ActiveCell.Value = newString
        End Sub

#End Region

#End Region

#Region "时钟 管理"

        ''' <summary>
        ''' Shared, so it reads no instance state; the lowercase hex SHA-256 of the UTF-8 password.
        ''' </summary>
        Private Shared Function HashPassword(ByVal passwd As String) As String
            Using sha As System.Security.Cryptography.SHA256 = System.Security.Cryptography.SHA256.Create()
                ' A Nothing password is hashed as an empty string. Each byte gives two lowercase
                ' hex digits, so the result is always 64 characters long.
                Return String.Concat(sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(If(passwd, ""))).Select(Function(b) b.ToString("x2")))
            End Using
        End Function

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub conTimer_Elapsed(ByVal s As Object, ByVal e As System.Timers.ElapsedEventArgs)
            ' The cache is reloaded every minute while the timer runs, and the ribbon is
            ' invalidated so its callbacks are asked again.
            RefreshData()
            myIRibbonUI.Invalidate()
        End Sub

#End Region

#End Region


    End Class


End Namespace

Namespace AccountForms

    ''' <summary>
    ''' Sorts ListView rows by the text of one sub-item column; PartSearchForm uses it with column 0
    ''' and type 0.
    ''' </summary>
    Class ListItemComparer
        Implements System.Collections.IComparer

        Private _column As Integer
        Private _type As Integer

        Sub New()
            _column = 0
            _type = 0
        End Sub

        Public Sub New(ByVal column As Integer, ByVal Type As Integer)
            _column = column
            _type = Type
        End Sub

        ''' <summary>
        ''' Compares the _column sub-item text of two ListViewItems: as text for type 0, else as numbers.
        ''' </summary>
        Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim a As String = CType(x, ListViewItem).SubItems(_column).Text
            Dim b As String = CType(y, ListViewItem).SubItems(_column).Text
            ' Type 0 compares ordinal text, so "10" sorts before "9". Any other type uses Val,
            ' which reads the leading number, so 9 comes before 10 and text without a leading
            ' number counts as 0.
            If _type = 0 Then Return String.Compare(a, b, StringComparison.Ordinal)
            Return Val(a).CompareTo(Val(b))
        End Function
    End Class

End Namespace
