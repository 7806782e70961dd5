Option Strict Off
Option Explicit On

Namespace AccountForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PartSpecForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PartSpecForm))
        Me.PreBtn = New System.Windows.Forms.Button()
        Me.NxtBtn = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cls_Button = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Help_TBox = New System.Windows.Forms.TextBox()
        Me.Class_CBox = New System.Windows.Forms.ComboBox()
        Me.Tlen_TBox = New System.Windows.Forms.TextBox()
        Me.Prefix_Tbox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Partname_cbox = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.AddBtn = New System.Windows.Forms.Button()
        Me.UpdateBtn = New System.Windows.Forms.Button()
        Me.DelBtn = New System.Windows.Forms.Button()
        Me.LV1 = New System.Windows.Forms.ListView()
        Me.item = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.serial = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.type = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.len = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.des = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Des_TBox = New System.Windows.Forms.TextBox()
        Me.Item_TBox = New System.Windows.Forms.TextBox()
        Me.Len_TBox = New System.Windows.Forms.TextBox()
        Me.Type_CBox = New System.Windows.Forms.ComboBox()
        Me.Serial_TBox = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LV2 = New System.Windows.Forms.ListView()
        Me.item1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.code = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.define = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.AddBtn2 = New System.Windows.Forms.Button()
        Me.UpdateBtn2 = New System.Windows.Forms.Button()
        Me.DelBtn2 = New System.Windows.Forms.Button()
        Me.Define_TBox = New System.Windows.Forms.TextBox()
        Me.Code_TBox = New System.Windows.Forms.TextBox()
        Me.Item_CBox = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LblPartName2 = New System.Windows.Forms.Label()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LblPartName = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Format_Tbox = New System.Windows.Forms.TextBox()
        Me.SpecItem_TBox = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'PreBtn
        '
        Me.PreBtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.PreBtn.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PreBtn.Location = New System.Drawing.Point(530, 498)
        Me.PreBtn.Name = "PreBtn"
        Me.PreBtn.Size = New System.Drawing.Size(102, 27)
        Me.PreBtn.TabIndex = 9
        Me.PreBtn.Text = "上一步(&P)"
        Me.PreBtn.UseVisualStyleBackColor = True
        '
        'NxtBtn
        '
        Me.NxtBtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.NxtBtn.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.NxtBtn.Location = New System.Drawing.Point(660, 498)
        Me.NxtBtn.Name = "NxtBtn"
        Me.NxtBtn.Size = New System.Drawing.Size(102, 27)
        Me.NxtBtn.TabIndex = 10
        Me.NxtBtn.Text = "下一步(&N)"
        Me.NxtBtn.UseVisualStyleBackColor = True
        '
        'OK_Button
        '
        Me.OK_Button.Enabled = False
        Me.OK_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.OK_Button.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(403, 498)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(102, 27)
        Me.OK_Button.TabIndex = 11
        Me.OK_Button.Text = "完  成(&O)"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'Cls_Button
        '
        Me.Cls_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cls_Button.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Cls_Button.Location = New System.Drawing.Point(787, 498)
        Me.Cls_Button.Name = "Cls_Button"
        Me.Cls_Button.Size = New System.Drawing.Size(102, 27)
        Me.Cls_Button.TabIndex = 12
        Me.Cls_Button.Text = "取  消(&C)"
        Me.Cls_Button.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(898, 64)
        Me.Panel1.TabIndex = 22
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(898, 64)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Help_TBox)
        Me.GroupBox1.Controls.Add(Me.Class_CBox)
        Me.GroupBox1.Controls.Add(Me.Tlen_TBox)
        Me.GroupBox1.Controls.Add(Me.Prefix_Tbox)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Partname_cbox)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 70)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(903, 91)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "基本信息设置"
        '
        'Help_TBox
        '
        Me.Help_TBox.BackColor = System.Drawing.Color.White
        Me.Help_TBox.ForeColor = System.Drawing.Color.Blue
        Me.Help_TBox.Location = New System.Drawing.Point(523, 19)
        Me.Help_TBox.Multiline = True
        Me.Help_TBox.Name = "Help_TBox"
        Me.Help_TBox.ReadOnly = True
        Me.Help_TBox.Size = New System.Drawing.Size(371, 63)
        Me.Help_TBox.TabIndex = 9
        '
        'Class_CBox
        '
        Me.Class_CBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Class_CBox.FormattingEnabled = True
        Me.Class_CBox.Items.AddRange(New Object() {"T-标准件", "P-外购件", "T-自制件", "J-家电件", "M-手机结构件", "光-光学购件", "电-电子购件", "包-包材购件", "工具-手机工具", "模-模具设计", "软-结构设计", "FAE-结构设计"})
        Me.Class_CBox.Location = New System.Drawing.Point(110, 16)
        Me.Class_CBox.Name = "Class_CBox"
        Me.Class_CBox.Size = New System.Drawing.Size(128, 20)
        Me.Class_CBox.TabIndex = 0
        '
        'Tlen_TBox
        '
        Me.Tlen_TBox.Location = New System.Drawing.Point(110, 60)
        Me.Tlen_TBox.Name = "Tlen_TBox"
        Me.Tlen_TBox.ReadOnly = True
        Me.Tlen_TBox.Size = New System.Drawing.Size(129, 21)
        Me.Tlen_TBox.TabIndex = 7
        '
        'Prefix_Tbox
        '
        Me.Prefix_Tbox.Location = New System.Drawing.Point(110, 38)
        Me.Prefix_Tbox.Name = "Prefix_Tbox"
        Me.Prefix_Tbox.Size = New System.Drawing.Size(129, 21)
        Me.Prefix_Tbox.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(37, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 14)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "物料分类:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(37, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 14)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "物料长度:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(37, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 14)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "厂家代码:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(274, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 14)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "专案代码:"
        '
        'Partname_cbox
        '
        Me.Partname_cbox.Location = New System.Drawing.Point(347, 38)
        Me.Partname_cbox.Name = "Partname_cbox"
        Me.Partname_cbox.Size = New System.Drawing.Size(149, 20)
        Me.Partname_cbox.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(274, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "物料名称:"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.AddBtn)
        Me.Panel2.Controls.Add(Me.UpdateBtn)
        Me.Panel2.Controls.Add(Me.DelBtn)
        Me.Panel2.Controls.Add(Me.LV1)
        Me.Panel2.Controls.Add(Me.Des_TBox)
        Me.Panel2.Controls.Add(Me.Item_TBox)
        Me.Panel2.Controls.Add(Me.Len_TBox)
        Me.Panel2.Controls.Add(Me.Type_CBox)
        Me.Panel2.Controls.Add(Me.Serial_TBox)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Location = New System.Drawing.Point(5, 167)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(903, 290)
        Me.Panel2.TabIndex = 24
        '
        'AddBtn
        '
        Me.AddBtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.AddBtn.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.AddBtn.Location = New System.Drawing.Point(16, 253)
        Me.AddBtn.Name = "AddBtn"
        Me.AddBtn.Size = New System.Drawing.Size(102, 23)
        Me.AddBtn.TabIndex = 11
        Me.AddBtn.Text = "增加(&A)"
        Me.AddBtn.UseVisualStyleBackColor = True
        '
        'UpdateBtn
        '
        Me.UpdateBtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.UpdateBtn.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.UpdateBtn.Location = New System.Drawing.Point(124, 253)
        Me.UpdateBtn.Name = "UpdateBtn"
        Me.UpdateBtn.Size = New System.Drawing.Size(102, 23)
        Me.UpdateBtn.TabIndex = 12
        Me.UpdateBtn.Text = "修改(&E)"
        Me.UpdateBtn.UseVisualStyleBackColor = True
        '
        'DelBtn
        '
        Me.DelBtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.DelBtn.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DelBtn.Location = New System.Drawing.Point(233, 253)
        Me.DelBtn.Name = "DelBtn"
        Me.DelBtn.Size = New System.Drawing.Size(102, 23)
        Me.DelBtn.TabIndex = 13
        Me.DelBtn.Text = "删除(&D)"
        Me.DelBtn.UseVisualStyleBackColor = True
        '
        'LV1
        '
        Me.LV1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.item, Me.serial, Me.type, Me.len, Me.des})
        Me.LV1.FullRowSelect = True
        Me.LV1.GridLines = True
        Me.LV1.Location = New System.Drawing.Point(483, 4)
        Me.LV1.MultiSelect = False
        Me.LV1.Name = "LV1"
        Me.LV1.Size = New System.Drawing.Size(411, 228)
        Me.LV1.TabIndex = 10
        Me.LV1.UseCompatibleStateImageBehavior = False
        Me.LV1.View = System.Windows.Forms.View.Details
        '
        'item
        '
        Me.item.Text = "序数"
        Me.item.Width = 38
        '
        'serial
        '
        Me.serial.Text = "编码字符"
        Me.serial.Width = 9
        '
        'type
        '
        Me.type.Text = "编码类型"
        Me.type.Width = 45
        '
        'len
        '
        Me.len.Text = "编码长度"
        Me.len.Width = 51
        '
        'des
        '
        Me.des.Text = "描述"
        Me.des.Width = 263
        '
        'Des_TBox
        '
        Me.Des_TBox.Location = New System.Drawing.Point(126, 84)
        Me.Des_TBox.Multiline = True
        Me.Des_TBox.Name = "Des_TBox"
        Me.Des_TBox.Size = New System.Drawing.Size(349, 158)
        Me.Des_TBox.TabIndex = 4
        '
        'Item_TBox
        '
        Me.Item_TBox.Location = New System.Drawing.Point(378, 20)
        Me.Item_TBox.MaxLength = 3
        Me.Item_TBox.Name = "Item_TBox"
        Me.Item_TBox.Size = New System.Drawing.Size(97, 21)
        Me.Item_TBox.TabIndex = 3
        '
        'Len_TBox
        '
        Me.Len_TBox.Location = New System.Drawing.Point(249, 54)
        Me.Len_TBox.MaxLength = 2
        Me.Len_TBox.Name = "Len_TBox"
        Me.Len_TBox.Size = New System.Drawing.Size(226, 21)
        Me.Len_TBox.TabIndex = 2
        '
        'Type_CBox
        '
        Me.Type_CBox.FormattingEnabled = True
        Me.Type_CBox.Items.AddRange(New Object() {"流水码", "整数", "字母"})
        Me.Type_CBox.Location = New System.Drawing.Point(126, 53)
        Me.Type_CBox.Name = "Type_CBox"
        Me.Type_CBox.Size = New System.Drawing.Size(123, 20)
        Me.Type_CBox.TabIndex = 1
        '
        'Serial_TBox
        '
        Me.Serial_TBox.Location = New System.Drawing.Point(126, 19)
        Me.Serial_TBox.MaxLength = 2
        Me.Serial_TBox.Name = "Serial_TBox"
        Me.Serial_TBox.Size = New System.Drawing.Size(123, 21)
        Me.Serial_TBox.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(350, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 14)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = ChrW(62)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(39, 105)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 14)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "编码描述:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(1, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(105, 14)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "编码类型/长度:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(39, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 14)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "编码序数:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(39, 131)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 14)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "编码定义说明"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.LV2)
        Me.Panel3.Controls.Add(Me.AddBtn2)
        Me.Panel3.Controls.Add(Me.UpdateBtn2)
        Me.Panel3.Controls.Add(Me.DelBtn2)
        Me.Panel3.Controls.Add(Me.Define_TBox)
        Me.Panel3.Controls.Add(Me.Code_TBox)
        Me.Panel3.Controls.Add(Me.Item_CBox)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.LblPartName2)
        Me.Panel3.Controls.Add(Me.ShapeContainer2)
        Me.Panel3.Controls.Add(Me.LblPartName)
        Me.Panel3.Controls.Add(Me.ShapeContainer1)
        Me.Panel3.Location = New System.Drawing.Point(-735, 455)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(903, 372)
        Me.Panel3.TabIndex = 25
        '
        'LV2
        '
        Me.LV2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.item1, Me.code, Me.define})
        Me.LV2.FullRowSelect = True
        Me.LV2.GridLines = True
        Me.LV2.Location = New System.Drawing.Point(483, 45)
        Me.LV2.MultiSelect = False
        Me.LV2.Name = "LV2"
        Me.LV2.Size = New System.Drawing.Size(411, 209)
        Me.LV2.TabIndex = 16
        Me.LV2.UseCompatibleStateImageBehavior = False
        Me.LV2.View = System.Windows.Forms.View.Details
        '
        'item1
        '
        Me.item1.Text = "序数"
        Me.item1.Width = 44
        '
        'code
        '
        Me.code.Text = "编码字符"
        Me.code.Width = 82
        '
        'define
        '
        Me.define.Text = "定义"
        Me.define.Width = 252
        '
        'AddBtn2
        '
        Me.AddBtn2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.AddBtn2.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.AddBtn2.Location = New System.Drawing.Point(13, 282)
        Me.AddBtn2.Name = "AddBtn2"
        Me.AddBtn2.Size = New System.Drawing.Size(102, 23)
        Me.AddBtn2.TabIndex = 21
        Me.AddBtn2.Text = "增加(&A)"
        Me.AddBtn2.UseVisualStyleBackColor = True
        '
        'UpdateBtn2
        '
        Me.UpdateBtn2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.UpdateBtn2.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.UpdateBtn2.Location = New System.Drawing.Point(121, 282)
        Me.UpdateBtn2.Name = "UpdateBtn2"
        Me.UpdateBtn2.Size = New System.Drawing.Size(102, 23)
        Me.UpdateBtn2.TabIndex = 22
        Me.UpdateBtn2.Text = "修改(&E)"
        Me.UpdateBtn2.UseVisualStyleBackColor = True
        '
        'DelBtn2
        '
        Me.DelBtn2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.DelBtn2.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DelBtn2.Location = New System.Drawing.Point(230, 282)
        Me.DelBtn2.Name = "DelBtn2"
        Me.DelBtn2.Size = New System.Drawing.Size(102, 23)
        Me.DelBtn2.TabIndex = 23
        Me.DelBtn2.Text = "删除(&D)"
        Me.DelBtn2.UseVisualStyleBackColor = True
        '
        'Define_TBox
        '
        Me.Define_TBox.Location = New System.Drawing.Point(124, 118)
        Me.Define_TBox.Multiline = True
        Me.Define_TBox.Name = "Define_TBox"
        Me.Define_TBox.Size = New System.Drawing.Size(346, 121)
        Me.Define_TBox.TabIndex = 20
        '
        'Code_TBox
        '
        Me.Code_TBox.Location = New System.Drawing.Point(296, 62)
        Me.Code_TBox.MaxLength = 18
        Me.Code_TBox.Name = "Code_TBox"
        Me.Code_TBox.Size = New System.Drawing.Size(174, 21)
        Me.Code_TBox.TabIndex = 15
        '
        'Item_CBox
        '
        Me.Item_CBox.FormattingEnabled = True
        Me.Item_CBox.Location = New System.Drawing.Point(124, 62)
        Me.Item_CBox.Name = "Item_CBox"
        Me.Item_CBox.Size = New System.Drawing.Size(121, 20)
        Me.Item_CBox.TabIndex = 14
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(41, 120)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 14)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "编码定义说明"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.Location = New System.Drawing.Point(275, 65)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(22, 14)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = ChrW(62)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.Location = New System.Drawing.Point(41, 65)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(67, 14)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "编码序数:"
        '
        'LblPartName2
        '
        Me.LblPartName2.AutoSize = True
        Me.LblPartName2.Font = New System.Drawing.Font("Verdana", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblPartName2.ForeColor = System.Drawing.Color.Blue
        Me.LblPartName2.Location = New System.Drawing.Point(41, 37)
        Me.LblPartName2.Name = "LblPartName2"
        Me.LblPartName2.Size = New System.Drawing.Size(52, 14)
        Me.LblPartName2.TabIndex = 10
        Me.LblPartName2.Text = "______"
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2})
        Me.ShapeContainer2.Size = New System.Drawing.Size(886, 372)
        Me.ShapeContainer2.TabIndex = 18
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 4
        Me.LineShape2.X2 = 899
        Me.LineShape2.Y1 = 315
        Me.LineShape2.Y2 = 315
        '
        'LblPartName
        '
        Me.LblPartName.AutoSize = True
        Me.LblPartName.Font = New System.Drawing.Font("Verdana", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblPartName.ForeColor = System.Drawing.Color.Blue
        Me.LblPartName.Location = New System.Drawing.Point(41, 37)
        Me.LblPartName.Name = "LblPartName"
        Me.LblPartName.Size = New System.Drawing.Size(52, 14)
        Me.LblPartName.TabIndex = 7
        Me.LblPartName.Text = "______"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(896, 372)
        Me.ShapeContainer1.TabIndex = 17
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 6
        Me.LineShape1.X2 = 899
        Me.LineShape1.Y1 = 315
        Me.LineShape1.Y2 = 315
        '
        'Format_Tbox
        '
        Me.Format_Tbox.BackColor = System.Drawing.Color.Gainsboro
        Me.Format_Tbox.Location = New System.Drawing.Point(406, 603)
        Me.Format_Tbox.Name = "Format_Tbox"
        Me.Format_Tbox.ReadOnly = True
        Me.Format_Tbox.Size = New System.Drawing.Size(249, 21)
        Me.Format_Tbox.TabIndex = 25
        '
        'SpecItem_TBox
        '
        Me.SpecItem_TBox.Location = New System.Drawing.Point(186, 603)
        Me.SpecItem_TBox.Name = "SpecItem_TBox"
        Me.SpecItem_TBox.Size = New System.Drawing.Size(202, 21)
        Me.SpecItem_TBox.TabIndex = 9
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.Location = New System.Drawing.Point(108, 606)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 14)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "补充编码属性:"
        '
        'PartSpecForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(898, 533)
        Me.Controls.Add(Me.SpecItem_TBox)
        Me.Controls.Add(Me.Format_Tbox)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PreBtn)
        Me.Controls.Add(Me.NxtBtn)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cls_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PartSpecForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "物料编码生成器"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PreBtn As System.Windows.Forms.Button
    Friend WithEvents NxtBtn As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cls_Button As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Help_TBox As System.Windows.Forms.TextBox
    Friend WithEvents Class_CBox As System.Windows.Forms.ComboBox
    Friend WithEvents Tlen_TBox As System.Windows.Forms.TextBox
    Friend WithEvents Prefix_Tbox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Partname_cbox As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents AddBtn As System.Windows.Forms.Button
    Friend WithEvents UpdateBtn As System.Windows.Forms.Button
    Friend WithEvents DelBtn As System.Windows.Forms.Button
    Friend WithEvents LV1 As System.Windows.Forms.ListView
    Friend WithEvents item As System.Windows.Forms.ColumnHeader
    Friend WithEvents serial As System.Windows.Forms.ColumnHeader
    Friend WithEvents type As System.Windows.Forms.ColumnHeader
    Friend WithEvents len As System.Windows.Forms.ColumnHeader
    Friend WithEvents des As System.Windows.Forms.ColumnHeader
    Friend WithEvents Des_TBox As System.Windows.Forms.TextBox
    Friend WithEvents Item_TBox As System.Windows.Forms.TextBox
    Friend WithEvents Len_TBox As System.Windows.Forms.TextBox
    Friend WithEvents Type_CBox As System.Windows.Forms.ComboBox
    Friend WithEvents Serial_TBox As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LV2 As System.Windows.Forms.ListView
    Friend WithEvents item1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents code As System.Windows.Forms.ColumnHeader
    Friend WithEvents define As System.Windows.Forms.ColumnHeader
    Friend WithEvents AddBtn2 As System.Windows.Forms.Button
    Friend WithEvents UpdateBtn2 As System.Windows.Forms.Button
    Friend WithEvents DelBtn2 As System.Windows.Forms.Button
    Friend WithEvents Define_TBox As System.Windows.Forms.TextBox
    Friend WithEvents Code_TBox As System.Windows.Forms.TextBox
    Friend WithEvents Item_CBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LblPartName2 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LblPartName As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Format_Tbox As System.Windows.Forms.TextBox
    Friend WithEvents SpecItem_TBox As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
End Class
End Namespace
