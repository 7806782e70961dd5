Namespace AccountForms

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class PartSearchForm
        Inherits System.Windows.Forms.Form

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

        Private components As System.ComponentModel.IContainer

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.GroupBox1 = New System.Windows.Forms.GroupBox()
            Me.TextBox1 = New System.Windows.Forms.TextBox()
            Me.AxCmbBox = New AxComboBox()
            Me.LV1 = New System.Windows.Forms.ListView()
            Me.PartCode = New System.Windows.Forms.ColumnHeader()
            Me.PartName = New System.Windows.Forms.ColumnHeader()
            Me.PartSpec = New System.Windows.Forms.ColumnHeader()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.Panel1 = New System.Windows.Forms.Panel()
            Me.btnOK = New System.Windows.Forms.Button()
            Me.btnExit = New System.Windows.Forms.Button()
            Me.GroupBox1.SuspendLayout()
            Me.Panel1.SuspendLayout()
            Me.SuspendLayout()
            Me.GroupBox1.Controls.Add(Me.TextBox1)
            Me.GroupBox1.Controls.Add(Me.AxCmbBox)
            Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
            Me.GroupBox1.Size = New System.Drawing.Size(484, 52)
            Me.GroupBox1.Text = "查找物料"
            Me.TextBox1.Location = New System.Drawing.Point(10, 20)
            Me.TextBox1.Name = "TextBox1"
            Me.TextBox1.Size = New System.Drawing.Size(330, 21)
            Me.AxCmbBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.AxCmbBox.Location = New System.Drawing.Point(350, 20)
            Me.AxCmbBox.Name = "AxCmbBox"
            Me.AxCmbBox.Size = New System.Drawing.Size(120, 20)
            Me.LV1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.PartCode, Me.PartName, Me.PartSpec})
            Me.LV1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.LV1.FullRowSelect = True
            Me.LV1.HideSelection = False
            Me.LV1.MultiSelect = False
            Me.LV1.Name = "LV1"
            Me.LV1.View = System.Windows.Forms.View.Details
            Me.PartCode.Text = "物料编码"
            Me.PartCode.Width = 120
            Me.PartName.Text = "物料名称"
            Me.PartName.Width = 160
            Me.PartSpec.Text = "规格"
            Me.PartSpec.Width = 180
            Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(300, 36)
            Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            Me.Panel1.Controls.Add(Me.Label1)
            Me.Panel1.Controls.Add(Me.btnOK)
            Me.Panel1.Controls.Add(Me.btnExit)
            Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.Panel1.Size = New System.Drawing.Size(484, 36)
            Me.btnOK.Location = New System.Drawing.Point(315, 6)
            Me.btnOK.Name = "btnOK"
            Me.btnOK.Text = "确定"
            Me.btnExit.Location = New System.Drawing.Point(398, 6)
            Me.btnExit.Name = "btnExit"
            Me.btnExit.Text = "退出"
            Me.ClientSize = New System.Drawing.Size(484, 400)
            Me.Controls.Add(Me.LV1)
            Me.Controls.Add(Me.Panel1)
            Me.Controls.Add(Me.GroupBox1)
            Me.Name = "PartSearchForm"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "物料名称选择器"
            Me.TopMost = True
            AddHandler Me.Load, AddressOf HandleLoad
            AddHandler Me.FormClosed, AddressOf HandleFormClosed
            AddHandler Me.TextBox1.TextChanged, AddressOf HandleTextChanged
            AddHandler Me.AxCmbBox.Change, AddressOf HandleComboChange
            AddHandler Me.LV1.SelectedIndexChanged, AddressOf HandleSelectedIndexChanged
            AddHandler Me.LV1.MouseDoubleClick, AddressOf HandleListMouseDoubleClick
            AddHandler Me.btnOK.Click, AddressOf HandleOkClick
            AddHandler Me.btnExit.Click, AddressOf HandleExitClick
            Me.GroupBox1.ResumeLayout(False)
            Me.GroupBox1.PerformLayout()
            Me.Panel1.ResumeLayout(False)
            Me.ResumeLayout(False)
        End Sub

        Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
        Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
        Friend WithEvents btnOK As System.Windows.Forms.Button
        Friend WithEvents btnExit As System.Windows.Forms.Button
        Friend WithEvents LV1 As System.Windows.Forms.ListView
        Friend WithEvents PartCode As System.Windows.Forms.ColumnHeader
        Friend WithEvents PartName As System.Windows.Forms.ColumnHeader
        Friend WithEvents PartSpec As System.Windows.Forms.ColumnHeader
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents Panel1 As System.Windows.Forms.Panel
        Friend WithEvents AxCmbBox As AxComboBox

    End Class

End Namespace
