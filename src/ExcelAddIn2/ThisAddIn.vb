Imports Microsoft.Office.Core

Namespace ExcelAddIn2

    ''' <summary>
    ''' The class the host loads: it keeps the host's Application and hands the host the ribbon.
    ''' </summary>
    Public Class ThisAddIn
        Inherits Microsoft.Office.Tools.Excel.AddInBase

        Friend Application As Microsoft.Office.Interop.Excel.Application

        Protected Overrides Sub Initialize(ByVal application As Microsoft.Office.Interop.Excel.Application)
            Me.Application = application
            Globals.ThisAddIn = Me
        End Sub

        Protected Overrides Function CreateRibbonExtensibilityObject() As IRibbonExtensibility
            Return New Ribbon1()
        End Function

    End Class

    Friend NotInheritable Class Globals
        Friend Shared ThisAddIn As ThisAddIn
    End Class

End Namespace
