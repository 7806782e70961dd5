Namespace AccountForms

    ''' <summary>
    ''' Asks one line of text: a prompt, a text box (masked for a password), OK and Cancel.
    ''' </summary>
    Friend Class InputForm
        Inherits System.Windows.Forms.Form

        Friend WithEvents PromptLabel As New Label With {.Location = New Point(12, 12), .AutoSize = True}
        Friend WithEvents InputTextBox As New TextBox With {.Location = New Point(12, 36), .Width = 276}
        Friend WithEvents OkButton As New Button With {.Text = "确定", .Location = New Point(132, 70), .DialogResult = DialogResult.OK}
        Friend WithEvents CancelButton1 As New Button With {.Text = "取消", .Location = New Point(213, 70), .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Text = "物料编码生成器"
            ClientSize = New Size(300, 105)
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            MaximizeBox = False
            MinimizeBox = False
            Controls.AddRange({PromptLabel, InputTextBox, OkButton, CancelButton1})
            AcceptButton = OkButton
            CancelButton = CancelButton1
        End Sub

        ''' <summary>
        ''' Shows the prompt and returns the text, or Nothing when cancelled.
        ''' </summary>
        Public Function Ask(ByVal prompt As String, ByVal defaultText As String, ByVal masked As Boolean) As String
            PromptLabel.Text = prompt
            InputTextBox.Text = defaultText
            InputTextBox.UseSystemPasswordChar = masked
            Return If(ShowDialog() = DialogResult.OK, InputTextBox.Text, Nothing)
        End Function

    End Class

End Namespace
