' Stand-in for the MSForms ActiveX combo box wrapper (AxMSForms), which can't be had here: a
' Windows Forms ComboBox that raises Change whenever its text or chosen item changes.
Namespace AxMSForms

    Public Class AxComboBox
        Inherits ComboBox

        Private _lastText As String
        Public Event Change As EventHandler

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseChange()
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseChange()
        End Sub

        Private Sub RaiseChange()
            If Text = _lastText Then Return
            _lastText = Text
            RaiseEvent Change(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
