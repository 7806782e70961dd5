Namespace AccountForms

    Friend Class PartEntryForm

        ''' <summary>
        ''' Confirmed is only set True by a successful HandleConfirm, so a caller reading it after
        ''' the form closes can tell OK from cancel.
        ''' </summary>
        Public Confirmed As Boolean
        ''' <summary>
        ''' Short, so the quantity holds -32768 to 32767.
        ''' </summary>
        Public Quantity As Short
        Public Note As String

        Private Sub HandleLoad(ByVal sender As Object, ByVal e As System.EventArgs)
            Confirmed = False
        End Sub

        Public Sub SetValues(ByVal partCode As String, ByVal partName As String, ByVal partSpec As String)
            ' Joins the three values with single spaces, e.g. "A12 Bolt M6", and clears the
            ' quantity and note boxes so earlier entries do not carry over.
            TextBox1.Text = partCode & " " & partName & " " & partSpec
            TextBox2.Text = ""
            TextBox3.Text = ""
        End Sub

        Private Sub HandleConfirm(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Input such as "40000" or an empty box fails to parse, sets Quantity to 0, and keeps
            ' the form open with the quantity box focused.
            If Not Short.TryParse(TextBox2.Text.Trim(), Quantity) Then
                MsgBox("数量须是 -32768 到 32767 之间的整数。", MsgBoxStyle.Exclamation, Text)
                TextBox2.Focus()
                Return
            End If
            Note = TextBox3.Text
            Confirmed = True
            Close()
        End Sub

        Private Sub HandleCancel(ByVal sender As Object, ByVal e As System.EventArgs)
            Confirmed = False
            Close()
        End Sub

        ''' <summary>
        ''' Protected Friend lets other classes in this assembly call it directly.
        ''' </summary>
        Protected Friend Sub HandleShown(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Focuses the quantity box, the first field the user fills in.
            TextBox2.Focus()
        End Sub

    End Class

End Namespace
