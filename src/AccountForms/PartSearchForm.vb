' A picking window that filters the cached part list and puts the chosen part into the worksheet.
' On load it fills the field selector and lists every part. After that, each edit of the search
' text or change of field runs FindPart again against GetParts. The list selection is kept in
' _currentIndex, which both the OK button and a double-click use to open a PartEntryForm for
' quantity and note before the row is written. The ribbon handle passed in through SetRibbonUi
' lets the form tell the ribbon to redraw its toggle when the form closes.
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

        Private Function GetCurrentRibbon() As IRibbonUI
            Return _ribbonUi
        End Function

        Private Sub SetCurrentRibbon(ByVal value As IRibbonUI)
            _ribbonUi = value
        End Sub

        ''' <summary>
        ''' Invalidating rxtgl makes Office call the ribbon's GetPressed again, which now finds the
        ''' form closed and shows the toggle released; when no ribbon handle was set, nothing
        ''' happens.
        ''' </summary>
        Private Sub HandleFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
            If GetRibbonUi() IsNot Nothing Then GetRibbonUi().InvalidateControl("rxtgl")
        End Sub

        Private Sub HandleLoad(ByVal sender As Object, ByVal e As System.EventArgs)
            ' The order of these items is the mapping FindPart relies on: index 0 searches all
            ' three columns, 1 the code, 2 the name and 3 the spec.
            AxCmbBox.Items.AddRange(New Object() {"全部", "物料编码", "物料名称", "规格"})
            AxCmbBox.SelectedIndex = 0
            FindPart(TextBox1.Text)
            ' The flag is set only after the first search, so any change event raised while the
            ' combo box is being filled is skipped by the _isLoaded guard in the change handlers.
            _isLoaded = True
        End Sub

        ''' <summary>
        ''' Hands the chosen part to the entry form; once confirmed, writes code, name, spec, quantity
        ''' and note into the active cell and the four to its right, then moves one row down.
        ''' </summary>
        Private Sub HandleOkClick(ByVal sender As Object, ByVal e As System.EventArgs)
            If LV1.SelectedItems.Count = 0 Then
                MsgBox("请先在列表中选择物料。", MsgBoxStyle.Exclamation, Text)
                Return
            End If
            ' _currentIndex is kept by HandleSelectedIndexChanged, and the check above ensures a
            ' row is selected when it is read here.
            Dim item As ListViewItem = LV1.Items(_currentIndex)
            _entryForm = New PartEntryForm()
            _entryForm.SetValues(item.SubItems(0).Text, item.SubItems(1).Text, item.SubItems(2).Text)
            _entryForm.ShowDialog(Me)
            ' The code stays 0 unless the entry form is confirmed and the five cells are written,
            ' in which case it becomes 1.
            ResultCode = 0
            If _entryForm.Confirmed Then
                Dim cell As Microsoft.Office.Interop.Excel.Range = ExcelAddIn2.Globals.ThisAddIn.Application.ActiveCell
                Dim values As Object() = {item.SubItems(0).Text, item.SubItems(1).Text, item.SubItems(2).Text, _entryForm.Quantity, _entryForm.Note}
                For column As Integer = 0 To values.Length - 1
                    cell.Offset(0, column).Value = values(column)
                Next
                ' Moving one row down leaves the active cell where the next pick should go, so
                ' parts can be added one after another without moving the cursor.
                cell.Offset(1, 0).Activate()
                ResultCode = 1
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here
            ' once its values have been read.
            _entryForm.Dispose()
        End Sub

        Public Function GetRibbonUi() As IRibbonUI
            Return GetCurrentRibbon()
        End Function

        Public Sub SetRibbonUi(ByVal value As IRibbonUI)
            SetCurrentRibbon(value)
        End Sub

        ''' <summary>
        ''' Lists the cached parts whose chosen field holds the text, case aside (all of them for an
        ''' empty text), in code order; True when any matched.
        ''' </summary>
        Private Function FindPart(ByVal partText As String) As Boolean
            Dim field As Integer = AxCmbBox.SelectedIndex
            LV1.BeginUpdate()
            LV1.Items.Clear()
            For Each row As DataRow In GetParts().Rows
                Dim values As String() = {CStr(row("PartCode")), CStr(row("PartName")), CStr(row("PartSpec"))}
                ' For example, field 2 searches only values(1), the name. A SelectedIndex of -1
                ' falls under field <= 0 and searches all three values.
                Dim searched As String() = If(field <= 0, values, {values(field - 1)})
                ' The search is a case-insensitive ordinal substring match, so "m6" matches a spec
                ' "M6x20"; an empty text lists every part.
                If String.IsNullOrEmpty(partText) OrElse searched.Any(Function(v) v.IndexOf(partText, StringComparison.OrdinalIgnoreCase) >= 0) Then
                    LV1.Items.Add(New ListViewItem(values))
                End If
            Next
            ' The list is sorted as ordinal text on the code column, so "A10" comes before "A9".
            LV1.ListViewItemSorter = New ListItemComparer(0, 0)
            LV1.Sort()
            LV1.EndUpdate()
            Label1.Text = If(LV1.Items.Count > 0, "共 " & LV1.Items.Count & " 项", "没有匹配的物料")
            Return LV1.Items.Count > 0
        End Function

        Private Sub HandleExitClick(ByVal sender As Object, ByVal e As System.EventArgs)
            Close()
        End Sub

        Private Sub HandleTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            If _isLoaded Then FindPart(TextBox1.Text)
        End Sub

        Private Sub HandleSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' When the selection is cleared the index becomes -1, and HandleOkClick's selection
            ' check keeps that value from being used.
            _currentIndex = If(LV1.SelectedIndices.Count > 0, LV1.SelectedIndices(0), -1)
        End Sub

        Private Sub HandleListMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            HandleOkClick(sender, e)
        End Sub

        Private Sub HandleComboChange(ByVal sender As Object, ByVal e As System.EventArgs)
            If _isLoaded Then FindPart(TextBox1.Text)
        End Sub

    End Class

End Namespace
