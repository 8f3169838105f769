Imports System.IO
Imports Microsoft.Reporting.WinForms

''' <summary>
''' The printable current inventory: the items with stock, from Reports\InventoryReport.rdlc.
''' </summary>
Public Class Form_Report

    Private Sub Form_Report_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each code gets its label inside the SQL. In SQLite, a NULL joined with || gives NULL, so
        ' an item with no lot shows an empty cell rather than a bare "Lot: ". Only rows with Qty
        ' above zero are listed.
        Dim sql As String = "SELECT 'BC:' || Barcode AS Barcode, GenericName, BrandName, 'NDC: ' || NDC AS NDC, 'MNDC: ' || MNDC AS MNDC,
                                    'Lot: ' || LotNumber AS LotNumber, ExpDate, Schedule, Manuf, Qty, OrderNumber, DateReceived, ReceivingClerk, Recalled
                             FROM Inventory WHERE Qty > 0"
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dsInventory", GetDataTable(sql)))
        Dim reportDirectory As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
        ' The report file is found beside the executable, not in the working directory. The data
        ' source name above must match the DataSet name in this file, or rendering fails.
        ReportViewer1.LocalReport.ReportPath = Path.Combine(reportDirectory, "Reports", "InventoryReport.rdlc")
        ReportViewer1.RefreshReport()
    End Sub

End Class
