''' <summary>
''' Exports three database reports (dispensing history for a chosen date range, inventory items
''' still in stock, and the full void log) to Excel, and opens a separate printable report form.
''' Each export handler follows the same sequence: show the busy label, build a SQL string, ask
''' CommonFunctions.BrowseFolder for a destination, then pass the query, folder and a timestamped
''' file name to CommonFunctions.ExportDataToExcel. The inventory and void handlers first run the
''' query through GetFirstRow so an empty result stops before the folder prompt. The dispense
''' handler skips that check. lblMsg is hidden again on every exit path.
''' </summary>
Public Class Reports

    Private Sub btnDispenseRpt_Click(sender As Object, e As EventArgs) Handles btnDispenseRpt.Click

        Dim todaysTime As Date = DateTime.Now
        ' The time of day, such as 14:05:09 becoming "140509", is appended to each export name so
        ' repeated exports on the same day get different names.
        Dim ts As String = todaysTime.ToString("HHmmss")

        'QUERY
        Dim sql As String

        ' Stays visible while the query and export run, and every return below hides it again.
        lblMsg.Visible = True


        Dim startDate = DateTimePicker1.Value
        ' The ISO yyyy-MM-dd form is what the SQL BETWEEN compares DispenseDate against, because
        ' text in this form sorts the same way as the dates it represents.
        Dim startD = startDate.ToString("yyyy-MM-dd")
        Dim startDF = startDate.ToString("MM-dd-yyyy")
        Dim endDate = DateTimePicker2.Value
        Dim endD = endDate.ToString("yyyy-MM-dd")
        Dim endDF = endDate.ToString("MM-dd-yyyy")

        ' BETWEEN includes both picked dates. Only completed dispenses are returned, and the inner
        ' joins drop any dispense without a matching doctor, patient, inventory barcode or clerk.
        sql = "SELECT DISTINCT 
                    Dispense.DispenseID, 
                    Dispense.DispenseDate, 
                    Dispense.DispenseTime, 
                    Doctors.LastName || ', ' || Doctors.FirstName || ' ' || Doctors.LicCategory AS Doctor,
                    Clerks.LastName || ', ' || Clerks.FirstName AS DispensingClerk,
                    Patients.LastName || ', ' || Patients.FirstName || ' ' || Patients.DOB AS Patient, 
                    Inventory.BrandName,
                    Inventory.GenericName,
                    'NDC: ' || CAST(Inventory.NDC AS TEXT) AS NDC,
                    'Lot: ' || Inventory.LotNumber AS LotNumber,
                    Inventory.ExpDate,
                    Inventory.Size,
                    Dispense.Sig1,
                    Dispense.RefillNumber || ' of ' || Dispense.TotalRefills AS Refills,
                    Dispense.DaysSupply,
                    Dispense.PMP 
                FROM 
                    Dispense 
                    JOIN Doctors ON Doctors.ID = Dispense.DoctorID
                    JOIN Patients ON Patients.PatID = Dispense.PatientID
                    JOIN Inventory ON Inventory.Barcode = Dispense.Barcode
                    JOIN Clerks ON Clerks.ID = Dispense.ClerkID
                WHERE 
                    Dispense.Completed = 1 AND DispenseDate BETWEEN '" & startD & "' AND '" & endD & "'"


        ' An empty string from BrowseFolder means the user cancelled.
        Dim name = CommonFunctions.BrowseFolder

        If name = "" Then
            'user cancelled 
            lblMsg.Visible = False
            Return
        Else
            ' The exported name carries both range ends plus the time stamp.
            CommonFunctions.ExportDataToExcel(sql, name, "Dispense Report " + startD + " to " + endD + " " + ts)
            lblMsg.Visible = False
            MsgBox("Report exported to " + name + ".", , "EXPORTED")
        End If
    End Sub

    Private Sub btnInventoryRpt_Click(sender As Object, e As EventArgs) Handles btnInventoryRpt.Click

        Dim todaysTime As Date = DateTime.Now
        Dim ts As String = todaysTime.ToString("HHmmss")
        Dim sql As String
        lblMsg.Visible = True

        ' Only items with a positive quantity are listed, so used-up lots are left out.
        sql = "SELECT 
                    'BC:' || Inventory.Barcode as Barcode,
                    Inventory.GenericName,
                    Inventory.BrandName,
                    'NDC: ' || Inventory.NDC AS NDC,
                    'MNDC: ' || Inventory.MNDC AS MNDC,
                    'Lot: ' || Inventory.LotNumber AS LotNumber,
                    Inventory.ExpDate,
                    Inventory.Schedule,
                    Inventory.Manuf,
                    Inventory.Qty,
                    Inventory.OrderNumber,
                    Inventory.DateReceived,
                    Inventory.ReceivingClerk,
                    Inventory.Recalled
                FROM 
                    Inventory
                WHERE 
                    Qty > 0"
        'Check that records existt
        Dim firstRslt As DataRow = CommonFunctions.GetFirstRow(sql)
        ' Nothing means the query returned no rows, so the user gets a message instead of an empty
        ' file and is never asked for a folder.
        If firstRslt Is Nothing Then
            lblMsg.Visible = False
            MsgBox("There are no records in Inventory. You must receive invoices to get inventory.", , "NO RECORDS FOUND")
            Return
        End If

        Dim name = CommonFunctions.BrowseFolder

        If name = "" Then
            'user cancelled
            lblMsg.Visible = False
            Return
        Else
            CommonFunctions.ExportDataToExcel(sql, name, "Inventory Report " & DateTime.Now.ToString("yyyy-MM-dd") & " " & ts)
            lblMsg.Visible = False
            MsgBox("Report exported to " + name + ".", , "EXPORTED")
        End If

    End Sub

    Private Sub btnVoidReport_Click(sender As Object, e As EventArgs) Handles btnVoidReport.Click

        Dim todaysTime As Date = DateTime.Now
        Dim ts As String = todaysTime.ToString("HHmmss")
        Dim sql As String
        lblMsg.Visible = True

        ' There is no WHERE clause, so the whole log is exported. Voids whose clerk, barcode or
        ' patient has no match are dropped by the inner joins.
        sql = "SELECT DISTINCT
                    VoidLog.ID AS VoidID,
                    Clerks.LastName || ', ' || Clerks.FirstName AS Clerk,
                    Patients.LastName || ', ' || Patients.FirstName || ' ' || Patients.DOB AS Patient,
                    Inventory.BrandName AS BrandName,
                    Inventory.GenericName AS GenericName,
                    '_' || Inventory.NDC AS NDC,
                    '_' || Inventory.LotNumber AS LotNumber,
                    Reason,
                    VoidDate
                FROM VoidLog INNER JOIN
                    Clerks ON VoidLog.Clerk = Clerks.ID INNER JOIN
                    Inventory ON VoidLog.DrugBarcode = Inventory.Barcode INNER JOIN
                    Patients ON VoidLog.Patient = Patients.PatID"
        'Check that records exist
        Dim firstRslt As DataRow = CommonFunctions.GetFirstRow(sql)
        ' The same empty-result guard as the inventory report.
        If firstRslt Is Nothing Then
            lblMsg.Visible = False
            MsgBox("There are no records in the Void Log.", , "NO RECORDS FOUND")
            Return
        End If

        Dim name = CommonFunctions.BrowseFolder

        If name = "" Then
            'user cancelled
            lblMsg.Visible = False
            Return
        Else
            ' Unlike the dispense report, the name uses today's date, not a range.
            CommonFunctions.ExportDataToExcel(sql, name, "Void Log " & DateTime.Now.ToString("yyyy-MM-dd") & " " & ts)
            lblMsg.Visible = False
            MsgBox("Report exported to " + name + ".", , "EXPORTED")
        End If
    End Sub

    Private Sub btnInventoryRptPrint_Click(sender As Object, e As EventArgs) Handles btnInventoryRptPrint.Click
        ' A new Form_Report instance is created on every click.
        CommonFunctions.OpenForm(New Form_Report)
    End Sub
End Class
