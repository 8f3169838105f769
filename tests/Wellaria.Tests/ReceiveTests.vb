''' <summary>
''' Tests the Receive form: clerk login by password, receiving an invoice into InvoiceTemp and
''' Inventory, and browsing received invoices. Invoices are HTML tables built from InvoiceRow and
''' written either to InvoiceFolder, which the form downloads from, or to the data folder's Orders
''' folder when chkLocal is checked. The file names used are "012" followed by the invoice number,
''' and 12 is the seeded CustID. LoggedIn depends on Seed for the clerk whose password is "secret".
''' </summary>
Public Class ReceiveTests

    ' The FTP stand-in's folder (stubs/start.sh).
    Private Shared ReadOnly InvoiceFolder As String = If(Environment.GetEnvironmentVariable("INVOICE_DIR"), "/srv/wellaria-invoices")

    ''' <summary>
    ''' Builds 17 cells in a fixed order. The tests rely on the cell "10" ending up as Qty 10, on
    ''' 06/30/2028 being stored as 2028-06-30, and on a tag in the generic name such as (CII) giving
    ''' the schedule.
    ''' </summary>
    Private Shared Function InvoiceRow(barcode As String, item As String, lot As String, generic As String) As String
        Return "<tr><td>" & String.Join("</td><td>", {barcode, item, "30", lot, "1", "X", "10", "00002000202", "M1", "ML1", "Maker", generic, "Brand", "06/30/2028", "1", "12", "Test Clinic"}) & "</td></tr>"
    End Function

    ''' <summary>
    ''' Setting Text does not fire Leave, so the handler is called directly, as leaving the box
    ''' would.
    ''' </summary>
    Private Shared Function LoggedIn() As Receive
        Dim receive As New Receive
        receive.Show()
        receive.txtLogin.Text = "secret"
        Raise(receive, "txtLogin_Leave", EventArgs.Empty)
        Return receive
    End Function

    <Fact>
    Public Sub Job05_ClerkLogin_EnablesInvoiceEntryOrClearsAWrongPassword()
        Using db As New TestDb()
            db.Seed()
            Dim receive = LoggedIn()
            Assert.True(receive.txtInvoice.Enabled AndAlso receive.btnReceive.Enabled)
            Assert.Equal("Pat Clerk (ClerkID:7)", receive.lblLoggedInAs.Text)
            receive.Close()

            receive = New Receive
            receive.Show()
            receive.txtLogin.Text = "wrong"
            Raise(receive, "txtLogin_Leave", EventArgs.Empty)
            ' A wrong password clears the box and leaves receiving disabled.
            Assert.Equal("", receive.txtLogin.Text)
            Assert.False(receive.btnReceive.Enabled)
            receive.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job06_ReceiveInvoice_FromFtpIntoInventoryWithScheduleAndSigs()
        Using db As New TestDb()
            db.Seed()
            File.WriteAllText(Path.Combine(InvoiceFolder, "012INV9.htm"),
                "<html><body><table><tbody><tr><th>header</th></tr>" &
                InvoiceRow("901", "IT1", "L901", "Oxycodone 5mg (CII)") &
                InvoiceRow("902", "IT2", "L902", "Tramadol 50mg (CIV)") &
                "</tbody></table></body></html>")
            Dim receive = LoggedIn()
            receive.txtInvoice.Text = "INV9"
            ' Empty means a successful receive shows no dialog.
            Assert.Empty(Answer(Sub() receive.btnReceive.PerformClick()))

            Assert.Equal(2L, db.Value("SELECT COUNT(*) FROM InvoiceTemp"))
            Dim rows = GetDataTable("SELECT * FROM Inventory WHERE OrderNumber = 'INV9' ORDER BY Barcode")
            Assert.Equal(2, rows.Rows.Count)
            ' The rows are ordered by barcode, so (CII) on 901 gives schedule 2 and (CIV) on 902
            ' gives schedule 4.
            Assert.Equal({2L, 4L}, rows.Rows.Cast(Of DataRow)().Select(Function(r) r("Schedule")))
            Dim first = rows.Rows(0)
            Assert.Equal(Date.Today.ToString("yyyy-MM-dd"), first("DateReceived"))
            Assert.Equal("Pat Clerk", first("ReceivingClerk"))
            Assert.Equal("2028-06-30", first("ExpDate"))
            Assert.Equal(10L, first("Qty"))
            ' Item IT1 already had the sig BID on an earlier invoice.
            Assert.Equal("BID", first("DefaultSig"))
            ' IT2 has no earlier invoice with a sig, so its DefaultSig stays null.
            Assert.Equal(DBNull.Value, rows.Rows(1)("DefaultSig"))
            ' The new invoice becomes the selected one, and its two items are listed.
            Assert.Equal("INV9", receive.dgvRecInvoices.SelectedRows(0).Cells(0).Value)
            Assert.Equal(2, receive.dgvItems.Rows.Count)
            receive.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job06_ReceiveInvoice_RefusesEmptyDuplicateAndFailedDownload()
        Using db As New TestDb()
            db.Seed()
            Dim receive = LoggedIn()
            Assert.Equal({"Please enter an invoice number."}, Answer(Sub() receive.btnReceive.PerformClick(), Click("OK")))
            receive.txtInvoice.Text = "INV1"
            ' INV1 is the OrderNumber of the seeded stock, so it counts as already received.
            Assert.Equal({"Invoice INV1 already received."}, Answer(Sub() receive.btnReceive.PerformClick(), Click("OK")))
            receive.txtInvoice.Text = "NOSUCH"
            ' The text of the failure message is not checked, only that exactly one appeared and
            ' that the status label reports the failure.
            Assert.Single(Answer(Sub() receive.btnReceive.PerformClick(), Click("OK")))
            Assert.Contains("File download FAILED!", receive.lblFormStatus.Text)
            ' Only the seeded row remains, so the failures added nothing.
            Assert.Equal(1L, db.Value("SELECT COUNT(*) FROM Inventory"))
            receive.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job06_ReceiveInvoice_FromLocalFileInOrdersFolder()
        Using db As New TestDb()
            db.Seed()
            Directory.CreateDirectory(Path.Combine(DataFolder, "Orders"))
            File.WriteAllText(Path.Combine(DataFolder, "Orders", "012LOCAL1.htm"),
                "<html><body><table><tbody>" & InvoiceRow("903", "IT3", "L903", "Ibuprofen") & "</tbody></table></body></html>")
            Dim receive = LoggedIn()
            receive.chkLocal.Checked = True
            receive.txtInvoice.Text = "LOCAL1"
            Assert.Empty(Answer(Sub() receive.btnReceive.PerformClick()))
            ' A generic name with no schedule tag gives schedule 0.
            Assert.Equal(0L, db.Value("SELECT Schedule FROM Inventory WHERE OrderNumber = 'LOCAL1'"))
            receive.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job07_BrowseReceivedInvoices_ClickShowsItsItems()
        Using db As New TestDb()
            db.Seed()
            ' INV2's two items make sure that a wrong selection would show barcodes 501 and 502
            ' instead of 111.
            db.Exec("INSERT INTO Inventory (Barcode, GenericName, OrderNumber, Qty) VALUES ('501', 'A', 'INV2', 1), ('502', 'B', 'INV2', 1)")
            Dim receive As New Receive
            receive.Show()
            Dim inv1 = receive.dgvRecInvoices.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells(0).Value = "INV1")
            ' The form may already have a row selected, so selection is cleared first. Setting
            ' Selected does not fire Click, so the handler is raised directly afterwards.
            receive.dgvRecInvoices.ClearSelection()
            inv1.Selected = True
            Raise(receive, "dgvRecInvoices_Click", EventArgs.Empty)
            Assert.Equal({"111"}, receive.dgvItems.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("Barcode").Value))
            receive.Close()
        End Using
    End Sub

End Class
