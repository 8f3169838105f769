Public Class frmLotNumbers
    Private Sub frmLotNumbers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Query to populate dgvLotNumbers with LotNumber, ExpDate, ItemCode, GenericName, BrandName and NDC fields
        Dim query As String = "SELECT DISTINCT LotNumber, ExpDate, ItemCode, GenericName, BrandName, NDC FROM Inventory"

        ' DISTINCT covers all six fields, so one lot may be listed several times.
        ResizeDGV(dgvLotNumbers, query)

    End Sub
End Class
