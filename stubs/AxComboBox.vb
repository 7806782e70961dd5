' Stand-in for the MSForms ActiveX combo box wrapper (AxMSForms), which can't be had here: a
' Windows Forms ComboBox that raises Change whenever its text changes.
Namespace AxMSForms

    Public Class AxComboBox
        Inherits ComboBox

        Public Event Change As EventHandler

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent Change(Me, e)
        End Sub
    End Class

End Namespace
