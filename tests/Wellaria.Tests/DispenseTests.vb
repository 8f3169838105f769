''' <summary>
''' Drives the Dispense screen against a seeded TestDb, calling its handlers through Raise and
''' collecting, through Answer, the text of each message box a step shows, each box closed by a
''' Click reply. The helpers build state in the order the screen needs: LoggedIn enters the clerk's
''' password, then ReadyToAdd picks patient 3 and scans drug 111. Tests then add to the cart,
''' dispense or close. Results are read from the form's controls, the Dispense and Inventory tables,
''' the DataTable given to each report viewer, and PDF files counted in the user's PDF folder.
''' </summary>
Public Class DispenseTests

    ''' <summary>
    ''' The form is shown first so that Load runs and its combos get a binding context before the
    ''' Leave handler fills them. "secret" is the password that logs in clerk 7.
    ''' </summary>
    Private Shared Function LoggedIn() As Dispense
        Dim dispense As New Dispense
        dispense.Show()
        dispense.txtLogin.Text = "secret"
        Raise(dispense, "txtLogin_Leave", EventArgs.Empty)
        Return dispense
    End Function

    ''' <summary>
    ''' Enter, character 13, is the key the KeyPress handler acts on. The returned list holds the
    ''' text of every message box the scan shows, so an empty list means the scan was accepted.
    ''' </summary>
    Private Shared Function Scan(dispense As Dispense, barcode As String, ParamArray handlers() As Action(Of Form)) As List(Of String)
        dispense.txtBarcodeScan.Text = barcode
        Return Answer(Sub() Raise(dispense, "txtBarcodeScan_KeyPress", New KeyPressEventArgs(ChrW(13))), handlers)
    End Function

    ''' <summary>Logged in, patient 3 picked and drug 111 scanned.</summary>
    Private Shared Function ReadyToAdd() As Dispense
        ' Keys are written as Long to match the Int64 values that SQLite INTEGER columns load as,
        ' which the assertions compare directly.
        Dim dispense = LoggedIn()
        dispense.cmbPatients.SelectedValue = 3L
        Scan(dispense, "111")
        Return dispense
    End Function

    ''' <summary>
    ''' The files are counted, not named, so PDFs left by earlier runs do no harm: a test records
    ''' the count first and then waits for it to grow by the number of PDFs it prints.
    ''' </summary>
    Private Shared Function PdfCount() As Integer
        Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Return If(Directory.Exists(folder), Directory.GetFiles(folder, "*.pdf").Length, 0)
    End Function

    ''' <summary>
    ''' Polls up to 100 times at 200 ms, about 20 seconds, because a printed PDF can land after the
    ''' click has returned. The &gt;= lets extra files pass, and the final Assert turns a timeout
    ''' into "no PDF printed".
    ''' </summary>
    Private Shared Sub WaitForPdfs(count As Integer)
        For i = 1 To 100
            If PdfCount() >= count Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Assert.True(PdfCount() >= count, "no PDF printed")
    End Sub

    ''' <summary>
    ''' Single throws unless exactly one data source is named "dsLabel", so this also checks that
    ''' the viewer was given one label data set.
    ''' </summary>
    Private Shared Function ReportRows(viewer As Microsoft.Reporting.WinForms.ReportViewer) As DataTable
        Return DirectCast(viewer.LocalReport.DataSources.Single(Function(ds) ds.Name = "dsLabel").Value, DataTable)
    End Function

    <Fact>
    Public Sub Job08_ClerkLogin_FillsDoctorsPatientsAndDrugs()
        Using db As New TestDb()
            db.Seed()
            db.Exec("INSERT INTO Doctors (ID, FirstName, LastName, Active) VALUES (2, 'Aaron', 'Aardvark', 1)")
            Dim dispense = LoggedIn()
            Assert.Equal("Logged in as Pat Clerk (ClerkID:7)", dispense.lblClerkName.Text)
            ' There are two doctors, the existing one with ID 1 and the one inserted above; doctor
            ' 1 is the one left selected.
            Assert.Equal(2, dispense.cmbDoctors.Items.Count)
            Assert.Equal(1L, dispense.cmbDoctors.SelectedValue)
            Assert.Equal(1, dispense.cmbPatients.Items.Count)
            ' Patients are listed, but none is picked until the user chooses one.
            Assert.Equal(-1, dispense.cmbPatients.SelectedIndex)
            Assert.Equal("111", dispense.dgvDrugs.Rows(0).Cells(0).Value)
            Assert.False(dispense.txtLogin.Enabled)
            dispense.Close()

            ' A fresh form is needed because the first one disabled its password box after the
            ' successful login.
            dispense = New Dispense
            dispense.Show()
            dispense.txtLogin.Text = "wrong"
            ' A wrong password shows one message, then the box is cleared and no drugs are loaded.
            Assert.Equal({"Not a valid password. Try again."}, Answer(Sub() Raise(dispense, "txtLogin_Leave", EventArgs.Empty), Click("OK")))
            Assert.Equal("", dispense.txtLogin.Text)
            Assert.Equal(0, dispense.dgvDrugs.Rows.Count)
            dispense.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job09_PickPatient_FromListByEnterOrByBarcode()
        Using db As New TestDb()
            db.Seed()
            Dim dispense = LoggedIn()
            dispense.cmbPatients.SelectedValue = 3L
            Assert.Equal("Smith, Ann 1980-01-02", dispense.lblPatName.Text)

            ' The label is blanked first, so the next assertion proves that this handler wrote it.
            dispense.lblPatName.Text = ""
            Raise(dispense, "cmbPatients_KeyPress", New KeyPressEventArgs(ChrW(13)))
            Assert.Equal("Smith, Ann 1980-01-02", dispense.lblPatName.Text)

            dispense.cmbPatients.SelectedIndex = -1
            dispense.lblPatName.Text = ""
            ' Typed text, with no list item selected, is taken as a patient barcode; "P0003"
            ' resolves to patient 3.
            dispense.cmbPatients.Text = "P0003"
            Raise(dispense, "cmbPatients_KeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal(3L, dispense.cmbPatients.SelectedValue)
            Assert.Equal("Smith, Ann 1980-01-02", dispense.lblPatName.Text)
            dispense.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job09_PickPatient_UnknownBarcodeIsRefusedAndSelectsNoOne()
        Using db As New TestDb()
            db.Seed()
            Dim dispense = LoggedIn()
            dispense.cmbPatients.Text = "P999"
            ' Under Mono the Enter that KeyDown handles still reaches KeyPress.
            Dim said = Answer(Sub()
                                  Raise(dispense, "cmbPatients_KeyDown", New KeyEventArgs(Keys.Enter))
                                  Raise(dispense, "cmbPatients_KeyPress", New KeyPressEventArgs(ChrW(13)))
                              End Sub, Click("OK"))
            Assert.Equal({"No matching patient found for the scanned barcode."}, said)
            Assert.Null(dispense.cmbPatients.SelectedValue)
            dispense.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job10_ScanDrug_FillsSigAndDaysSupplyAndSelectsRow()
        Using db As New TestDb()
            db.Seed()
            Dim dispense = LoggedIn()
            Assert.Empty(Scan(dispense, "111"))
            ' The default sig of drug 111 is filled in, and days supply 15 is its pack size
            ' divided by that sig's PerDay.
            Assert.Equal("Take one tablet twice a day", dispense.txtSig.Text)
            Assert.Equal("15", dispense.txtDaysSupply.Text)
            Assert.Equal("111", dispense.dgvDrugs.SelectedRows(0).Cells(0).Value)

            ' Selecting the row by hand fills them too.
            dispense.txtSig.Text = ""
            dispense.txtDaysSupply.Text = ""
            dispense.dgvDrugs.ClearSelection()
            dispense.dgvDrugs.Rows(0).Selected = True
            Assert.Equal("Take one tablet twice a day", dispense.txtSig.Text)
            Assert.Equal("15", dispense.txtDaysSupply.Text)
            dispense.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job10_ScanDrug_RefusesUnknownNoStockControlledWithoutDeaAndRecalledLot()
        Using db As New TestDb()
            db.Seed()
            ' Doctor 2 carries a DEA value the screen does not accept, so the scheduled drug 333
            ' fails once this doctor is selected.
            db.Exec("INSERT INTO Doctors (ID, LastName, DEA, Active) VALUES (2, 'NoDea', 'SHORT', 1)")
            ' PRN has PerDay 0 and QID has PerDay 4, the two days-supply cases checked at the end.
            db.Exec("INSERT INTO Sigs (SigCode, SigText, PerDay) VALUES ('PRN', 'As needed', 0), ('QID', 'Four a day', 4)")
            ' There is one item per case: 222 has no stock, 333 is schedule 2, 444 is recalled
            ' below, and 555 and 666 use the sigs above.
            db.Exec("INSERT INTO Inventory (Barcode, Size, LotNumber, Qty, Schedule, DefaultSig) VALUES
                     ('222', '30', 'LOT222', 0, 0, 'BID'), ('333', '30', 'LOT333', 4, 2, 'BID'),
                     ('444', '30', 'LOT444', 4, 0, 'BID'), ('555', '30', 'LOT555', 4, 0, 'PRN'), ('666', '30', 'LOT666', 4, 0, 'QID')")
            db.Exec("UPDATE Inventory SET Recalled = 1 WHERE Barcode = '444'")
            Dim dispense = LoggedIn()

            Assert.StartsWith("Item not found.", Scan(dispense, "999", Click("OK")).Single())
            Assert.StartsWith("The inventory quantity for this item = 0.", Scan(dispense, "222", Click("OK")).Single())
            ' With doctor 1 still selected, the controlled 333 passes, so the later refusal comes
            ' from the doctor change alone.
            Assert.Empty(Scan(dispense, "333"))
            dispense.cmbDoctors.SelectedValue = 2L
            Assert.StartsWith("This doctor must have a DEA number", Scan(dispense, "333", Click("OK")).Single())
            Assert.Equal({"This Lot Number (LOT444) is RECALLED." & vbCrLf & vbCrLf & "DO NOT DISPENSE!"}, Scan(dispense, "444", Click("OK")))
            ' After the recalled-lot refusal, the barcode box is cleared for the next scan.
            Assert.Equal("", dispense.txtBarcodeScan.Text)

            ' Days supply is pack size / PerDay, blank when PerDay is 0.
            Scan(dispense, "555")
            Assert.Equal("", dispense.txtDaysSupply.Text)
            Scan(dispense, "666")
            ' 666 with QID gives 30 / 4 = 7.5, kept with its fraction rather than rounded.
            Assert.Equal("7.5", dispense.txtDaysSupply.Text)
            dispense.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job11_AddToCart_WritesTheRowLocksAndPrintsBothLabels()
        Using db As New TestDb()
            db.Seed()
            ' Both label settings are on, so adding one item should print two PDFs, one per
            ' viewer.
            db.Exec("UPDATE Settings SET PrintLabels = 1, PrintReceiptLabel = 1")
            Dim pdfs = PdfCount()
            Dim dispense = ReadyToAdd()
            Assert.Empty(Answer(Sub() dispense.btnAddToCart.PerformClick()))

            Dim row = GetFirstRow("SELECT * FROM Dispense")
            ' The row stays Completed 0 until Dispense, and PMP is 0 because this seed is not MD
            ' and drug 111 is unscheduled. Patient 3, doctor 1 and clerk 7 come from the picks and
            ' the login.
            Assert.Equal({0L, 3L, 1L, 7L, 0L}, {row("Completed"), row("PatientID"), row("DoctorID"), row("ClerkID"), row("PMP")})
            ' CInt makes the check independent of how the column's number is stored.
            Assert.Equal(15, CInt(row("DaysSupply")))
            Assert.Equal("Take one tablet twice a day", row("Sig1"))
            Assert.Equal(Date.Today.ToString("yyyy-MM-dd"), row("DispenseDate"))
            ' Doctor and patient are locked once the cart has a row; clearing the cart unlocks
            ' them again.
            Assert.False(dispense.cmbDoctors.Enabled OrElse dispense.cmbPatients.Enabled)
            Assert.Equal(1, dispense.dgvCart.Rows.Count)

            For Each viewer In {dispense.ReportViewer1, dispense.ReportViewer2}
                Dim label = ReportRows(viewer).Rows.Cast(Of DataRow)().Single()
                ' Both viewers get the same one-row label data; Patient has no comma, unlike the
                ' patient label on the form.
                Assert.Equal({"Amoxicillin 500mg", "LOT111", "Take one tablet twice a day", "Smith Ann 1980-01-02"}, {label("DrugName"), label("Lot"), label("Sig1"), label("Patient")})
            Next
            ' The Rx label and the receipt label use separate layout files.
            Assert.EndsWith("RxLabel_30334.rdlc", dispense.ReportViewer1.LocalReport.ReportPath)
            Assert.EndsWith("ReceiptLabel_30334.rdlc", dispense.ReportViewer2.LocalReport.ReportPath)
            WaitForPdfs(pdfs + 2)
            ' Closing with items in the cart asks first; Yes lets the form close.
            Answer(Sub() dispense.Close(), Click("Yes"))
        End Using
    End Sub

    <Fact>
    Public Sub Job11_AddToCart_ChecksPatientIcdControlledAndDaysSupply()
        Using db As New TestDb()
            db.Seed("MD")
            db.Exec("INSERT INTO Inventory (Barcode, Size, GenericName, LotNumber, Qty, Schedule, DefaultSig) VALUES ('333', '30', 'Oxycodone (CII)', 'LOT333', 4, 2, 'BID')")
            Dim dispense = LoggedIn()
            Scan(dispense, "111")
            ' The checks run in order: patient, then ICD code (required because the seed is MD),
            ' then a numeric days supply. Each refusal shows one message.
            Assert.Equal({"No patient selected."}, Answer(Sub() dispense.btnAddToCart.PerformClick(), Click("OK")))
            dispense.cmbPatients.SelectedValue = 3L
            Assert.Equal({"IDC Code is required for Maryland reporting."}, Answer(Sub() dispense.btnAddToCart.PerformClick(), Click("OK")))
            dispense.txtICD.Text = "J02.9"
            dispense.txtDaysSupply.Text = "abc"
            Assert.Equal({"Days Supply must be a number."}, Answer(Sub() dispense.btnAddToCart.PerformClick(), Click("OK")))
            ' None of the refused clicks wrote a Dispense row.
            Assert.Equal(0L, db.Value("SELECT COUNT(*) FROM Dispense"))

            ' In MD every drug is reported to PMP; a scheduled one in any state.
            dispense.txtDaysSupply.Text = "15"
            Assert.Empty(Answer(Sub() dispense.btnAddToCart.PerformClick()))
            Scan(dispense, "333")
            ' Add to cart uses the selected drugs row, so the row for 333 is selected by its
            ' barcode cell.
            dispense.dgvDrugs.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells(0).Value = "333").Selected = True
            Assert.Empty(Answer(Sub() dispense.btnAddToCart.PerformClick()))
            ' Both rows read back as PMP 1, in the order they were added.
            Assert.Equal({1L, 1L}, GetDataTable("SELECT PMP FROM Dispense ORDER BY DispenseID").Rows.Cast(Of DataRow)().Select(Function(r) r(0)))
            Assert.Equal("J02.9", db.Value("SELECT ICD FROM Dispense LIMIT 1"))
            Answer(Sub() dispense.Close(), Click("Yes"))
        End Using
    End Sub

    <Fact>
    Public Sub Job12_ClearCart_AsksThenDeletesAndUnlocks()
        Using db As New TestDb()
            db.Seed()
            Dim dispense = ReadyToAdd()
            dispense.btnAddToCart.PerformClick()
            ' Clearing asks once; Yes deletes the cart's row and unlocks doctor and patient.
            Assert.Equal({"Are you sure you want to remove items in the Cart?"}, Answer(Sub() dispense.btnClearCart.PerformClick(), Click("Yes")))
            Assert.Equal(0L, db.Value("SELECT COUNT(*) FROM Dispense"))
            Assert.True(dispense.cmbDoctors.Enabled AndAlso dispense.cmbPatients.Enabled)
            dispense.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job13_Dispense_PrintsReceiptCompletesRowsAndTakesStock()
        Using db As New TestDb()
            db.Seed()
            db.Exec("UPDATE Settings SET PrintReceiptFP = 1")
            Dim pdfs = PdfCount()
            Dim dispense = ReadyToAdd()
            dispense.btnAddToCart.PerformClick()
            ' Drug 111 is added a second time to make a two-row cart.
            Scan(dispense, "111")
            dispense.btnAddToCart.PerformClick()
            Assert.Empty(Answer(Sub() dispense.btnDispense.PerformClick()))

            ' With PrintReceiptFP on, one receipt holds both cart rows and prints a single PDF.
            Assert.Equal(2, ReportRows(dispense.ReportViewer1).Rows.Count)
            Assert.EndsWith("RxReceiptFP.rdlc", dispense.ReportViewer1.LocalReport.ReportPath)
            Assert.Equal(0L, db.Value("SELECT COUNT(*) FROM Dispense WHERE Completed = 0"))
            Assert.Equal(2L, db.Value("SELECT COUNT(*) FROM Dispense WHERE Completed = 1"))
            ' Stock of 111 is reduced for the dispensed rows, leaving 3.
            Assert.Equal(3L, db.Value("SELECT Qty FROM Inventory WHERE Barcode = '111'"))
            Assert.True(dispense.lblDispComplete.Visible)
            WaitForPdfs(pdfs + 1)
            dispense.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job14_CloseWithCart_NoKeepsFormYesClearsCart()
        Using db As New TestDb()
            db.Seed()
            Dim dispense = ReadyToAdd()
            dispense.btnAddToCart.PerformClick()
            ' No keeps the form open and the cart row in the table.
            Assert.StartsWith("WARNING!", Answer(Sub() dispense.Close(), Click("No")).Single())
            Assert.False(dispense.IsDisposed)
            Assert.Equal(1L, db.Value("SELECT COUNT(*) FROM Dispense"))
            Answer(Sub() dispense.Close(), Click("Yes"))
            ' Yes closes and disposes the form, which was shown modelessly, and deletes the cart
            ' row.
            Assert.True(dispense.IsDisposed)
            Assert.Equal(0L, db.Value("SELECT COUNT(*) FROM Dispense"))
        End Using
    End Sub

End Class
