' Rebuilds the sheet layout tables, shows the DGW_ListaPlikowM grid, refreshes the print summary
' and page layout, then moves focus to DataGridView_Skladka_M.
Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Metody"


    Public Sub Zmien_skladke_M()


        PrintLayout.SheetLayout.BuildLayoutTables()
        DGW_ListaPlikowM.Visible = True
        PrintLayout.SheetLayout.UpdatePrintSummary()
        PrintLayout.SheetLayout.ApplyPageLayout()
        DataGridView_Skladka_M.Focus()
    End Sub


#End Region

End Class
End Namespace
