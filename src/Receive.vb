' Receives a supplier invoice into the Inventory table. An operator logs in, enters an invoice
' number and presses Receive. The handler rejects empty or already-received invoices, then
' downloads an HTML invoice (unless the local option is checked). It parses the file's table rows
' into InvoiceTemp, copies those rows into Inventory stamped with the order number, date and
' clerk, and fills in schedules and default sigs. The two grids are then refreshed: the invoice
' list on the left drives the item list, which always shows the first selected invoice row.
Imports System.Data.SQLite
Imports System.IO
Imports HtmlAgilityPack


Public Class Receive

    ''' <summary>
    ''' Enter or Tab validates the login here. The KeyDown handler also turns Enter into a Tab,
    ''' which moves focus and so runs txtLogin_Leave as well.
    ''' </summary>
    Private Sub txtLogin_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLogin.KeyPress
        'trigger button on pressing 'enter'
        If e.KeyChar = Convert.ToChar(Keys.Return) Or
        e.KeyChar = Convert.ToChar(Keys.Tab) Then
            Login(txtLogin.Text)
            lblFormStatus.Text = "Ready"
        End If

    End Sub

    ''' <summary>
    ''' Each step that fails shows a message and exits, leaving InvoiceTemp and Inventory untouched.
    ''' A parse error inside ImportHtmlDataToSQLite is not caught here and propagates out of this
    ''' handler.
    ''' </summary>
    Private Sub btnReceive_Click(sender As Object, e As EventArgs) Handles btnReceive.Click
        Dim FTPServer$ = ""
        Dim InvoiceDB$ = ""
        Dim LocalFile$ = ""
        Dim User$ = ""
        Dim Pwd$ = ""
        Dim ClinicCustNo$ = ""

        ' An empty invoice number would build a file name from the customer number alone, so it is
        ' refused up front.
        If txtInvoice.Text = "" Then
            MsgBox("Please enter an invoice number.", vbOKOnly, "ENTER INVOICE")
            txtInvoice.Focus()
            Exit Sub
        End If

        'Record already exists?
        Dim ObjMatch As Object = Lookup("OrderNumber", "Inventory", "OrderNumber = '" & txtInvoice.Text.Replace("'", "''") & "'")
        ' Lookup may return Nothing or DBNull when no row matches, so both are treated as "not
        ' received yet"; any other value means the order number is already in Inventory.
        If ObjMatch IsNot Nothing AndAlso Not DBNull.Value.Equals(ObjMatch) Then
            MsgBox("Invoice " & txtInvoice.Text & " already received.", vbOKOnly, "DUPLICATE")
            txtInvoice.Focus()
            Exit Sub
        End If

        lblFormStatus.Text &= vbCr & "Downloading..."
        ClinicCustNo$ = Lookup("CustID", "Clinic", "")
        ' Pads a two-character customer ID to three, e.g. "42" becomes "042". IDs of any other
        ' length are used as they are.
        If Len(ClinicCustNo$) = 2 Then ClinicCustNo = "0" & ClinicCustNo

        'Read FTP server address from DB
        FTPServer$ = Lookup("BRP_FTP_Server", "FTPInfo", "")

        ' The remote and local file name is customer number plus invoice number, e.g. "042" and
        ' "12345" give "04212345.htm".
        InvoiceDB$ = ClinicCustNo$ & txtInvoice.Text & ".htm"

        LocalFile$ = Path.Combine(DataFolder, "Orders", InvoiceDB$)
        User$ = "anonymous"

        'Download daily invoice
        Dim FilePath As String = Path.Combine(DataFolder, "Orders", InvoiceDB$)
        ' The path read from this text file is the database that ImportHtmlDataToSQLite opens, not
        ' a folder.
        Dim DataFilePath As String = CommonFunctions.ReadTextFromFile(Path.Combine(DataFolder, "DataFilePath.txt"))

        Dim Msg$
        ' When receiving from a local file, the download is skipped, so the file must already be
        ' at FilePath in the data folder's Orders folder.
        If chkLocal.Checked = False Then
            ' Any return value other than the exact string "OK" is treated as an error text and
            ' shown to the user.
            Msg$ = DownloadFileFromFTP(FTPServer$, InvoiceDB$, FilePath, User$, Pwd$)
            If Msg = "OK" Then
                lblFormStatus.Text &= vbCr & "File download success!"
            Else
                lblFormStatus.Text &= vbCr & "File download FAILED!"
                MsgBox(Msg, vbCritical, "DOWNLOAD FAILURE")
                Exit Sub
            End If
        End If

        'Does the datafile exist on the local machine?
        If Not File.Exists(FilePath) Then
            lblFormStatus.Text &= vbCr & "File download FAILED!"
            MsgBox("File does not exist on local machine. Download failed.", vbCritical, "DOWNLOAD FAILURE")
            Exit Sub
        End If

        ' The INSERT below copies every row of InvoiceTemp with no filter, so the table is emptied
        ' first. Otherwise rows from an earlier invoice would be received again under this order
        ' number.
        Dim DBRec$ = "DELETE From InvoiceTemp"
        ActionQuery(DBRec$, 300)

        'Import data from file to SQLite DB
        lblFormStatus.Text &= vbCr & "Importing Data from file..."
        ImportHtmlDataToSQLite(FilePath, DataFilePath)
        lblFormStatus.Text &= vbCr & "Data import success!"

        'Add data to Inventory table
        lblFormStatus.Text &= vbCr & "Processing invoice..."
        ' Login is called again to get the display string. The clerk name is the part before the
        ' first "(", trimmed, e.g. "Name (Title)" becomes "Name"; without a parenthesis the whole
        ' string is used.
        Dim LoginString$ = Login(txtLogin.Text)
        Dim PharmName$
        Dim ParenIndex As Integer = LoginString.IndexOf("(")

        If ParenIndex >= 0 Then
            PharmName = LoginString.Substring(0, ParenIndex).Trim()
        Else
            PharmName = LoginString
        End If
        Dim ReceivedDate$ = Date.Today.ToString("yyyy-MM-dd")
        ' Qty is written to both Qty and QtyReceived, so on-hand stock starts equal to the amount
        ' received. The invoice number and clerk have their quotes doubled because they are
        ' concatenated into the SQL.
        DBRec = "INSERT INTO Inventory (Barcode, ItemCode, Size, GenericName, BrandName, NDC, MNDC, LotNumber, ExpDate, Manuf, Qty, QtyReceived, OrderNumber, DateReceived, ReceivingClerk, Recalled) SELECT Barcode, Item, Size, Generic, Brand, OurNDC, ManufNDC, OurLot, ExpDate,Manuf, Qty, Qty, '" & txtInvoice.Text.Replace("'", "''") & "', '" & ReceivedDate$ & "', '" & PharmName$.Replace("'", "''") & "', 0 FROM InvoiceTemp"
        ActionQuery(DBRec, 300)
        'Set schedule from generic name
        DBRec = "UPDATE Inventory Set Schedule = CASE WHEN Schedule IS NULL OR Schedule = 0 THEN CASE WHEN CHARINDEX('(CII)', GenericName) > 0 THEN 2 WHEN CHARINDEX('(CIII)', GenericName) > 0 THEN 3 WHEN CHARINDEX('(CIV)', GenericName) > 0 THEN 4 WHEN CHARINDEX('(CV)', GenericName) > 0 THEN 5 ELSE Schedule END ELSE Schedule END;"

        ' The schedule UPDATE has no order-number filter, so it touches every Inventory row whose
        ' Schedule is NULL or 0, not only this invoice. '(CII)' is tested first, but it cannot
        ' match '(CIII)' because of the closing parenthesis.
        ActionQuery(DBRec, 300)
        lblFormStatus.Text &= vbCr & "Invoice received."

        'Add default sig codes
        UpdateSigCodeForNewInventoryItems()
        'Update Invoice DGV
        RefreshInvoiceDGV()
        'Select current invoice
        SelectRecordInDataGridView()
        'Update items dgv
        RefreshItemsDGV()


    End Sub

    ''' <summary>
    ''' Opens its own connection to databasePath instead of the shared one, so the InvoiceTemp
    ''' written here lives in whichever database the data-file path names.
    ''' </summary>
    Public Sub ImportHtmlDataToSQLite(htmlFilePath As String, databasePath As String)
        ' Load the HTML document
        Dim doc As New HtmlDocument()
        doc.Load(htmlFilePath)

        ' Establish SQLite database connection
        Dim connectionString As String = $"Data Source={databasePath};Version=3;"
        Dim connection As New SQLiteConnection(connectionString)
        connection.Open()

        ' Select nodes from the HTML document (adjust this based on your HTML structure)
        Dim nodes As HtmlNodeCollection = doc.DocumentNode.SelectNodes("//body/table/tbody/tr")
        If nodes IsNot Nothing Then
            ' SQL statement to insert data into the InvoiceTemp table
            Dim insertSql As String = "INSERT INTO InvoiceTemp (
            BarCode, Item, Size, OurLot, LineNumber, OrderNumber, Qty, OurNDC, ManufNDC, ManufLot, Manuf, Generic, Brand, ExpDate, Box, CustNO, CustName
            ) VALUES (
                @BarCode, @Item, @Size, @OurLot, @LineNumber, @OrderNumber, @Qty, @OurNDC, @ManufNDC, @ManufLot, @Manuf, @Generic, @Brand, @ExpDate, @Box, @CustNO, @CustName
            )"

            ' One command is reused for every row, with parameter values filled from that row's
            ' cells.
            Dim command As New SQLiteCommand(insertSql, connection)

            ' Iterate through each row
            For Each node As HtmlNode In nodes
                ' Extract columns from each row (adjust index or logic based on your HTML structure)
                Dim columns As HtmlNodeCollection = node.SelectNodes("td")
                ' Rows with fewer than 17 td cells are skipped, such as header rows built from th
                ' cells. The cell order is fixed: cell 0 is the barcode and cell 16 is the
                ' customer name.
                If columns IsNot Nothing AndAlso columns.Count >= 17 Then
                    command.Parameters.AddWithValue("@BarCode", columns(0).InnerText)
                    command.Parameters.AddWithValue("@Item", columns(1).InnerText)
                    command.Parameters.AddWithValue("@Size", columns(2).InnerText)
                    command.Parameters.AddWithValue("@OurLot", columns(3).InnerText)
                    ' Integer.Parse throws on empty or non-numeric text in cells 4, 6, 14 or 15,
                    ' which ends the import at that row. Rows inserted before it stay in
                    ' InvoiceTemp.
                    command.Parameters.AddWithValue("@LineNumber", Integer.Parse(columns(4).InnerText))
                    command.Parameters.AddWithValue("@OrderNumber", columns(5).InnerText)
                    command.Parameters.AddWithValue("@Qty", Integer.Parse(columns(6).InnerText))
                    command.Parameters.AddWithValue("@OurNDC", columns(7).InnerText)
                    command.Parameters.AddWithValue("@ManufNDC", columns(8).InnerText)
                    command.Parameters.AddWithValue("@ManufLot", columns(9).InnerText)
                    command.Parameters.AddWithValue("@Manuf", columns(10).InnerText)
                    command.Parameters.AddWithValue("@Generic", columns(11).InnerText)
                    command.Parameters.AddWithValue("@Brand", columns(12).InnerText)
                    Dim expDateString As String = columns(13).InnerText
                    ' The expiry date is stored in the form ConvertToISO8601 returns, so the text
                    ' columns hold a sortable date.
                    Dim expDateISO8601 As String = ConvertToISO8601(expDateString)
                    command.Parameters.AddWithValue("@ExpDate", expDateISO8601)
                    command.Parameters.AddWithValue("@Box", Integer.Parse(columns(14).InnerText))
                    command.Parameters.AddWithValue("@CustNO", Integer.Parse(columns(15).InnerText))
                    command.Parameters.AddWithValue("@CustName", columns(16).InnerText)

                    ' Execute the command for each insertion
                    command.ExecuteNonQuery()
                End If
            Next
        End If

        ' Close the database connection
        connection.Close()
    End Sub

    Private Sub txtLogin_Enter(sender As Object, e As EventArgs) Handles txtLogin.Enter
        lblFormStatus.Text = "Ready."
    End Sub

    Private Sub txtInvoice_Enter(sender As Object, e As EventArgs) Handles txtInvoice.Enter
        lblFormStatus.Text = "Ready."
    End Sub
    ''' <summary>
    ''' The list holds one line per distinct order number, clerk and date combination, newest order
    ''' number first (string order for a text column).
    ''' </summary>
    Private Sub RefreshInvoiceDGV()
        '--populate existing invoice numbers
        Dim strSQL$ = ""
        strSQL = "SELECT DISTINCT Inventory.OrderNumber, Inventory.ReceivingClerk AS ReceivedBy, Inventory.DateReceived 
                    FROM Inventory 
                    ORDER BY Inventory.OrderNumber DESC"
        ResizeDGV(dgvRecInvoices, strSQL$)

        'upate items dgv
        RefreshItemsDGV()

    End Sub

    Private Sub Receive_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshInvoiceDGV()
    End Sub

    Private Sub dgvRecInvoices_Click(sender As Object, e As EventArgs) Handles dgvRecInvoices.Click
        RefreshItemsDGV()
    End Sub

    ''' <summary>
    ''' Uses only the first selected row and its first cell, which RefreshInvoiceDGV fills with
    ''' OrderNumber.
    ''' </summary>
    Private Sub RefreshItemsDGV()
        ' Check if a row is selected
        If dgvRecInvoices.SelectedRows.Count > 0 Then
            Dim strSQL$
            Dim xInvoiceNumber As Object = dgvRecInvoices.SelectedRows(0).Cells(0).Value
            strSQL$ = "SELECT Barcode, 
                         GenericName,
                         Size,
                         NDC,
                         LotNumber AS Lot,
                         ExpDate,
                         QtyReceived AS QtyRec,
                         Qty AS QtyOnHand
                    FROM Inventory
                    WHERE OrderNumber = '" & Convert.ToString(xInvoiceNumber).Replace("'", "''") & "'"

            ResizeDGV(dgvItems, strSQL)
        Else
            ' If no row is selected, clear the items DGV
            dgvItems.DataSource = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Matches the invoice text exactly against column 0 and stops at the first hit. Setting
    ''' CurrentCell scrolls the grid to the row before it is selected.
    ''' </summary>
    Private Sub SelectRecordInDataGridView()
        Dim searchTerm As String = txtInvoice.Text ' Assuming you have a TextBox for user input

        ' Exit if search term is empty
        If Len(searchTerm) = 0 Then Exit Sub

        ' Find the row index that contains the search term in a specific column (e.g., column index 0)
        Dim foundRowIndex As Integer = -1
        For i As Integer = 0 To dgvRecInvoices.Rows.Count - 1
            If dgvRecInvoices.Rows(i).Cells(0).Value.ToString() = searchTerm Then
                foundRowIndex = i
                Exit For
            End If
        Next

        ' Check if a row containing the search term was found
        If foundRowIndex <> -1 Then
            ' Scroll to the found row
            dgvRecInvoices.CurrentCell = dgvRecInvoices.Rows(foundRowIndex).Cells(0)

            ' Select the row
            dgvRecInvoices.Rows(foundRowIndex).Selected = True
        Else
            MessageBox.Show("Record not found in the DataGridView.", "Search Result", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub txtLogin_Leave(sender As Object, e As EventArgs) Handles txtLogin.Leave
        Dim strTemp$ = Login(txtLogin.Text)
        ' An empty result or the literal "False" counts as a failed login. The box is cleared and
        ' refocused, so the invoice field and Receive button stay disabled.
        If Len(strTemp) = 0 Or strTemp = "False" Then
            txtLogin.Text = ""
            txtLogin.Focus()
        Else
            txtInvoice.Enabled = True
            lblLoggedInAs.Text = strTemp
            btnReceive.Enabled = True
            txtInvoice.Focus()
        End If
    End Sub

    Private Sub txtLogin_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLogin.KeyDown
        ' Keys.Return and Keys.Enter are the same key value, so either test catches the Enter key.
        If e.KeyData = Keys.Return Or e.KeyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    ''' <summary>
    ''' Copies a known default sig onto the items of the invoice just received. Errors are shown in
    ''' a message box and not rethrown, so btnReceive_Click goes on to refresh the grids.
    ''' </summary>
    Public Sub UpdateSigCodeForNewInventoryItems()
        Try
            Using connection As New SQLiteConnection(CommonFunctions.GlobalConnectionString)
                connection.Open()

                ' Get distinct item codes for the specific order number
                Dim query As String = "SELECT DISTINCT ItemCode FROM Inventory WHERE OrderNumber = @OrderNumber"
                Dim selectCommand As New SQLiteCommand(query, connection)
                ' The order number is read from the textbox, so this must run while txtInvoice
                ' still holds the received invoice.
                selectCommand.Parameters.AddWithValue("@OrderNumber", txtInvoice.Text)
                Dim reader As SQLiteDataReader = selectCommand.ExecuteReader()

                While reader.Read()
                    Dim itemCode As String = reader("ItemCode").ToString()

                    ' Lookup the DefaultSig for this ItemCode
                    Dim lookupQuery As String = "SELECT DefaultSig FROM Inventory WHERE ItemCode = @ItemCode AND DefaultSig IS NOT NULL LIMIT 1"
                    Dim lookupCommand As New SQLiteCommand(lookupQuery, connection)
                    lookupCommand.Parameters.AddWithValue("@ItemCode", itemCode)
                    Dim defaultSig As Object = lookupCommand.ExecuteScalar()

                    If defaultSig IsNot Nothing Then
                        Dim sigCode As String = defaultSig.ToString()

                        ' Update the inventory for the specific item code
                        Dim updateQuery As String = "UPDATE Inventory SET DefaultSig = @SigCode WHERE ItemCode = @ItemCode"
                        Dim updateCommand As New SQLiteCommand(updateQuery, connection)
                        updateCommand.Parameters.AddWithValue("@SigCode", sigCode)
                        updateCommand.Parameters.AddWithValue("@ItemCode", itemCode)
                        updateCommand.ExecuteNonQuery()
                    End If
                End While

                reader.Close()
            End Using
        Catch ex As Exception
            MessageBox.Show("Error updating SigCode: " & ex.Message, "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
