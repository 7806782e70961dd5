' Stand-in for the Excel object model (Microsoft.Office.Interop.Excel) and the VSTO add-in base
' class (Microsoft.Office.Tools.Excel), which can't be had here. Sheet1 keeps its cells in memory;
' the Excel stand-in's window shows them in a grid. Only the members the add-in calls are here.
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Interop.Excel

    Public Class Application
        Public ReadOnly Property ActiveSheet As New Worksheet
        Public ReadOnly Property ActiveWorkbook As New Workbook

        Public ReadOnly Property ActiveCell As Range
            Get
                Return New Range(ActiveSheet, ActiveSheet.ActiveRow, ActiveSheet.ActiveColumn, 1, 1)
            End Get
        End Property

        Public ReadOnly Property Selection As Object
            Get
                Dim area As Rectangle = ActiveSheet.SelectedArea
                Return New Range(ActiveSheet, area.Y, area.X, area.Height, area.Width)
            End Get
        End Property
    End Class

    Public Class Workbook
        ''' <summary>
        ''' Opens a URL or file with the xdg-open found on PATH (the stand-in opener in stubs/ prints
        ''' it); Mono's own shell execute here does not reach an opener.
        ''' </summary>
        Public Sub FollowHyperlink(ByVal Address As String)
            Process.Start(New ProcessStartInfo("xdg-open", """" & Address & """") With {.UseShellExecute = False}).WaitForExit()
        End Sub
    End Class

    ''' <summary>
    ''' Sheet1: cell values by row and column (from 1), the active cell and the selected area.
    ''' </summary>
    Public Class Worksheet
        Private ReadOnly _values As New Dictionary(Of Point, Object)
        Public ReadOnly Property Name As String = "Sheet1"
        Public ReadOnly Property ActiveRow As Integer = 1
        Public ReadOnly Property ActiveColumn As Integer = 1
        ''' <summary>X is the first column, Y the first row.</summary>
        Public ReadOnly Property SelectedArea As New Rectangle(1, 1, 1, 1)
        ''' <summary>Raised after a value, the active cell or the selection changes.</summary>
        Public Event Changed As EventHandler

        Public Property Value(ByVal row As Integer, ByVal column As Integer) As Object
            Get
                Dim result As Object = Nothing
                _values.TryGetValue(New Point(column, row), result)
                Return result
            End Get
            Set(ByVal newValue As Object)
                If newValue Is Nothing OrElse TypeOf newValue Is String AndAlso CStr(newValue) = "" Then
                    _values.Remove(New Point(column, row))
                Else
                    _values(New Point(column, row)) = newValue
                End If
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Selects rows by columns from (row, column), which becomes the active cell.</summary>
        Public Sub SelectArea(ByVal row As Integer, ByVal column As Integer, ByVal rows As Integer, ByVal columns As Integer)
            _ActiveRow = row
            _ActiveColumn = column
            _SelectedArea = New Rectangle(column, row, columns, rows)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>
    ''' A block of cells. For Each runs over its cells row by row, or over its rows when it came
    ''' from Rows.
    ''' </summary>
    Public Class Range
        Implements IEnumerable

        Private ReadOnly _sheet As Worksheet
        Private ReadOnly _byRows As Boolean
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Private ReadOnly _rowCount As Integer
        Private ReadOnly _columnCount As Integer

        Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer, Optional ByVal byRows As Boolean = False)
            _sheet = sheet
            _Row = row
            _Column = column
            _rowCount = rowCount
            _columnCount = columnCount
            _byRows = byRows
        End Sub

        ''' <summary>The first cell's value; setting it sets every cell of the block.</summary>
        Public Property Value As Object
            Get
                Return _sheet.Value(Row, Column)
            End Get
            Set(ByVal newValue As Object)
                For Each cell As Range In Cells
                    _sheet.Value(cell.Row, cell.Column) = newValue
                Next
            End Set
        End Property

        Public ReadOnly Property Text As String
            Get
                Return If(Value Is Nothing, "", Value.ToString())
            End Get
        End Property

        Public ReadOnly Property Offset(Optional ByVal RowOffset As Integer = 0, Optional ByVal ColumnOffset As Integer = 0) As Range
            Get
                Return New Range(_sheet, Row + RowOffset, Column + ColumnOffset, _rowCount, _columnCount)
            End Get
        End Property

        ''' <summary>The cell at (row, column) counted from 1 inside the block.</summary>
        Default Public ReadOnly Property Item(ByVal RowIndex As Integer, Optional ByVal ColumnIndex As Integer = 1) As Range
            Get
                Return New Range(_sheet, Row + RowIndex - 1, Column + ColumnIndex - 1, 1, 1)
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(_sheet, Row, Column, _rowCount, _columnCount)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(_sheet, Row, Column, _rowCount, _columnCount, True)
            End Get
        End Property

        Public Function Activate() As Object
            _sheet.SelectArea(Row, Column, 1, 1)
            Return True
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim parts As New List(Of Range)
            For r As Integer = Row To Row + _rowCount - 1
                If _byRows Then
                    parts.Add(New Range(_sheet, r, Column, 1, _columnCount))
                Else
                    For c As Integer = Column To Column + _columnCount - 1
                        parts.Add(New Range(_sheet, r, c, 1, 1))
                    Next
                End If
            Next
            Return parts.GetEnumerator()
        End Function
    End Class

End Namespace

Namespace Microsoft.Office.Tools.Excel

    ''' <summary>
    ''' The add-in base class. The host calls Load as Excel does when it loads an add-in.
    ''' </summary>
    Public MustInherit Class AddInBase
        ''' <summary>Receives the host's Application.</summary>
        Protected MustOverride Sub Initialize(ByVal application As Interop.Excel.Application)

        Protected Overridable Function CreateRibbonExtensibilityObject() As IRibbonExtensibility
            Return Nothing
        End Function

        Public Function Load(ByVal application As Interop.Excel.Application) As IRibbonExtensibility
            Initialize(application)
            Return CreateRibbonExtensibilityObject()
        End Function
    End Class

End Namespace
