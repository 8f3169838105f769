' Runs a clinic dispensing screen: a clerk logs in with a password, picks a doctor and a patient,
' then scans or selects stock items and adds each one to a cart held as Dispense rows with
' Completed = 0. Adding an item runs schedule, DEA, recall, quantity and state-specific checks,
' inserts the row, and can print a label from a local report rendered to an image. Dispensing can
' print a full-page receipt, marks the cart rows complete and takes one unit of stock off per cart
' row. Loading the form, clearing the cart or confirming a close deletes rows still incomplete.
' The cart grid, the label and receipt queries and the clear and close paths all share the
' Completed = 0 rows, so printing must happen before rows are marked complete.
Imports System
Imports System.Data.SQLite
Imports System.Drawing
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Drawing.Printing

Public Class Dispense
    ''' <summary>
    ''' Set by ClerkLogin from the login text and written into every Dispense row this form inserts.
    ''' It stays 0 when the login text carries no ClerkID entry.
    ''' </summary>
    Private ClerkID As Integer
    ''' <summary>
    ''' Guards ClerkLogin so a later Leave of the login box does not log in a second time. Nothing
    ''' in this form sets it back to False.
    ''' </summary>
    Private LoggedIn As Boolean = False
    Private ClerkIsDr As Integer = 0

    ''' <summary>
    ''' Shows the current date and time, then empties the cart by deleting Dispense rows still at
    ''' Completed = 0 from an earlier session, so a new session never starts with leftover items.
    ''' </summary>
    Private Sub Dispense_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim objDate As DateTime = Date.Now()
        Dim DateForSQLite As String = objDate.ToString("MM/dd/yyyy hh:mm tt")
        lblDateAndTime.Text = DateForSQLite
        Dim SQLstr As String = "DELETE FROM Dispense WHERE Completed = 0"
        ActionQuery(SQLstr, 300)

        txtLogin.Text = ""

        ReportViewer1.RefreshReport()

        'SET DATAGRID FULLROWSELECT
        dgvDrugs.SelectionMode = DataGridViewSelectionMode.FullRowSelect


    End Sub

    Private Sub txtLogin_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLogin.KeyDown

        ' Enter or Tab sends a synthetic Tab to move focus on. Leaving the box raises
        ' txtLogin_Leave, which runs ClerkLogin.
        If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    ''' <summary>
    ''' Looks up the selected PatID and writes "Last, First DOB" into lblPatName when a Return or
    ''' Tab character arrives.
    ''' </summary>
    Private Sub cmbPatients_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbPatients.KeyPress

        ' An unknown barcode's Enter can reach here with no patient selected.
        If cmbPatients.SelectedValue Is Nothing Then Exit Sub

        If e.KeyChar = Convert.ToChar(Keys.Return) Or e.KeyChar = Convert.ToChar(Keys.Tab) Then

            ' SelectedValue is the PatID, because ClerkLogin binds the combo's value member to
            ' PatID.
            Dim row As DataRow = GetFirstRow("SELECT * FROM Patients WHERE PatID = " & cmbPatients.SelectedValue)
            If Not row Is Nothing Then
                lblPatName.Text = row("LastName") & ", " & row("FirstName") & " " & row("DOB")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Raised whenever the selection changes, including when cmbPatients_KeyDown sets SelectedValue
    ''' from a barcode. It shows the patient, then moves focus to the item scan box so the next scan
    ''' lands there.
    ''' </summary>
    Private Sub cmbPatients_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbPatients.SelectedValueChanged

        ' SelectedValue is Nothing after ClerkLogin sets SelectedIndex to -1, and no patient
        ' lookup is made then.
        If cmbPatients.SelectedValue Is Nothing Then Exit Sub

        Dim row As DataRow = GetFirstRow("SELECT * FROM Patients WHERE PatID = " & cmbPatients.SelectedValue)
        If Not row Is Nothing Then
            lblPatName.Text = row("LastName") & ", " & row("FirstName") & " " & row("DOB")
            txtBarcodeScan.Focus()
        End If


    End Sub

    ''' <summary>
    ''' On Enter, treats the combo's typed text as a patient barcode. A match selects that patient,
    ''' which also raises cmbPatients_SelectedValueChanged; a miss shows a warning. In both cases
    ''' focus moves to the item scan box.
    ''' </summary>
    Private Sub cmbPatients_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbPatients.KeyDown

        If e.KeyCode = Keys.Enter Then

            Dim barcode As String = cmbPatients.Text.Trim()

            ' The typed text is trimmed and its quotes doubled before it is placed inside the SQL
            ' literal.
            Dim patientRow As DataRow = GetFirstRow("SELECT * FROM Patients WHERE PatBarcode = '" & SqlText(barcode) & "'")

            If Not patientRow Is Nothing Then

                cmbPatients.SelectedValue = patientRow("PatID")
                LoadPatientDetails(patientRow("PatID"))

            Else

                MessageBox.Show("No matching patient found for the scanned barcode.", "Barcode Not Found", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If

            txtBarcodeScan.Focus()
            ' Suppressing the key stops this Enter from also being raised as a KeyPress on the
            ' combo.
            e.SuppressKeyPress = True

        End If

    End Sub

    ''' <summary>
    ''' Writes the patient label in the same "Last, First DOB" form as the other patient handlers.
    ''' An unknown ID leaves the label unchanged.
    ''' </summary>
    Private Sub LoadPatientDetails(patientID As Integer)

        Dim row As DataRow = GetFirstRow("SELECT * FROM Patients WHERE PatID = " & patientID)
        If Not row Is Nothing Then
            lblPatName.Text = row("LastName") & ", " & row("FirstName") & " " & row("DOB")
        End If

    End Sub

    'quotes text for use inside a SQL string literal
    Private Function SqlText(value As String) As String
        ' Doubles each single quote, so ab'c becomes ab''c, which SQLite reads back as ab'c inside
        ' '...'.
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Runs when the scan ends with Return. It checks the scanned barcode in this order: a known
    ''' lot, a positive total quantity, a DEA number when the item is scheduled, and a lot that is
    ''' not recalled. It then fills the sig and days supply and preselects the matching dgvDrugs
    ''' row. Any failed check shows a message and stops. Only the unknown-item and recalled-lot
    ''' failures clear the scan box.
    ''' </summary>
    Private Sub txtBarcodeScan_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBarcodeScan.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            ' Text longer than 13 characters goes to the "incomplete" message in the Else branch.
            If Len(txtBarcodeScan.Text) <= 13 Then
                Dim lot As String = Lookup("LotNumber", "Inventory", "Barcode = '" & SqlText(txtBarcodeScan.Text) & "'")
                ' An empty or one-character lot value is treated as item not found.
                If Len(lot) < 2 Then
                    MsgBox("Item not found. Please make sure to receive the invoice it came with. For questions, contact LANBEREX IT.", vbOKOnly, "NOT FOUND")
                    txtBarcodeScan.Text = ""
                    txtBarcodeScan.Focus()
                    Exit Sub
                End If
                Dim packSize As String = Lookup("Size", "Inventory", "Barcode = '" & SqlText(txtBarcodeScan.Text) & "'")
                Dim sig As String = Lookup("DefaultSig", "Inventory", "Barcode = '" & SqlText(txtBarcodeScan.Text) & "'")

                ' The sig text comes from the Sigs row whose code is the item's DefaultSig.
                txtSig.Text = Lookup("SigText", "Sigs", "SigCode = '" & sig & "'")

                ' Sums Qty over every Inventory row with this barcode, so stock split across lots
                ' or orders counts together. For example, rows of 3 and -1 give 2, which passes.
                Dim inventoryQty As Integer = GetSingleField("SELECT SUM(Qty) FROM Inventory WHERE Barcode = '" & SqlText(txtBarcodeScan.Text) & "'")
                If inventoryQty <= 0 Then
                    MsgBox("The inventory quantity for this item = " & inventoryQty & "." & vbCrLf & vbCrLf & "Please fix inventory qty before dispensing this item.", vbCritical, "INVENTORY PROBLEM")
                    Exit Sub
                End If

                Dim schedule As String = Lookup("Schedule", "Inventory", "Barcode = '" & SqlText(txtBarcodeScan.Text) & "'")
                ' The schedule text is compared with 0 after VB converts it to a number. Any
                ' nonzero schedule needs the selected doctor's DEA text to be exactly 9 characters
                ' long.
                If schedule <> 0 Then
                    Dim docid As Integer = cmbDoctors.SelectedValue
                    Dim dea As String = Lookup("DEA", "Doctors", "ID = " & docid)
                    If Len(dea) <> 9 Then
                        MsgBox("This doctor must have a DEA number of record in order to dispense controlled medications." & vbCrLf & vbCrLf & "Please go to Main Menu > Doctors, and fill out the DEA number for the dispensing doctor.", vbCritical, "BAD DEA")
                        Exit Sub
                    End If
                End If

                ' The recall flag is read by lot number, not by barcode, so a recalled lot blocks
                ' every barcode that carries it.
                If Lookup("Recalled", "Inventory", "LotNumber = '" & lot & "'") = 1 Then
                    MsgBox("This Lot Number (" & lot & ") is RECALLED." & vbCrLf & vbCrLf & "DO NOT DISPENSE!", vbCritical, "LOT RECALLED")
                    txtBarcodeScan.Text = ""
                    txtBarcodeScan.Focus()
                    Exit Sub
                End If

                ' Days supply is pack size divided by doses per day. Because / yields a Double, a
                ' size of 30 at 2 per day shows 15, and at 4 per day shows 7.5. A PerDay of 0
                ' leaves the box empty instead of dividing.
                Dim PerDay As Integer = Lookup("PerDay", "Sigs", "SigCode = '" & sig & "'")
                If PerDay = 0 Then
                    txtDaysSupply.Text = ""
                Else
                    txtDaysSupply.Text = CInt(packSize) / PerDay
                End If

                If lot = "0" Or lot = "" Then
                    MsgBox("This item may not have been received.", vbCritical, "NOT FOUND")
                    Exit Sub
                End If

                dgvDrugs.Focus()

                ' Selects the grid row whose lot and size match the scan and scrolls it to the
                ' top. Selecting it raises dgvDrugs_SelectionChanged, which recomputes the sig and
                ' days supply from that row's barcode. If no row matches, the earlier selection
                ' stays.
                For Each row As DataGridViewRow In dgvDrugs.Rows
                    If row.Cells("LotNumber").Value.ToString() = lot AndAlso row.Cells("Size").Value.ToString() = packSize Then
                        dgvDrugs.ClearSelection()
                        row.Selected = True
                        dgvDrugs.FirstDisplayedScrollingRowIndex = row.Index
                        Exit For
                    End If
                Next


            Else
                MsgBox("incomplete")
            End If

            ' Focus moves to the sig so the clerk can review or edit it before adding to the cart.
            txtSig.Focus()

        End If

    End Sub
    ''' <summary>
    ''' Validates the current selection and inserts one Dispense row with Completed = 0 for the
    ''' barcode in the selected dgvDrugs row. It then refreshes both grids, prints a label when the
    ''' setting asks for one, and locks the doctor and patient combos until ClearCart unlocks them.
    ''' </summary>
    Private Sub btnAddToCart_Click(sender As Object, e As EventArgs) Handles btnAddToCart.Click


        'validations
        Dim barcode
        ' An unselected combo gives Nothing, which becomes 0 when assigned to an Integer.
        Dim DoctorID As Integer = cmbDoctors.SelectedValue
        Dim PatientID As Integer = cmbPatients.SelectedValue
        Dim isControlled As Integer
        Dim SigTextTest As String = ""

        Dim objDate As DateTime = Date.Now()
        Dim DateForSQLite = objDate.Date.ToString("yyyy-MM-dd")
        Dim TimeForSQLite As TimeSpan = objDate.TimeOfDay()
        Dim SigTime As String = objDate.ToString("hh:mm tt")

        ' No patient selected reaches here as 0 and stops the add.
        If PatientID = 0 Or Len(PatientID) = 0 Then
            MsgBox("No patient selected.", vbOKOnly, "SELECT PATIENT")
            Exit Sub
        End If

        ' Nothing is added unless an item row is selected in dgvDrugs.
        If dgvDrugs.SelectedRows.Count = 0 Then Exit Sub
        ' Cell 0 is the Barcode column, the first field in FillUpDrugsDGV's query.
        barcode = dgvDrugs.SelectedRows(0).Cells(0).Value()

        ' In a clinic whose State is MD, an ICD code is required for every item, scheduled or not.
        If GetSingleField("SELECT [State] FROM Clinic") = "MD" Then
            If Len(txtICD.Text) = 0 Then
                MsgBox("IDC Code is required for Maryland reporting.", vbOKOnly, "NO ICD CODE")
                txtICD.Focus()
                Exit Sub
            End If
        End If

        ' Schedule 0 means unscheduled. The PMP flag is set to 1 for scheduled items, and also for
        ' unscheduled items in an MD clinic, where days supply then becomes required. Otherwise it
        ' is 0.
        If GetSingleField("SELECT Schedule FROM Inventory WHERE Barcode = '" & barcode & "'") = 0 Then

            isControlled = 0
            If GetSingleField("SELECT State FROM Clinic") = "MD" Then
                If Len(txtDaysSupply.Text) = 0 Then
                    MsgBox("Days Supply is required for controlled medication.", vbInformation, "DAYS SUPPLY")
                    txtDaysSupply.Focus()
                    Exit Sub
                End If
                isControlled = 1
            End If
        Else
            isControlled = 1
            ' nz guards the DEA lookup before Len, and a scheduled item needs a DEA text exactly 9
            ' characters long.
            If Len(nz(Lookup("DEA", "Doctors", "ID = " & DoctorID))) <> 9 Then
                MsgBox("This doctor must have a DEA number of record in order to dispense controlled medications." & vbCrLf & vbCrLf & "Please go to Main Menu > Doctors, and fill out the DEA number for the dispensing doctor.", vbCritical, "BAD DEA")
                Exit Sub
            End If


            If Len(txtDaysSupply.Text) = 0 Then
                MsgBox("Days Supply is required for controlled medication.", vbInformation, "DAYS SUPPLY")
                txtDaysSupply.Focus()
                Exit Sub
            End If

        End If

        SigTextTest = txtSig.Text
        ' An empty days supply is stored as 0 when no check above required one.
        If Len(txtDaysSupply.Text) = 0 Then txtDaysSupply.Text = 0

        Dim daysSupply As Object
        Dim wholeDays As Long
        Dim partDays As Double
        ' Tries a whole number first, then a decimal. "15" is stored as Long 15, the computed
        ' "7.5" as Double 7.5, and any other text stops the add.
        If Long.TryParse(txtDaysSupply.Text, wholeDays) Then
            daysSupply = wholeDays
        ElseIf Double.TryParse(txtDaysSupply.Text, partDays) Then
            daysSupply = partDays
        Else
            MsgBox("Days Supply must be a number.", vbInformation, "DAYS SUPPLY")
            txtDaysSupply.Focus()
            Exit Sub
        End If

        ' The scan box is emptied so the next scan starts fresh; the sig and days supply are
        ' cleared only after a successful insert.
        txtBarcodeScan.Text = ""


        'execute insert query
        Dim SQLstr As String = "INSERT INTO Dispense" & _
                               " (DispenseDate, DispenseTime, DoctorID, ClerkID, PatientID, Barcode, Sig1, DaysSupply, RefillNumber, TotalRefills, PMP, ICD)" & _
                               " VALUES (@DispenseDate, @DispenseTime, @DoctorID, @ClerkID, @PatientID, @Barcode, @Sig1, @DaysSupply, 0, 0, @PMP, @ICD)"
        ' The insert is parameterized. RefillNumber and TotalRefills are fixed at 0, and Completed
        ' is not set here, so the new row counts as part of the cart.
        Try
            Using conn As New SQLiteConnection(GlobalConnectionString)
                conn.Open()
                Using cmd As New SQLiteCommand(SQLstr, conn)
                    cmd.Parameters.AddWithValue("@DispenseDate", DateForSQLite)
                    cmd.Parameters.AddWithValue("@DispenseTime", SigTime)
                    cmd.Parameters.AddWithValue("@DoctorID", DoctorID)
                    cmd.Parameters.AddWithValue("@ClerkID", ClerkID)
                    cmd.Parameters.AddWithValue("@PatientID", PatientID)
                    cmd.Parameters.AddWithValue("@Barcode", Convert.ToString(barcode))
                    cmd.Parameters.AddWithValue("@Sig1", SigTextTest)
                    cmd.Parameters.AddWithValue("@DaysSupply", daysSupply)
                    cmd.Parameters.AddWithValue("@PMP", isControlled)
                    cmd.Parameters.AddWithValue("@ICD", txtICD.Text)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show("An error occurred (AddToCart): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' FillCartDGV already refreshes the drugs grid, so the call after it repeats that refresh.
        FillCartDGV()
        FillUpDrugsDGV()


        ' The label query reads Completed = 0 rows for this barcode, so it has to run after the
        ' insert and before btnDispense marks the rows complete.
        If Lookup("PrintLabels", "Settings", "") = 1 Then GenerateLabel(barcode)


        ' Every cart row therefore carries the same doctor and patient until the cart is cleared
        ' or dispensed.
        cmbDoctors.Enabled = False
        cmbPatients.Enabled = False

        txtSig.Text = ""
        txtDaysSupply.Text = ""


    End Sub

    ''' <summary>
    ''' Clears the cart only after the user confirms.
    ''' </summary>
    Private Sub btnClearCart_Click(sender As Object, e As EventArgs) Handles btnClearCart.Click

        ClearCart(True)

    End Sub

    ''' <summary>
    ''' Lists the cart, the Dispense rows still at Completed = 0, with drug details taken from
    ''' Inventory by barcode. It then clears the selection and refreshes the drugs grid too.
    ''' </summary>
    Private Sub FillCartDGV()

        dgvCart.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        Dim SQLstr As String = "SELECT DISTINCT Dispense.DispenseID,
                                    Dispense.Barcode, 
                                    Inventory.GenericName,
                                    Inventory.BrandName,
                                    Inventory.LotNumber,
                                    Inventory.Size,
                                    Inventory.NDC,
                                    Dispense.DispenseID
                                FROM Inventory INNER JOIN 
                                    Dispense ON Inventory.Barcode = Dispense.Barcode
                                WHERE Dispense.Completed = 0"
        ResizeDGV(dgvCart, SQLstr)
        dgvCart.ClearSelection()

        FillUpDrugsDGV()

    End Sub

    ''' <summary>
    ''' Lists in-stock items: Inventory rows with Qty &gt; 0, grouped by barcode, names, size, NDC
    ''' and lot, with Qty summed into TotalQty and sorted by generic name, then lot. For example,
    ''' rows of 5 and 3 for one barcode and lot show as one line with TotalQty 8, and rows at 0 or
    ''' below are dropped before summing.
    ''' </summary>
    Private Sub FillUpDrugsDGV()

        'SET DATAGRID FULLROWSELECT
        dgvDrugs.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        'populate stocked inventory from DB-->datagridview
        Dim SQLstr As String = "SELECT 
                                    Barcode, 
                                    GenericName, 
                                    BrandName, 
                                    Size, 
                                    NDC, 
                                    LotNumber, 
                                    SUM(Qty) AS TotalQty
                                FROM 
                                    Inventory 
                                WHERE 
                                    Qty > 0
                                GROUP BY 
                                    Barcode, 
                                    GenericName, 
                                    BrandName, 
                                    Size, 
                                    NDC, 
                                    LotNumber
                                ORDER BY 
                                    GenericName ASC, 
                                    LotNumber ASC"
        ResizeDGV(dgvDrugs, SQLstr)
        ' Clearing the selection raises dgvDrugs_SelectionChanged with no selected rows, which
        ' leaves the sig and days supply untouched.
        dgvDrugs.ClearSelection()
        dgvDrugs.SelectionMode = DataGridViewSelectionMode.FullRowSelect

    End Sub

    ''' <summary>
    ''' Warns before closing when any cart row is still incomplete. Yes clears the cart; No keeps
    ''' the form open.
    ''' </summary>
    Private Sub Dispense_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        Dim row As DataRow = GetFirstRow("SELECT * FROM Dispense WHERE Completed = 0")
        If Not row Is Nothing Then
            Dim reply As MsgBoxResult = MsgBox("WARNING! You are closing the Dispense form without completing the dispense action. This will clear the cart." & vbCrLf & vbCrLf & "Are you sure you want to close this form?", vbYesNo, "INCOMPLETE")
            If reply = vbYes Then
                ClearCart(False)
            Else
                ' Cancelling the close leaves the cart rows in place.
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes every Completed = 0 row, asking first only when AskToConfirm is True, and unlocks
    ''' the doctor and patient combos. It acts only when dgvCart shows rows. The combos are
    ''' re-enabled even when the user answers No.
    ''' </summary>
    Private Sub ClearCart(AskToConfirm As Boolean)

        If dgvCart.Rows.Count > 0 Then

            Dim reply As MsgBoxResult
            If AskToConfirm = True Then
                reply = MsgBox("Are you sure you want to remove items in the Cart?", vbYesNo, "CONFIRM")
            Else
                reply = vbYes
            End If

            If reply = vbYes Then
                Dim SQLstr As String = "DELETE FROM Dispense WHERE Completed = 0"
                ActionQuery(SQLstr, 300)
                FillCartDGV()
            End If

            cmbDoctors.Enabled = True
            cmbPatients.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Completes the cart. It reads the cart barcodes first, prints the receipt while the rows are
    ''' still Completed = 0 (the receipt query needs them), marks the rows complete and removes one
    ''' unit of stock per cart row.
    ''' </summary>
    Private Sub btnDispense_Click(sender As Object, e As EventArgs) Handles btnDispense.Click

        Dim dt As DataTable = GetDataTable("SELECT Barcode FROM Dispense WHERE Completed = 0")
        Dim objDate As DateTime = Date.Now()
        Dim DateForSQLite As String = objDate.ToString("MM/dd/yyyy hh:mm tt")
        lblDateAndTime.Text = DateForSQLite

        If Lookup("PrintReceiptFP", "Settings", "") = 1 Then GenerateReceiptFP()

        ' With an empty cart the handler stops here, before the ICD box, the cart or the combos
        ' are reset.
        If dt.Rows.Count > 0 Then
            For Each row As DataRow In dt.Rows
                ' After this update runs, no row is left at Completed = 0. dt was read beforehand,
                ' so the loop still walks every cart barcode.
                Dim SQLstr As String = "UPDATE Dispense SET Completed = 1 WHERE Completed = 0"
                ActionQuery(SQLstr, 300)
                ' Picks the OrderNumber of an Inventory row for this barcode that still has stock,
                ' then subtracts 1 from the rows with that barcode and order number. Two cart rows
                ' for one barcode therefore take two units.
                Dim OrderNumber As String = Lookup("OrderNumber", "Inventory", "Barcode = '" & row("Barcode") & "' AND Qty > 0")
                SQLstr = "UPDATE Inventory SET Qty = Qty - 1 WHERE Barcode  = '" & row("Barcode") & "' AND OrderNumber = '" & OrderNumber & "'"
                ActionQuery(SQLstr, 300)
            Next
        Else
            Exit Sub
        End If

        ' The ICD code is cleared for the next dispense.
        txtICD.Text = ""

        ShowLabelFor3Seconds()

        ' The rows are now complete, so ClearCart deletes nothing here. It empties the cart grid
        ' and re-enables the doctor and patient combos.
        ClearCart(False)
        FillUpDrugsDGV()

    End Sub

    ''' <summary>
    ''' Loads label data for the cart rows with the given barcode into ReportViewer1 and
    ''' ReportViewer2, using the RxLabel and ReceiptLabel .rdlc files from the Reports folder beside
    ''' the executable. It prints them on the label printer named in Settings. The second report
    ''' prints only when PrintReceiptLabel is 1.
    ''' </summary>
    Private Sub GenerateLabel(Barcode As String)

        Try
            Using conn As New SQLiteConnection(GlobalConnectionString)
                conn.Open()

                ' nz turns a missing setting into a value that can be read as an Integer.
                Dim PrintRxandRxReceipt As Integer = nz(Lookup("PrintReceiptLabel", "Settings", ""))

                ' ORDER BY DispenseID DESC puts the newest row first when the same barcode is in
                ' the cart more than once.
                Dim SqlString As String = "SELECT
                                            Dispense.DispenseID,
                                            Dispense.DispenseDate,
                                            Doctors.LastName || ', ' || Doctors.FirstName || ' ' || Doctors.LicCategory AS Doctor,
                                            Patients.LastName || ' ' || Patients.FirstName || ' ' || Patients.DOB AS Patient,
                                            Inventory.GenericName AS DrugName,
                                            Inventory.LotNumber AS Lot,
                                            Inventory.ExpDate,
                                            Inventory.Manuf,
                                            Dispense.Sig1,
                                            Clinic.ClinicName,
                                            Clinic.Phone AS ClinicPhone,
                                            Clinic.AddressOne || ' ' || Clinic.AddressTwo AS AddressLineOne,
                                            Clinic.City || ', ' || Clinic.State || ' ' || Clinic.Zip AS AddressLineTwo
                                        FROM
                                            Dispense
                                        JOIN
                                            Doctors ON Doctors.ID = Dispense.DoctorID
                                        JOIN
                                            Patients ON Patients.PatID = Dispense.PatientID
                                        JOIN
                                            Inventory ON Inventory.Barcode = Dispense.Barcode
                                        JOIN
                                            Clinic ON Clinic.CustID
                                        WHERE
                                            Dispense.Completed = 0 
                                            AND Dispense.Barcode = @Barcode ORDER BY DispenseID DESC;"

                Using cmd As New SQLiteCommand(SqlString, conn)
                    cmd.Parameters.AddWithValue("@Barcode", Barcode)

                    Using adapter As New SQLiteDataAdapter(cmd)

                        ' The data source name dsLabel given to ReportDataSource must match the
                        ' dataset name the .rdlc reports refer to.
                        Dim dsLabel = New dsLabel

                        adapter.Fill(dsLabel, "dtLabel")
                        ' Both viewers share the same filled table, so the two reports show the
                        ' same rows.
                        ReportViewer1.LocalReport.DataSources.Clear()
                        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsLabel", dsLabel.Tables("dtLabel")))
                        ReportViewer2.LocalReport.DataSources.Clear()
                        ReportViewer2.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsLabel", dsLabel.Tables("dtLabel")))

                        Dim reportDirectory As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
                        Dim reportFileName As String = "RxLabel_30334.rdlc"
                        Dim reportPath As String = Path.Combine(reportDirectory, "Reports", reportFileName)

                        Dim reportFileName2 As String = "ReceiptLabel_30334.rdlc"
                        Dim reportPath2 As String = Path.Combine(reportDirectory, "Reports", reportFileName2)

                        ReportViewer1.LocalReport.ReportPath = reportPath
                        ReportViewer2.LocalReport.ReportPath = reportPath2

                        ReportViewer1.RefreshReport()
                        ReportViewer2.RefreshReport()

                        Dim labelPrinter As String = Lookup("LabelPrinter", "Settings", "")
                        ' With no printer set, the reports are loaded but nothing is printed.
                        If Len(labelPrinter) = 0 Then
                            MsgBox("Printer not specified. Go into Settings and assign the DYMO label printer that you want to use.", vbCritical, "NO PRINTER ASSIGNED")
                            Exit Sub
                        End If

                        PrintReport(ReportViewer1, labelPrinter)

                        If PrintRxandRxReceipt = 1 Then
                            PrintReport(ReportViewer2, labelPrinter)
                        End If

                    End Using
                End Using

            End Using

        Catch ex As Exception
            MessageBox.Show("An error occurred (GenerateLabel): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    ''' <summary>
    ''' Loads every cart row, with the same fields as the label plus NDC, into ReportViewer1 using
    ''' RxReceiptFP.rdlc, and prints one full page on the system default printer.
    ''' </summary>
    Private Sub GenerateReceiptFP()

        Try
            Using conn As New SQLiteConnection(GlobalConnectionString)
                conn.Open()

                Dim SqlString As String = "SELECT
                                            Dispense.DispenseID,
                                            Dispense.DispenseDate,
                                            Doctors.LastName || ', ' || Doctors.FirstName || ' ' || Doctors.LicCategory AS Doctor,
                                            Patients.LastName || ' ' || Patients.FirstName || ' ' || Patients.DOB AS Patient,
                                            Inventory.GenericName AS DrugName,
                                            Inventory.NDC,
                                            Inventory.LotNumber AS Lot,
                                            Inventory.ExpDate,
                                            Inventory.Manuf,
                                            Dispense.Sig1,
                                            Clinic.ClinicName,
                                            Clinic.Phone AS ClinicPhone,
                                            Clinic.AddressOne || ' ' || Clinic.AddressTwo AS AddressLineOne,
                                            Clinic.City || ', ' || Clinic.State || ' ' || Clinic.Zip AS AddressLineThree
                                        FROM
                                            Dispense
                                        JOIN
                                            Doctors ON Doctors.ID = Dispense.DoctorID
                                        JOIN
                                            Patients ON Patients.PatID = Dispense.PatientID
                                        JOIN
                                            Inventory ON Inventory.Barcode = Dispense.Barcode
                                        JOIN
                                            Clinic ON Clinic.CustID
                                        WHERE
                                            Dispense.Completed = 0 
                                        ORDER BY DispenseID DESC;"

                Using cmd As New SQLiteCommand(SqlString, conn)

                    Using adapter As New SQLiteDataAdapter(cmd)

                        Dim dsLabel = New dsLabel

                        adapter.Fill(dsLabel, "dtLabel")
                        ReportViewer1.LocalReport.DataSources.Clear()
                        ReportViewer1.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsLabel", dsLabel.Tables("dtLabel")))


                        Dim reportDirectory As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
                        Dim reportFileName As String = "RxReceiptFP.rdlc"
                        Dim reportPath As String = Path.Combine(reportDirectory, "Reports", reportFileName)

                        ReportViewer1.LocalReport.ReportPath = reportPath

                        ReportViewer1.RefreshReport()
                        ' A new PrinterSettings starts out pointing at the default printer.
                        Dim defaultPrinterName As String = New PrinterSettings().PrinterName


                        Dim labelPrinter As String = defaultPrinterName
                        PrintReportFP(ReportViewer1, labelPrinter)


                    End Using
                End Using

            End Using

        Catch ex As Exception
            MessageBox.Show("An error occurred (GenerateLabel): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Renders the report to one image and prints it as a single page stretched to the page bounds.
    ''' When rendering returns Nothing, nothing is printed; the render function has already shown
    ''' its message.
    ''' </summary>
    Public Sub PrintReport(reportViewer As Microsoft.Reporting.WinForms.ReportViewer, printerName As String)
        Try
            Dim labelImage As Image = RenderReportToImage(reportViewer.LocalReport)
            If labelImage IsNot Nothing Then
                Dim printDoc As New PrintDocument()
                printDoc.PrinterSettings.PrinterName = printerName
                AddHandler printDoc.PrintPage, Sub(sender, e)
                                                   e.Graphics.DrawImage(labelImage, e.PageBounds)
                                                   e.HasMorePages = False
                                               End Sub
                ' Print raises PrintPage before it returns, so the document and image can be
                ' disposed right after.
                printDoc.Print()
                printDoc.Dispose()
                labelImage.Dispose()
            End If
        Catch ex As Exception
            MessageBox.Show($"An error occurred (PrintReport): {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same as PrintReport, but renders with the full-page settings of RenderReportToImageFP.
    ''' </summary>
    Public Sub PrintReportFP(reportViewer As Microsoft.Reporting.WinForms.ReportViewer, printerName As String)
        Try
            Dim receiptImage As Image = RenderReportToImageFP(reportViewer.LocalReport)
            If receiptImage IsNot Nothing Then
                Dim printDoc As New PrintDocument()
                printDoc.PrinterSettings.PrinterName = printerName
                AddHandler printDoc.PrintPage, Sub(sender, e)
                                                   e.Graphics.DrawImage(receiptImage, e.PageBounds)
                                                   e.HasMorePages = False
                                               End Sub
                printDoc.Print()
                printDoc.Dispose()
                receiptImage.Dispose()
            End If
        Catch ex As Exception
            MessageBox.Show($"An error occurred (PrintReport): {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing, after showing a message, when the report has no data sources, when none of
    ''' them has rows, or when rendering yields no bytes. Otherwise it returns a PNG image of the
    ''' label page.
    ''' </summary>
    Private Function RenderReportToImage(localReport As Microsoft.Reporting.WinForms.LocalReport) As Image
        Try
            If localReport.DataSources IsNot Nothing AndAlso localReport.DataSources.Any() Then
                ' ds.Value is read late-bound as a table, so an empty table counts as no data.
                If localReport.DataSources.Cast(Of Microsoft.Reporting.WinForms.ReportDataSource)().Any(Function(ds) ds.Value IsNot Nothing AndAlso ds.Value.Rows.Count > 0) Then
                    ' A 2.25 by 1.25 inch page at 300 DPI renders to 675 by 375 pixels, with small
                    ' margins in inches.
                    Dim deviceInfo As String = "<DeviceInfo>  <DpiX>300</DpiX>  <DpiY>300</DpiY>  <OutputFormat>PNG</OutputFormat>  <PageWidth>2.25</PageWidth>  <PageHeight>1.25</PageHeight>  <MarginTop>0.02</MarginTop>  <MarginLeft>0.04</MarginLeft>  <MarginRight>0.04</MarginRight>  <MarginBottom>0.06</MarginBottom>  </DeviceInfo>"

                    Dim renderBytes As Byte() = localReport.Render("Image", deviceInfo)
                    If renderBytes IsNot Nothing AndAlso renderBytes.Length > 0 Then
                        ' GDI+ reads the image from its stream while the image lives, so the stream stays open.
                        Return Image.FromStream(New MemoryStream(renderBytes))
                    Else
                        MessageBox.Show("An error occurred (RenderReportToImage): The report bytes are empty.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return Nothing
                    End If
                Else
                    MessageBox.Show("No data found in the report's data source.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return Nothing
                End If
            Else
                MessageBox.Show("No data sources defined for the report.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return Nothing
            End If
        Catch ex As Exception
            ' The inner exception is shown too, because report rendering errors often carry their
            ' detail there.
            Dim innerExceptionMessage As String = If(ex.InnerException IsNot Nothing, ex.InnerException.Message, String.Empty)
            Dim errorMessage As String = $"An error occurred (RenderReportToImage): {ex.Message}" & vbCrLf &
                                     $"Inner Exception: {innerExceptionMessage}"
            MessageBox.Show(errorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same checks as RenderReportToImage, but renders a letter-size page for the receipt.
    ''' </summary>
    Private Function RenderReportToImageFP(localReport As Microsoft.Reporting.WinForms.LocalReport) As Image
        Try
            If localReport.DataSources IsNot Nothing AndAlso localReport.DataSources.Any() Then
                If localReport.DataSources.Cast(Of Microsoft.Reporting.WinForms.ReportDataSource)().Any(Function(ds) ds.Value IsNot Nothing AndAlso ds.Value.Rows.Count > 0) Then
                    ' 8.5 by 11 inches at 300 DPI gives 2550 by 3300 pixels, with quarter-inch
                    ' margins on each side.
                    Dim deviceInfo As String = "<DeviceInfo>  <DpiX>300</DpiX>  <DpiY>300</DpiY>  <OutputFormat>PNG</OutputFormat>  <PageWidth>8.5in</PageWidth>  <PageHeight>11in</PageHeight>  <MarginTop>0.25in</MarginTop>  <MarginLeft>0.25in</MarginLeft>  <MarginRight>0.25in</MarginRight>  <MarginBottom>0.25in</MarginBottom></DeviceInfo>"

                    Dim renderBytes As Byte() = localReport.Render("Image", deviceInfo)
                    If renderBytes IsNot Nothing AndAlso renderBytes.Length > 0 Then
                        ' GDI+ reads the image from its stream while the image lives, so the stream stays open.
                        Return Image.FromStream(New MemoryStream(renderBytes))
                    Else
                        MessageBox.Show("An error occurred (RenderReportToImage): The report bytes are empty.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return Nothing
                    End If
                Else
                    MessageBox.Show("No data found in the report's data source.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return Nothing
                End If
            Else
                MessageBox.Show("No data sources defined for the report.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return Nothing
            End If
        Catch ex As Exception
            Dim innerExceptionMessage As String = If(ex.InnerException IsNot Nothing, ex.InnerException.Message, String.Empty)
            Dim errorMessage As String = $"An error occurred (RenderReportToImage): {ex.Message}" & vbCrLf &
                                     $"Inner Exception: {innerExceptionMessage}"
            MessageBox.Show(errorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Shows the completion label and starts Timer1. Timer1_Tick hides the label on its first tick,
    ''' so it stays visible for one timer interval.
    ''' </summary>
    Private Sub ShowLabelFor3Seconds()
        lblDispComplete.Visible = True
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Stopping the timer makes it fire once for each dispense.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        lblDispComplete.Visible = False
        Timer1.Stop()
    End Sub

    ''' <summary>
    ''' Logs in when focus leaves the box, then clears the yellow focus highlight.
    ''' </summary>
    Private Sub txtLogin_Leave(sender As Object, e As EventArgs) Handles txtLogin.Leave

        ClerkLogin()
        txtLogin.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Checks the typed password through Login. On success it takes the ClerkID from the returned
    ''' text, fills the doctor and patient combos, selects the default doctor, fills the drugs grid
    ''' and disables the login box.
    ''' </summary>
    Private Sub ClerkLogin()

        If LoggedIn Then Exit Sub

        Dim ClerkNameAndID As String = Login(txtLogin.Text)
        ' Login signals a rejected password with the text "False"; the box is cleared and
        ' refocused so the clerk can try again.
        If ClerkNameAndID = "False" Then
            MsgBox("Not a valid password. Try again.", vbOKOnly, "INVALID")
            txtLogin.Text = ""
            txtLogin.Focus()
        Else
            LoggedIn = True
            ' For returned text such as "Name (ClerkID:12)", the parentheses hold "ClerkID:12".
            ' Splitting on ":" and taking the last part gives 12.
            Dim parenthesesContent As String = ExtractValueInParentheses(ClerkNameAndID)
            ' With no parentheses, the extract returns Nothing, Strings.Left gives "", and ClerkID
            ' falls back to 0.
            If Strings.Left(parenthesesContent, 7) = "ClerkID" Then
                Dim parts() As String = parenthesesContent.Split(":")
                Dim lastValue As String = parts(parts.Length - 1)
                ' The text after the last colon must convert with CInt.
                ClerkID = CInt(lastValue)
            Else
                ClerkID = 0
            End If
            lblClerkName.Text = "Logged in as " & ClerkNameAndID

            'DOCS
            FillCombo("SELECT *, LastName || ' ' || FirstName || ' ' || LicCategory AS Doctor FROM Doctors WHERE Active = 1 ORDER BY LastName ASC", cmbDoctors, "ID", "Doctor", False, CommonFunctions.ComboAndListSelectedMode.SelectDefault, Nothing)

            'PATIENTS
            FillCombo("SELECT *, LastName || ' ' || FirstName || ' ' || REPLACE(DOB, '/','-') AS Name FROM Patients ORDER BY LastName ASC", cmbPatients, "PatID", "Name", False, CommonFunctions.ComboAndListSelectedMode.SelectDefault, Nothing)
            ' Leaves no patient preselected after the fill, so the clerk must pick or scan one.
            cmbPatients.SelectedIndex = -1

            ' A result of 0 means no default doctor, and the If below leaves the combo's own
            ' selection.
            Dim DefaultDoctor As Long = CommonFunctions.Lookup("ID", "Doctors", "DefaultDoctor = 1")
            If DefaultDoctor Then cmbDoctors.SelectedValue = DefaultDoctor

            cmbDoctors.Focus()

            'POPULATE DRUGS GRIDVIEW
            FillUpDrugsDGV()

            'disable the login textbox
            txtLogin.Enabled = False

        End If


    End Sub

    'days supply numeric only
    Private Sub txtDaysSupply_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDaysSupply.KeyPress
        ' Allows digits and control characters such as Backspace. Pasted text is not filtered
        ' here, and btnAddToCart parses the text again before use.
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns the text inside the first pair of parentheses. The lazy match stops at the first
    ''' ")", so "a (x) (y)" gives "x". It returns Nothing when there are no parentheses.
    ''' </summary>
    Private Function ExtractValueInParentheses(strInput As String)

        Dim pattern As String = "\((.*?)\)"
        Dim parenMatch As Match = Regex.Match(strInput, pattern)
        If parenMatch.Success Then
            Dim value As String = parenMatch.Groups(1).Value
            Return value
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Whenever an item row is selected, by click or by a scan in txtBarcodeScan_KeyPress, this
    ''' refills the sig and days supply from that row's barcode using the same formula as the scan
    ''' handler.
    ''' </summary>
    Private Sub dgvDrugs_SelectionChanged(sender As Object, e As EventArgs) Handles dgvDrugs.SelectionChanged

        If dgvDrugs.SelectedRows.Count > 0 Then

            Dim selectedRow As DataGridViewRow = dgvDrugs.SelectedRows(0)
            ' Cell 0 holds the Barcode from FillUpDrugsDGV's query.
            Dim barcode As String = selectedRow.Cells(0).Value.ToString()

            Dim packSize As String = Lookup("Size", "Inventory", "Barcode = '" & barcode & "'")

            Dim sig As String = Lookup("DefaultSig", "Inventory", "Barcode = '" & barcode & "'")
            txtSig.Text = Lookup("SigText", "Sigs", "SigCode = '" & sig & "'")
            Dim PerDay As Integer = Lookup("PerDay", "Sigs", "SigCode = '" & sig & "'")
            If PerDay = 0 Then
                txtDaysSupply.Text = ""
            Else
                ' For example, a pack size of 90 at 3 per day shows 30.
                txtDaysSupply.Text = CInt(packSize) / PerDay
            End If


        End If

    End Sub

    ''' <summary>
    ''' The Enter and Leave handlers below paint the focused input yellow and set it back to white
    ''' when focus leaves. For txtLogin, the reset is in txtLogin_Leave.
    ''' </summary>
    Private Sub txtLogin_Enter(sender As Object, e As EventArgs) Handles txtLogin.Enter

        txtLogin.BackColor = Color.Yellow

    End Sub

    ''' <summary>
    ''' The doctor combo is highlighted while it has focus.
    ''' </summary>
    Private Sub cmbDoctors_Enter(sender As Object, e As EventArgs) Handles cmbDoctors.Enter

        cmbDoctors.BackColor = Color.Yellow

    End Sub

    Private Sub cmbDoctors_Leave(sender As Object, e As EventArgs) Handles cmbDoctors.Leave

        cmbDoctors.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' The patient combo is highlighted while it has focus.
    ''' </summary>
    Private Sub cmbPatients_Enter(sender As Object, e As EventArgs) Handles cmbPatients.Enter

        cmbPatients.BackColor = Color.Yellow

    End Sub

    Private Sub cmbPatients_Leave(sender As Object, e As EventArgs) Handles cmbPatients.Leave

        cmbPatients.BackColor = Color.White

    End Sub
    ''' <summary>
    ''' The scan box is highlighted so the clerk can see where a scan will land.
    ''' </summary>
    Private Sub txtBarcodeScan_Enter(sender As Object, e As EventArgs) Handles txtBarcodeScan.Enter

        txtBarcodeScan.BackColor = Color.Yellow

    End Sub

    Private Sub txtBarcodeScan_Leave(sender As Object, e As EventArgs) Handles txtBarcodeScan.Leave

        txtBarcodeScan.BackColor = Color.White

    End Sub
    ''' <summary>
    ''' The sig box is highlighted while it is being edited.
    ''' </summary>
    Private Sub txtSig_Enter(sender As Object, e As EventArgs) Handles txtSig.Enter

        txtSig.BackColor = Color.Yellow

    End Sub

    Private Sub txtSig_Leave(sender As Object, e As EventArgs) Handles txtSig.Leave

        txtSig.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' The days supply box is highlighted while it is being edited.
    ''' </summary>
    Private Sub txtDaysSupply_Enter(sender As Object, e As EventArgs) Handles txtDaysSupply.Enter

        txtDaysSupply.BackColor = Color.Yellow

    End Sub

    Private Sub txtDaysSupply_Leave(sender As Object, e As EventArgs) Handles txtDaysSupply.Leave

        txtDaysSupply.BackColor = Color.White

    End Sub

End Class
