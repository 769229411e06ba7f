' Declares a module with one parameterless public procedure containing no statements.
Imports Telerik.WinControls
Imports Telerik.WinControls.UI


Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Module SoldeLixLB


    Public Sub InsereLinhaDeBalanço()

    End Sub


End Module
