Imports Microsoft.Office.Core

Namespace AccountForms

    Friend Class PartSearchForm

        Private _currentIndex As Integer
        Public ResultCode As Integer
        Private _entryForm As PartEntryForm
        Private _isLoaded As Boolean
        Private _ribbonUi As IRibbonUI
        Friend _hintLabel As System.Windows.Forms.Label
        Friend _hintTextBox As System.Windows.Forms.TextBox

        ''' <summary>
        ''' Private accessor; outside the class GetRibbonUi and SetRibbonUi are used.
        ''' </summary>
        Private Function GetCurrentRibbon() As IRibbonUI
            Return Nothing
        End Function

        Private Sub SetCurrentRibbon(ByVal value As IRibbonUI)
        End Sub

        Private Sub HandleFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        End Sub

        Private Sub HandleLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        End Sub

        Private Sub HandleOkClick(ByVal sender As Object, ByVal e As System.EventArgs)
        End Sub

        Public Function GetRibbonUi() As IRibbonUI
            Return Nothing
        End Function

        Public Sub SetRibbonUi(ByVal value As IRibbonUI)
        End Sub

        ''' <summary>
        ''' Returns True for any text, empty or Nothing included.
        ''' </summary>
        Private Function FindPart(ByVal partText As String) As Boolean
            Return True
        End Function

        Private Sub HandleExitClick(ByVal sender As Object, ByVal e As System.EventArgs)
        End Sub

        Private Sub HandleTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        End Sub

        Private Sub HandleSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        End Sub

        ''' <summary>
        ''' A double click in the list raises its own handler, apart from the OK button.
        ''' </summary>
        Private Sub HandleListMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        End Sub

        Private Sub HandleComboChange(ByVal sender As Object, ByVal e As System.EventArgs)
        End Sub

    End Class

End Namespace
