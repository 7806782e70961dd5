Namespace AccountForms

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class PartEntryForm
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
            Me.Label1 = New System.Windows.Forms.Label()
            Me.TextBox1 = New System.Windows.Forms.TextBox()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.TextBox2 = New System.Windows.Forms.TextBox()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.TextBox3 = New System.Windows.Forms.TextBox()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.Button2 = New System.Windows.Forms.Button()
            Me.SuspendLayout()
            Me.Label1.AutoSize = True
            Me.Label1.Location = New System.Drawing.Point(12, 15)
            Me.Label1.Text = "物料:"
            Me.TextBox1.Location = New System.Drawing.Point(60, 12)
            Me.TextBox1.ReadOnly = True
            Me.TextBox1.Size = New System.Drawing.Size(300, 21)
            Me.Label2.AutoSize = True
            Me.Label2.Location = New System.Drawing.Point(12, 45)
            Me.Label2.Text = "数量:"
            Me.TextBox2.Location = New System.Drawing.Point(60, 42)
            Me.TextBox2.Size = New System.Drawing.Size(100, 21)
            Me.TextBox2.TabIndex = 0
            Me.Label3.AutoSize = True
            Me.Label3.Location = New System.Drawing.Point(12, 75)
            Me.Label3.Text = "备注:"
            Me.TextBox3.Location = New System.Drawing.Point(60, 72)
            Me.TextBox3.Size = New System.Drawing.Size(300, 21)
            Me.TextBox3.TabIndex = 1
            Me.Button1.Location = New System.Drawing.Point(204, 105)
            Me.Button1.Text = "确定"
            Me.Button1.TabIndex = 2
            Me.Button2.Location = New System.Drawing.Point(285, 105)
            Me.Button2.Text = "取消"
            Me.Button2.TabIndex = 3
            Me.AcceptButton = Me.Button1
            Me.CancelButton = Me.Button2
            Me.ClientSize = New System.Drawing.Size(372, 140)
            Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.TextBox1, Me.Label2, Me.TextBox2, Me.Label3, Me.TextBox3, Me.Button1, Me.Button2})
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "PartEntryForm"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "输入数量和备注"
            AddHandler Me.Load, AddressOf HandleLoad
            AddHandler Me.Shown, AddressOf HandleShown
            AddHandler Me.Button1.Click, AddressOf HandleConfirm
            AddHandler Me.Button2.Click, AddressOf HandleCancel
            Me.ResumeLayout(False)
            Me.PerformLayout()
        End Sub

        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
        Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents Button1 As System.Windows.Forms.Button
        Friend WithEvents Button2 As System.Windows.Forms.Button

    End Class

End Namespace
