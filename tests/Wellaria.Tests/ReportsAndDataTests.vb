Imports ClosedXML.Excel

Public Class ReportsAndDataTests

    ''' <summary>Clicks an export button, picks a new folder and returns the workbook it wrote.</summary>
    Private Shared Function Export(button As Button, db As TestDb) As XLWorkbook
        ' A fresh folder under the test folder ensures that the Single .xlsx below is the one this
        ' click wrote.
        Dim folder = Directory.CreateDirectory(Path.Combine(db.Folder, "export")).FullName
        ' Two dialogs come in order. The folder browser has no message text, so its title is
        ' recorded; ChooseFolder sets its path and presses OK. The confirmation then names the
        ' folder.
        Assert.Equal({"Browse For Folder", "Report exported to " & folder & "."}, Answer(Sub() button.PerformClick(), ChooseFolder(folder), Click("OK")))
        ' The caller disposes the workbook with Using.
        Return New XLWorkbook(Directory.GetFiles(folder, "*.xlsx").Single())
    End Function

    Private Shared Function Opened() As Reports
        Dim reports As New Reports
        reports.Show()
        Return reports
    End Function

    <Fact>
    Public Sub Job20_DispenseReport_ExportsCompletedDispensesBetweenTheDates()
        Using db As New TestDb()
            db.Seed()
            ' Only the first row is both completed and dated today. The not-completed row and the
            ' 2001 row are left out, so one data row sits under the header.
            db.Exec("INSERT INTO Dispense (DispenseDate, DoctorID, ClerkID, PatientID, Barcode, Completed) VALUES
                     (@p0, 1, 7, 3, '111', 1), (@p0, 1, 7, 3, '111', 0), ('2001-01-01', 1, 7, 3, '111', 1)", Date.Today.ToString("yyyy-MM-dd"))
            Dim reports = Opened()
            Using book = Export(reports.btnDispenseRpt, db)
                Dim sheet = book.Worksheet(1)
                Assert.Equal("DispenseID", sheet.Cell(1, 1).GetString())
                Assert.Equal(1, sheet.RowsUsed().Count() - 1)
                ' The doctor column joins the last name, a comma, the first name and the licence
                ' category.
                Assert.Equal("House, Gregory MD", sheet.Cell(2, 4).GetString())
            End Using
            reports.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job21_InventoryReport_ExportsStockedItemsOrSaysNoRecords()
        Using db As New TestDb()
            db.Seed()
            ' A stocked-out row is added, so the count of two used rows (header plus item 111)
            ' shows that zero-quantity items are left out. Barcodes get a BC: prefix.
            db.Exec("INSERT INTO Inventory (Barcode, Qty) VALUES ('0', 0)")
            Dim reports = Opened()
            Using book = Export(reports.btnInventoryRpt, db)
                Assert.Equal("BC:111", book.Worksheet(1).Cell(2, 1).GetString())
                Assert.Equal(2, book.Worksheet(1).RowsUsed().Count())
            End Using
            ' When no item has stock, the button shows a message instead of exporting.
            db.Exec("UPDATE Inventory SET Qty = 0")
            Assert.Equal({"There are no records in Inventory. You must receive invoices to get inventory."}, Answer(Sub() reports.btnInventoryRpt.PerformClick(), Click("OK")))
            reports.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job22_VoidLogReport_ExportsTheLogOrSaysNoRecords()
        Using db As New TestDb()
            db.Seed()
            Dim reports = Opened()
            ' An empty VoidLog gives the message. After one row is added, the export carries its
            ' reason in column 8.
            Assert.Equal({"There are no records in the Void Log."}, Answer(Sub() reports.btnVoidReport.PerformClick(), Click("OK")))
            db.Exec("INSERT INTO VoidLog (Clerk, Patient, DrugBarcode, Reason, VoidDate) VALUES (7, 3, '111', 'Dropped', '2026-12-01')")
            Using book = Export(reports.btnVoidReport, db)
                Assert.Equal("Dropped", book.Worksheet(1).Cell(2, 8).GetString())
            End Using
            reports.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job23_PrintableInventory_ShowsTheStockedItems()
        Using db As New TestDb()
            db.Seed()
            db.Exec("INSERT INTO Inventory (Barcode, Qty) VALUES ('0', 0)")
            Dim reports = Opened()
            Dim shown As DataTable = Nothing
            Dim page As Drawing.Image = Nothing
            Answer(Sub() reports.btnInventoryRptPrint.PerformClick(),
                   Sub(f)
                       ' The report form is handed over while it is still open. Its dsInventory
                       ' table and the single rendered page image are taken before closing it.
                       Dim viewer = DirectCast(f, Form_Report).ReportViewer1
                       shown = DirectCast(viewer.LocalReport.DataSources.Single(Function(ds) ds.Name = "dsInventory").Value, DataTable)
                       page = viewer.Controls.OfType(Of PictureBox)().Single().Image
                       f.Close()
                   End Sub)
            ' The table holds only the stocked item, with the BC: prefix already applied.
            Assert.Equal({"BC:111"}, shown.Rows.Cast(Of DataRow)().Select(Function(r) r("Barcode")))
            Assert.NotNull(page)
            reports.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job24_DataAccess_ShowsATableAndWritesEachCellEdit()
        Using db As New TestDb()
            db.Seed()
            Dim screen As New DataAccess
            screen.Show()
            ' Choosing a table in the combo box loads that table into the grid.
            screen.cmbTables.SelectedItem = "Doctors"
            Dim grid = screen.dgvData
            Assert.Equal("House", grid.Rows(0).Cells("LastName").Value)
            TypeInto(grid, "DEA", "ZZ9999999")
            ' Changing the key after the DEA edit means the lookup by ID 5 finds the new DEA only
            ' if both cell edits were written, each as it ended, while the row was still open.
            TypeInto(grid, "ID", "5")
            Assert.Equal("ZZ9999999", Lookup("DEA", "Doctors", "ID = 5"))
            screen.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job25_Tables_ListsSqliteMasterAndShowsATable()
        Using db As New TestDb()
            db.Seed()
            Dim screen As New FormTables
            screen.Show()
            ' Button1 lists sqlite_master. The schema has 11 tables; index rows are also listed.
            screen.Button1.PerformClick()
            Dim grid = screen.DataGridView1
            Assert.Equal(11, grid.Rows.Cast(Of DataGridViewRow)().Count(Function(r) r.Cells("type").Value = "table"))
            Dim sigs = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells("name").Value = "Sigs").Index
            ' Clicking the button column of the Sigs row fills the second grid with the Sigs rows.
            Raise(screen, "DataGridView1_CellClick", New DataGridViewCellEventArgs(grid.Columns("BtnCol").Index, sigs))
            Assert.Equal("BID", screen.DataGridView2.Rows(0).Cells("SigCode").Value)
            ' An index's row shows the rows of its table.
            Dim index = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells("type").Value = "index").Index
            ' The second grid is cleared so that the next check passes only if clicking the index
            ' row loads it again.
            screen.DataGridView2.DataSource = Nothing
            Raise(screen, "DataGridView1_CellClick", New DataGridViewCellEventArgs(grid.Columns("BtnCol").Index, index))
            Assert.Equal("BID", screen.DataGridView2.Rows(0).Cells("SigCode").Value)
            screen.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job26_LotNumbers_ListsTheLotsInInventory()
        Using db As New TestDb()
            db.Seed()
            Dim screen As New frmLotNumbers
            screen.Show()
            Assert.Equal("LOT111", screen.dgvLotNumbers.Rows(0).Cells("LotNumber").Value)
            screen.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job27_InventoryQtyByNdc_WritesQtyEditsOnly()
        Using db As New TestDb()
            db.Seed()
            ' PassedValue is the NDC of the seeded item, which picks the rows to show.
            Dim screen As New InvQtyEdit With {.PassedValue = "00001000101"}
            screen.Show()
            Dim grid = screen.dgvInvItems
            Assert.Equal("111", grid.Rows(0).Cells("Barcode").Value)
            ' Setting a cell's value does not raise CellEndEdit, so the handler is raised as an
            ' edit would.
            grid.Rows(0).Cells("Qty").Value = 9
            Raise(screen, "dgvInvItems_CellEndEdit", New DataGridViewCellEventArgs(grid.Columns("Qty").Index, 0))
            Assert.Equal(9L, Lookup("Qty", "Inventory", "Barcode = '111'"))

            Assert.True(grid.Rows(0).Cells("LotNumber").ReadOnly AndAlso grid.Rows(0).Cells("OrderNumber").ReadOnly)
            grid.Rows(0).Cells("Size").Value = "60"
            ' An edit to any column other than Qty brings up this message, and the database keeps
            ' size 30.
            Assert.Equal({"You can only change the Qty field."},
                         Answer(Sub() Raise(screen, "dgvInvItems_CellEndEdit", New DataGridViewCellEventArgs(grid.Columns("Size").Index, 0)), Click("OK")))
            Assert.Equal("30", Lookup("Size", "Inventory", "Barcode = '111'"))
            screen.Close()
        End Using
    End Sub

End Class
