Namespace AccountForms

    Friend Class PartEntryForm

        Public Confirmed As Boolean
        ''' <summary>
        ''' Short, so the quantity holds -32768 to 32767.
        ''' </summary>
        Public Quantity As Short
        Public Note As String

        Private Sub HandleLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        End Sub

        Public Sub SetValues(ByVal partCode As String, ByVal partName As String, ByVal partSpec As String)
        End Sub

        Private Sub HandleConfirm(ByVal sender As Object, ByVal e As System.EventArgs)
        End Sub

        Private Sub HandleCancel(ByVal sender As Object, ByVal e As System.EventArgs)
        End Sub

        ''' <summary>
        ''' Protected Friend lets other classes in this assembly call it directly.
        ''' </summary>
        Protected Friend Sub HandleShown(ByVal sender As Object, ByVal e As System.EventArgs)
        End Sub

    End Class

End Namespace
