Imports Microsoft.Office.Core
Imports System.Windows.Forms
Imports Microsoft.Office.Tools.Excel
Imports Microsoft.Office.Interop.Excel
Imports System.Timers

Namespace ExcelAddIn2
    ''' <summary>
    ''' Office finds ribbon callbacks through COM by name, so the class must stay COM visible or no
    ''' callback is reached.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Class Ribbon1
        Implements Microsoft.Office.Core.IRibbonExtensibility

        ''' <summary>
        ''' A System.Timers.Timer raises Elapsed on a thread-pool thread, not on the Excel UI
        ''' thread.
        ''' </summary>
        Private conTimer As System.Timers.Timer

#Region "Ribbon1 构造函数"

        Public Sub New()
        End Sub

#End Region

#Region "IRibbonExtensibility 成员"

        ''' <summary>
        ''' Office calls this once per ribbon ID and uses the returned string as the customUI XML;
        ''' returning Nothing gives it no XML for any ID.
        ''' </summary>
        Public Function GetCustomUI(ByVal ribbonID As String) As String Implements Microsoft.Office.Core.IRibbonExtensibility.GetCustomUI
            Return Nothing
        End Function

#End Region

#Region "Ribbon 回调"
        '在这里创建回调方法。有关添加回调方法的详细信息，请参阅 http://go.microsoft.com/fwlink/?LinkID=271226

        '创建一个IRibbonUI对象
        Public myIRibbonUI As IRibbonUI

        ''' <summary>
        ''' Office passes the IRibbonUI here once when the customUI loads; the body leaves
        ''' myIRibbonUI unset, so it stays Nothing.
        ''' </summary>
        Public Sub rxIRibbonUI_onLoad(ByVal ribbon As IRibbonUI)
        End Sub

#End Region

#Region "Helpers"

        Public Function GetLabel(ByVal control As IRibbonControl) As String
            Return Nothing
        End Function

        Public Function GetSupertip(ByVal control As IRibbonControl) As String
            Return Nothing
        End Function

        Public Function GetItemHeight(ByVal control As IRibbonControl) As Integer
            Return 0
        End Function

        Public Function GetItemWidth(ByVal control As IRibbonControl) As Integer
            Return 0
        End Function

        ''' <summary>
        ''' Returning 0 reports no items, so the dropdown or gallery shows an empty list.
        ''' </summary>
        Public Function GetItemCount(ByVal control As IRibbonControl) As Integer
            Return 0
        End Function

        ''' <summary>
        ''' The index runs from 0 to one less than the count from GetItemCount.
        ''' </summary>
        Public Function GetItemID(ByVal control As IRibbonControl, ByVal index As Integer) As String
            Return Nothing
        End Function

        Public Function GetItemLabel(ByVal control As IRibbonControl, ByVal index As Integer) As String
            Return Nothing
        End Function

        Public Function GetItemImage(ByVal control As IRibbonControl, ByVal index As Integer) As stdole.IPictureDisp
            Return Nothing
        End Function

        Public Function GetText(ByVal control As IRibbonControl) As String
            Return Nothing
        End Function

        ''' <summary>
        ''' Every control bound to this callback shows enabled.
        ''' </summary>
        Public Function GetEnable(ByVal control As IRibbonControl) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Every control bound to this callback shows visible.
        ''' </summary>
        Public Function GetVisible(ByVal control As IRibbonControl) As Boolean
            Return True
        End Function

        Public Function GetSize(ByVal control As IRibbonControl) As Boolean
            Return True
        End Function

        Public Function GetEnable1(ByVal control As IRibbonControl) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Every toggle or checkbox bound to this callback shows pressed.
        ''' </summary>
        Public Function GetPressed(ByVal control As IRibbonControl) As Boolean
            Return True
        End Function

        Public Function IsCustomTabVisible(ByVal control As IRibbonControl) As Boolean
            Return True
        End Function
#End Region

#Region "自己的代码"

#Region "每个功能函数都加上 ByVal control As IRibbonControl 字句"

#Region "【设置/选择】分类码库"

        Public Sub Open_Codebase2(ByVal control As IRibbonControl)
        End Sub


#End Region

#Region "【显示】物料名称选择器和【刷新】按钮"

        ''' <summary>
        ''' 物料编码生成 【刷新】按钮
        ''' </summary>
        Public Sub Show_PartcodeBase(ByVal control As IRibbonControl)

        End Sub

#End Region

#Region "【选择】 绑定选项卡【物料编码生成器】 自动隐藏/显示"

        '当复选框的被选中和不选中使用以下回调
        Public Sub MyCheckboxMacro(ByVal control As IRibbonControl, ByVal isPressed As Boolean)

        End Sub

        ''' <summary>
        ''' Checkbox and toggle actions take the control and its new pressed state, in that order.
        ''' </summary>
        Public Sub MyCheckboxMacro2(ByVal control As IRibbonControl, ByVal isPressed As Boolean)

        End Sub

#End Region

#Region "物料名称 选择器切换按钮"

        Public Sub rxtgl_click(ByVal control As IRibbonControl, ByVal pressed As Boolean)
        End Sub

#End Region

#Region "设置物料编码名称库"
        ''' <summary>
        ''' 设定物料编码名称库
        ''' </summary>
        Public Sub Set_Database(ByVal control As IRibbonControl)

        End Sub
#End Region

#Region "刷新更新物料名称"
        Public Sub Refresh_PartName(ByRef control As IRibbonControl, ByVal isPressed As Boolean)
        End Sub

#End Region

#Region "选择框的登录权限"

        ''' <summary>
        ''' A combo box change passes the text the user typed or picked as newString.
        ''' </summary>
        Public Sub MyComboBoxMacro2(ByVal control As IRibbonControl, ByVal newString As String)

        End Sub


#End Region

#Region "刷新 人员选择列表"

        Public Sub Refresh_Manel(ByRef control As IRibbonControl)
        End Sub

        Private Sub Load_id()
        End Sub

#End Region

#Region "设置 编码库"

        Public Sub Set_PartcodeBase(ByVal control As IRibbonControl)
        End Sub

#End Region

#Region "物料编码查询"
        Public Sub Code_Query(ByVal control As IRibbonControl)

        End Sub

        ''' <summary>
        ''' 批量物料编码查询
        ''' </summary>
        Public Sub Code_QueryBat(ByVal control As IRibbonControl)
        End Sub
#End Region

#Region "登录系统(总数据库)"

        Public Sub Login_Enter(ByVal control As IRibbonControl)

        End Sub

#End Region

#Region "注销总数据库"

        Public Sub Login_Exit(ByVal control As IRibbonControl)
        End Sub

#End Region

#Region "设置登录的总数据库"

        Public Sub Login_Set(ByVal control As IRibbonControl)
        End Sub

#End Region

#Region "设置分隔符号"
        Public Sub SetDelimiter(ByVal control As IRibbonControl)
        End Sub
#End Region

#Region "编辑分类码库"
        Public Sub Edit_Classbase(ByVal control As IRibbonControl)
        End Sub

#End Region

#Region "编辑物料名称库"

        Public Sub Edit_Database(ByVal control As IRibbonControl)
        End Sub

#End Region

#Region "删除物料名称 - 按钮"

        Public Sub Del_Database(ByVal control As IRibbonControl)
        End Sub


#End Region

#Region "帮助 - 具体"

        Public Sub Open_Codebase(ByVal control As IRibbonControl)

        End Sub

        ''' <summary>
        ''' 帮助 - 链接
        ''' </summary>
        Public Sub Open_help(ByVal control As IRibbonControl)
        End Sub


#End Region

#Region "在线商城 - 按钮"

        ''' <summary>
        ''' 在线商城按钮
        ''' </summary>
        Public Sub GoToShop(ByVal control As IRibbonControl)

        End Sub
#End Region

#Region "关于信息"

        Public Sub Show_About(ByVal control As IRibbonControl)
        End Sub

#End Region

#Region "转到爱吧账号"

        Public Sub Goto_Shop(ByVal control As IRibbonControl)
        End Sub


#End Region

#Region "所有查询选项名称框"

        ''' <summary>
        ''' A gallery action passes both the chosen item ID and its zero-based index.
        ''' </summary>
        Public Sub MyGalleryMacro(ByVal control As IRibbonControl, ByVal selectedId As [String], ByVal selectedIndex As Integer)

        End Sub


#End Region

#Region "所有人员选择名称框"
        Public Sub MyComboBoxMacro(ByVal control As IRibbonControl, ByVal newString As String)

        End Sub

#End Region

#End Region

#Region "时钟 管理"

        ''' <summary>
        ''' Shared, so it reads no instance state; it returns Nothing for any password.
        ''' </summary>
        Private Shared Function KeepAccess(ByVal passwd As String) As String
            Return Nothing
        End Function

        ''' <summary>
        ''' The debugger steps over this handler; the parameters match the Elapsed event signature.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub conTimer_Elapsed(ByVal s As Object, ByVal e As System.Timers.ElapsedEventArgs)

        End Sub

#End Region

#End Region


    End Class


End Namespace

Namespace AccountForms

    ''' <summary>
    ''' IComparer used to order ListView items by one column and compare type.
    ''' </summary>
    Class ListItemComparer
        Implements System.Collections.IComparer

        Private _column As Integer
        Private _type As Integer

        ''' <summary>
        ''' The default instance compares on column 0 with type 0.
        ''' </summary>
        Sub New()
            _column = 0
            _type = 0
        End Sub

        Public Sub New(ByVal column As Integer, ByVal Type As Integer)
            _column = column
            _type = Type
        End Sub

        ''' <summary>
        ''' Returns 0 for every pair, so all items compare equal and a sort imposes no order.
        ''' </summary>
        Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Return 0
        End Function
    End Class

End Namespace
