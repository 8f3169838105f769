Imports System.IO
Imports System.Data.SQLite
Imports System.Diagnostics
Imports System.Globalization
Imports System.Reflection
Imports Wellaria.CommonFunctions
Imports System.Threading

''' <summary>
''' Builds segment-per-line report files (star-separated fields, tilde-terminated lines) from
''' Dispense rows flagged PMP = 1, saves them in the PMPLog folder under DataFolder, and uploads
''' them by running pscp.exe as a child process. btnSubmit_Click checks the data first. It reads the
''' clinic and default-doctor row and then every completed, unsubmitted dispense. It writes a
''' header, one five-line group per dispense and two count lines, and only after a successful upload
''' does it stamp those rows as submitted. ZeroReport sends a fixed placeholder body when nothing is
''' pending, and btnResubmit_Click clears the stamps so rows are sent again. Upload output streams
''' into txtSFTPLog, and FillLists refreshes both grids after load, submit and resubmit.
''' </summary>
Public Class PMP


    ''' <summary>
    ''' Set by PMP_Load to the number of unsubmitted PMP dispenses; the label and the submit button
    ''' caption are based on it.
    ''' </summary>
    Dim intRecordCount As Integer

    Private Sub btnOpenPMPFolder_Click(sender As Object, e As EventArgs) Handles btnOpenPMPFolder.Click
        ' This is the same folder that btnSubmit_Click and ZeroReport write their .dat files into.
        Dim folderPath As String = Path.Combine(DataFolder, "PMPLog")

        If Directory.Exists(folderPath) Then
            Process.Start("explorer.exe", folderPath)
        Else
            MessageBox.Show("Folder does not exist.")
        End If
    End Sub

    Private Sub btnSubmit_Click(sender As Object, e As EventArgs) Handles btnSubmit.Click

        'validate data
        Dim sql As String = "SELECT COUNT(*) AS RecordCount FROM Dispense WHERE PMP_Submitted = 0 AND PMP = 1;"
        ' A count of zero means nothing is pending, so the user is offered a zero report instead
        ' and the normal submit stops here either way.
        Dim intRecordCount As Integer = GetSingleField(sql)
        If intRecordCount = 0 Then
            ' Display a dialog asking for confirmation to continue
            Dim response = MsgBox("No records... Submit Zero Report?", vbYesNo, "SUBMIT ZERO REPORT")
            If intRecordCount = 0 And response = vbYes Then
                ZeroReport()
            End If
            Exit Sub
        End If

        sql = "SELECT ID FROM Doctors WHERE DefaultDoctor = 1;"
        ' The first default doctor's ID is read into the count variable; a result of 0 is treated
        ' as no default doctor and blocks the submit.
        intRecordCount = GetSingleField(sql)
        If intRecordCount = 0 Then
            MsgBox("At least one default doctor is required. Please go to Main Menu > Doctors > Choose a doctor and check 'Default' checkbox.", vbCritical, "DEFAULT DOCTOR REQUIRED")
            Exit Sub
        End If

        ' Clinic is cross-joined with every default doctor, so this yields one row per default
        ' doctor for the header lines.
        Dim sqlStr1 As String = "SELECT 
                                        Clinic.CustID,
                                        Clinic.ClinicName,
                                        Clinic.AddressOne AS ClinicAddressOne,
                                        Clinic.AddressTwo AS ClinicAddressTwo,
                                        Clinic.City AS ClinicCity,
                                        Clinic.State AS ClinicState,
                                        Clinic.Zip AS ClinicZip,
                                        Clinic.Phone AS ClinicPhone,
                                        Clinic.PharmacyLic,
                                        Clinic.NPI,
                                        Clinic.NCPDP,
                                        Doctors.LastName AS DrLastName,
                                        Doctors.FirstName AS DrFirstName,
                                        Doctors.LicCategory,
                                        Doctors.DEA
                                    FROM 
                                        Clinic, Doctors
                                    WHERE 
                                        Doctors.DefaultDoctor = 1"
        Dim sqlStr2 As String = "SELECT DISTINCT 
                                            Dispense.DispenseID,
                                            Dispense.DispenseDate,
                                            Doctors.LastName AS DrLastName,
                                            Doctors.FirstName AS DrFirstName,
                                            Doctors.DEA,
                                            Doctors.MedicalLicNumber,
                                            Doctors.LicCategory,
                                            Inventory.BrandName,
                                            Inventory.GenericName,
                                            Inventory.NDC,
                                            Inventory.Size,
                                            Patients.LastName AS PatLastName,
                                            Patients.FirstName AS PatFirstName,
                                            Patients.DOB,
                                            Patients.Gender,
                                            Patients.AddressOne AS PatAddressOne,
                                            Patients.AddressTwo AS PatAddressTwo,
                                            Patients.City AS PatCity,
                                            Patients.State AS PatState,
                                            Patients.Zip AS PatZip,
                                            Patients.Phone,
                                            Dispense.DaysSupply,
                                            Dispense.RefillNumber,
                                            Dispense.PMP_Submitted,
                                            Dispense.ICD
                                        FROM 
                                            Dispense
                                        INNER JOIN
                                            Doctors ON Dispense.DoctorID = Doctors.ID
                                        INNER JOIN
                                            Patients ON Dispense.PatientID = Patients.PatID
                                        INNER JOIN
                                            Inventory ON Dispense.Barcode = Inventory.Barcode
                                        WHERE
                                            Dispense.PMP = 1 AND Dispense.Completed = 1  AND Dispense.PMP_Submitted = 0;"


        Dim tempStr1 As String = ""
        Dim fileContents1 As String = ""
        Dim fileContents2 As String = ""
        Dim fileContents3 As String = ""
        Dim fileContents4 As String = ""
        Dim fileContents5 As String = ""
        Dim fileContents6 As String = ""
        Dim fileContents7 As String = ""
        Dim fileContents8 As String = ""
        Dim fileContents9 As String = ""
        Dim fileContents10 As String = ""
        Dim intLineCount As Integer = 0
        Dim strReportID As String = ""

        ' T marks a test file and P a production file; the letter goes into the TH header line.
        Dim strTestMode As String = "P"
        If chkTestMode.Checked = True Then
            strTestMode = "T"
        Else
            strTestMode = "P"
        End If


        ' Loop through Clinic Info
        Dim clinicNPI As String = GetSingleField("SELECT NPI FROM Clinic")
        Dim clinicPhone As String = GetSingleField("SELECT Phone FROM Clinic")
        ' Strips formatting so only digits remain, e.g. "(555) 010-0000" becomes "5550100000"; the
        ' same cleaned number is reused in the IS, PHA and PRE lines.
        clinicPhone = Replace(Replace(Replace(Replace(clinicPhone, "-", ""), "(", ""), ")", ""), " ", "")
        Dim repType As String
        Dim state As String = GetSingleField("SELECT State FROM Clinic")
        ' NV and MD clinics get layout 4.2A and every other state gets 4.2B; ZeroReport makes the
        ' same choice, and the PRE line below depends on it.
        If state = "NV" Or state = "MD" Then
            repType = "4.2A"
        Else
            repType = "4.2B"
        End If

        Using connection As New SQLiteConnection(GlobalConnectionString)
            Using clinicCommand As New SQLiteCommand(sqlStr1, connection)
                connection.Open()
                Dim reader As SQLiteDataReader = clinicCommand.ExecuteReader()
                Dim clinicCustID As String = GetSingleField("SELECT CustID FROM Clinic")
                ' The ID is "PHY_" plus CustID, an underscore, then an 8-digit date and 4-digit
                ' time, so two submits in the same minute produce the same ID and file name.
                strReportID = "PHY_" & clinicCustID & "_" & DateTime.Now.ToString("yyyyMMdd", CultureInfo.InvariantCulture) & DateTime.Now.ToString("HHmm")

                ' Loop through records
                While reader.Read()
                    fileContents1 = "TH*" & repType & "*" & strReportID & "*01**" & DateTime.Now.ToString("yyyyMMdd", CultureInfo.InvariantCulture) & "*" & DateTime.Now.ToString("HHmm") & "*" & strTestMode & "**~~" & vbCrLf
                    fileContents2 = "IS*" & clinicPhone & "*" & reader("ClinicName") & "*" & "~" & vbCrLf
                    ' Every column is null-checked, so a missing value leaves an empty field and
                    ' keeps the star positions intact; the doctor appears twice as "Last, First
                    ' Category".
                    fileContents3 = "PHA*" &
                   If(reader.IsDBNull(reader.GetOrdinal("NPI")), "", reader("NPI").ToString()) & "*" &
                   If(reader.IsDBNull(reader.GetOrdinal("NCPDP")), "", reader("NCPDP").ToString()) & "*" &
                   If(reader.IsDBNull(reader.GetOrdinal("DEA")), "", reader("DEA").ToString()) & "*" &
                   If(reader.IsDBNull(reader.GetOrdinal("DrLastName")), "", reader("DrLastName").ToString()) & ", " &
                   If(reader.IsDBNull(reader.GetOrdinal("DrFirstName")), "", reader("DrFirstName").ToString()) & " " &
                   If(reader.IsDBNull(reader.GetOrdinal("LicCategory")), "", reader("LicCategory").ToString()) & "*" &
                   If(reader.IsDBNull(reader.GetOrdinal("ClinicAddressOne")), "", reader("ClinicAddressOne").ToString()) & "*" &
                   If(reader.IsDBNull(reader.GetOrdinal("ClinicAddressTwo")), "", reader("ClinicAddressTwo").ToString()) & "*" &
                   If(reader.IsDBNull(reader.GetOrdinal("ClinicCity")), "", reader("ClinicCity").ToString()) & "*" &
                   If(reader.IsDBNull(reader.GetOrdinal("ClinicState")), "", reader("ClinicState").ToString()) & "*" &
                   If(reader.IsDBNull(reader.GetOrdinal("ClinicZip")), "", reader("ClinicZip").ToString()) & "*" &
                   clinicPhone & "*" &
                   If(reader.IsDBNull(reader.GetOrdinal("DrLastName")), "", reader("DrLastName").ToString()) & ", " &
                   If(reader.IsDBNull(reader.GetOrdinal("DrFirstName")), "", reader("DrFirstName").ToString()) & " " &
                   If(reader.IsDBNull(reader.GetOrdinal("LicCategory")), "", reader("LicCategory").ToString()) & "**" &
                   If(reader.IsDBNull(reader.GetOrdinal("PharmacyLic")), "", reader("PharmacyLic").ToString()) & "~" & vbCrLf
                End While
                reader.Close()
            End Using

            Using dispenseCommand As New SQLiteCommand(sqlStr2, connection)
                ' Every completed, unsubmitted PMP dispense with a matching doctor, patient and
                ' inventory row contributes one group of lines.
                Dim reader2 As SQLiteDataReader = dispenseCommand.ExecuteReader()
                ' Loop through records
                While reader2.Read()

                    ' Format Records variables and build data string
                    Dim thisDispenseDate As DateTime = CDate(reader2("DispenseDate"))
                    ' The dispense date is written three times in the DSP line, always in the
                    ' invariant yyyyMMdd form.
                    Dim formattedDate As String = thisDispenseDate.ToString("yyyyMMdd", CultureInfo.InvariantCulture)
                    Dim repPhone As String = nz(reader2("Phone"))
                    ' Remove "-" and "(" and ")" characters from the patient's phone number
                    repPhone = Replace(Replace(Replace(Replace(repPhone, "-", ""), "(", ""), ")", ""), " ", "")

                    ' Hyphens are removed from DOB, so a value stored as yyyy-MM-dd is written as
                    ' yyyyMMdd.
                    fileContents4 = "PAT**06*****" & reader2("PatLastName") & "*" & reader2("PatFirstName") & "*" & "*" & "*" & "*" & reader2("PatAddressOne") & "*" & reader2("PatAddressTwo") & "*" & reader2("PatCity") & "*" & reader2("PatState") & "*" & reader2("PatZip") & "*" & repPhone & "*" & Replace(nz(reader2("DOB")), "-", "") & "*" & reader2("Gender") & "*01" & "*" & "*" & "*" & "~" & vbCrLf
                    ' Dots are removed from the ICD code, e.g. "A12.3" becomes "A123"; the many
                    ' empty star pairs hold the fixed field positions.
                    fileContents5 = "DSP*00*" & reader2("DispenseID") & "*" & formattedDate & "*0" & "*" & formattedDate & "*" & reader2("RefillNumber") & "*01" & "*" & reader2("NDC") & "*" & reader2("size") & "*" & reader2("DaysSupply") & "*01" & "*01" & "*00" & "*" & "*" & "*01" & "*" & formattedDate & "*" & "*" & "*" & "*" & "*" & "*" & "*" & "*" & Replace(nz(reader2("ICD")), ".", "") & "~" & vbCrLf


                    ' The 4.2B PRE line carries two extra empty fields before the terminator,
                    ' which is the only difference between the two layouts here.
                    If repType = "4.2A" Then
                        fileContents6 = "PRE*" & clinicNPI & "*" & reader2("DEA") & "*" & "*" & "*" & reader2("DrLastName") & "*" & reader2("DrFirstName") & "*" & "*" & clinicPhone & "~" & vbCrLf
                    ElseIf repType = "4.2B" Then
                        fileContents6 = "PRE*" & clinicNPI & "*" & reader2("DEA") & "*" & "*" & "*" & reader2("DrLastName") & "*" & reader2("DrFirstName") & "*" & "*" & clinicPhone & "*" & "*" & "~" & vbCrLf
                    End If


                    fileContents7 = "CDI*1*01*" & reader2("NDC") & "*1" & "*01" & "~" & vbCrLf

                    fileContents8 = "AIR****06**01*" & reader2("PatLastName") & "*" & reader2("PatFirstName") & "*" & "*" & "*98" & "~" & vbCrLf
                    ' Each dispense appends exactly five lines (PAT, DSP, PRE, CDI, AIR), which
                    ' the count below relies on.
                    tempStr1 = tempStr1 & fileContents4 & fileContents5 & fileContents6 & fileContents7 & fileContents8
                    intLineCount = intLineCount + 5

                End While
                reader2.Close()
            End Using
        End Using


        Dim fileName As String = strReportID & ".dat"
        ' For 3 dispenses intLineCount is 15, so TP holds 17 (PHA, the 15 detail lines and TP
        ' itself) and TT holds 20, which is every line in the file including TH, IS and TT.
        fileContents9 = "TP*" & (intLineCount + 2).ToString() & "~" & vbCrLf
        fileContents10 = "TT*" & strReportID & "*" & (intLineCount + 5).ToString() & "~" & vbCrLf

        Dim dataToWrite As String = fileContents1 & fileContents2 & fileContents3 & tempStr1 & fileContents9 & fileContents10
        Dim filePath As String = Path.Combine(DataFolder, "PMPLog", fileName)

        Try
            ' File errors are shown in a message box, not rethrown.
            File.WriteAllText(filePath, dataToWrite)
        Catch ex As Exception
            MessageBox.Show("Error writing data to file: " & ex.Message)
        End Try

        ' SendFileSFTP looks the file up by name inside the same PMPLog folder.
        Dim success As Boolean = SendFileSFTP(fileName)

        If success Then
            ' Stamps the rows with the file name and a yyyy-MM-dd date; ZeroReport parses that
            ' date, and FillLists sorts previous submissions on it as text.
            Dim updateSQL As String = "UPDATE Dispense SET PMP_Submitted = 1 , PMP_FileName = '" & Replace(strReportID, "'", "''") & ".dat', PMP_DateSubmitted = '" & Date.Today.ToString("yyyy-MM-dd") & "'WHERE PMP_Submitted = 0 AND PMP = 1 AND Completed = 1 "
            ActionQuery(updateSQL, 300)
            MsgBox("File sent successfully!", vbInformation)
        Else
            MsgBox("Error sending file. Please check the log for details.", vbCritical)
        End If

        ' Refreshes both grids, so stamped rows move from the unsubmitted list to the
        ' previous-submissions list.
        FillLists()
    End Sub


    Private Sub btnPMPCHLink_Click(sender As Object, e As EventArgs) Handles btnPMPCHLink.Click

        ' MD requires login via MD Gateway. Therefore we direct customers from Maryland to that site.
        '     otherswise, direct all other users (from othe states to PMPCH. 
        '     This web link will change based on state regulations.

        Dim pmpWebAddress As String
        If Lookup("State", "Clinic", "") = "MD" Then
            pmpWebAddress = "https://rxgovmd.oneleap.io"
        Else
            pmpWebAddress = "https://pmpclearinghouse.net/users/sign_in"
        End If

        Process.Start(pmpWebAddress)

    End Sub

    ''' <summary>
    ''' Returns True only when pscp exits with code 0 within the timeout; a missing credentials row,
    ''' a timeout or a nonzero exit code all return False.
    ''' </summary>
    Private Function SendFileSFTP(fileName As String) As Boolean
        Dim exePath As String = DataFolder
        Dim directoryPath As String = Path.Combine(DataFolder, "PMPLog")
        Dim strState As String = GetSingleField("SELECT State FROM Clinic")
        Dim username As String, password As String, host As String
        Dim psCommand As String
        Dim pscpPath As String = Path.Combine(exePath, "pscp.exe")
        Dim fullFilePath As String = Path.Combine(directoryPath, fileName)

        ' Variables to store the data
        ' Load the data into some variables
        Dim row As DataRow = GetFirstRow("SELECT * FROM FTPInfo")
        ' Check if a row was found
        If row IsNot Nothing Then
            ' Access the values in the DataRow object
            username = nz(row("PMP_FTP_Username"))
            password = nz(row("PMP_FTP_Password"))
            host = nz(row("PMP_FTP_Server"))
        Else
            ' Show a message if credentials aren't filled
            MsgBox("SFTP login information missing!", vbCritical, "SFTP FAILURE")
            Return False
        End If


        ' MD uses a fixed port and remote folder; every other state uses pscp's default port and a
        ' remote path built from the username and the clinic state.
        Dim stateAbbrev As String = GetSingleField("SELECT [State] FROM Clinic")

        Dim directoryLine As String
        Dim port As String
        Dim timeoutMilliseconds As Integer

        ' connect through port 22 to sftp to LEAP is port 22
        ' connect to WEBMDOH is port 17730

        If stateAbbrev = "MD" Then
            ' Use the hardcoded directory and ports for "MD"
            directoryLine = "upload"
            port = "17730" ' Use port 17730 for "MD"

            ' Build the PSCP arguments for "MD"
            psCommand = String.Format("-P {0} -sftp -v -l {1} -pw {2} {3} {4}:{5}", port, username, password, fullFilePath, host, directoryLine)
        Else
            ' Use dynamic directory and SFTP protocol for other states
            directoryLine = "/wld-ingest-691648844592/prod/asap/" & username & "/" & strState

            ' Build the PSCP arguments for other states
            psCommand = String.Format("-sftp -v -l {0} -pw {1} {2} {3}:{4}", username, password, fullFilePath, host, directoryLine)

        End If

        ' Now use Process.Start to run PSCP
        Dim sftpProcess As New Process()
        sftpProcess.StartInfo.FileName = pscpPath
        sftpProcess.StartInfo.Arguments = psCommand ' Run PSCP directly, without a command shell
        ' UseShellExecute must be False for the stream redirection on the next lines to work.
        sftpProcess.StartInfo.UseShellExecute = False
        sftpProcess.StartInfo.RedirectStandardOutput = True
        sftpProcess.StartInfo.RedirectStandardError = True
        sftpProcess.StartInfo.RedirectStandardInput = True
        sftpProcess.StartInfo.WindowStyle = ProcessWindowStyle.Minimized


        ' this displays the progress of the file transfer in the LOG
        sftpProcess.EnableRaisingEvents = True

        ' These handlers receive the output lines that BeginOutputReadLine and BeginErrorReadLine
        ' read in the background.
        AddHandler sftpProcess.OutputDataReceived, AddressOf OutputDataReceived
        AddHandler sftpProcess.ErrorDataReceived, AddressOf ErrorDataReceived

        ' Start the process
        sftpProcess.Start()

        ' Begin reading output and error asynchronously
        sftpProcess.BeginOutputReadLine()
        sftpProcess.BeginErrorReadLine()

        ' Answer Return to a host key prompt, which abandons a server whose key is not already trusted
        Using inputWriter As StreamWriter = sftpProcess.StandardInput
            If inputWriter.BaseStream.CanWrite Then
                ' Leaving the Using block closes standard input, so any later prompt from pscp
                ' reads end-of-input instead of waiting.
                inputWriter.WriteLine() ' Return cancels the connection at an unknown or changed key
            End If
        End Using

        ' Set a timeout (e.g., 10000 milliseconds = 10 seconds)
        timeoutMilliseconds = 10000

        ' Wait for the process to exit with a timeout
        If Not sftpProcess.WaitForExit(timeoutMilliseconds) Then
            ' The process did not exit within the specified time
            sftpProcess.Kill() ' Terminate the process
            MsgBox("Process timed out.", vbExclamation, "Timeout")
            Return False
        End If

        ' Check the exit code and handle success or failure
        If sftpProcess.ExitCode = 0 Then
            Return True
        Else
            ' Handle failure
            Return False
        End If
    End Function
    Private Sub OutputDataReceived(sender As Object, e As DataReceivedEventArgs)
        ' Append the output to the txtSFTPLog control
        If e.Data IsNot Nothing Then
            ' The data events fire on a background thread, so the append is marshalled to the UI
            ' thread; e.Data is Nothing when the stream ends, so no line is added then.
            txtSFTPLog.BeginInvoke(Sub()
                                       txtSFTPLog.AppendText(e.Data & vbCrLf)
                                   End Sub)
        End If
    End Sub

    Private Sub ErrorDataReceived(sender As Object, e As DataReceivedEventArgs)
        ' Append the error output to the txtSFTPLog control
        If e.Data IsNot Nothing Then
            ' Same marshalling as OutputDataReceived; error and output lines go into one shared
            ' log box, so they appear in arrival order.
            txtSFTPLog.BeginInvoke(Sub()
                                       txtSFTPLog.AppendText(e.Data & vbCrLf)

                                   End Sub)
        End If
    End Sub


    Private Sub chkShowSFTPLog_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowSFTPLog.CheckedChanged
        ' Show the log of the sftp transmission if checked
        If chkShowSFTPLog.Checked = True Then
            ' Only visibility changes; the handlers keep appending to the box while it is hidden.
            txtSFTPLog.Visible = True
        Else
            txtSFTPLog.Visible = False
        End If
    End Sub

    Private Sub FillLists()
        'Fill list of unsubmitted records
        Dim sql As String = "SELECT DISTINCT 
                                    Dispense.DispenseID,
                                    Dispense.DispenseDate,
                                    Doctors.LastName AS DrLastName,
                                    Doctors.FirstName AS DrFirstName,
                                    Doctors.DEA,
                                    Doctors.MedicalLicNumber,
                                    Doctors.LicCategory,
                                    Inventory.BrandName,
                                    Inventory.GenericName,
                                    Inventory.NDC,
                                    Inventory.Size,
                                    Patients.LastName AS PatLastName,
                                    Patients.FirstName AS PatFirstName,
                                    Patients.DOB,
                                    Patients.Gender,
                                    Patients.AddressOne AS PatAddressOne,
                                    Patients.AddressTwo AS PatAddressTwo,
                                    Patients.City AS PatCity,
                                    Patients.State AS PatState,
                                    Patients.Zip AS PatZip,
                                    Dispense.DaysSupply,
                                    Dispense.RefillNumber,
                                    Dispense.PMP_Submitted,
                                    Dispense.ICD
                                FROM 
                                    Dispense
                                INNER JOIN
                                    Doctors ON Dispense.DoctorID = Doctors.ID
                                INNER JOIN
                                    Patients ON Dispense.PatientID = Patients.PatID
                                INNER JOIN
                                    Inventory ON Dispense.Barcode = Inventory.Barcode
                                WHERE
                                    Dispense.PMP = 1 AND Dispense.Completed = 1 AND Dispense.PMP_Submitted = 0;"

        dgvUnsubmitted.DataSource = GetDataTable(sql)

        'Fill list of previous submissions
        sql = "SELECT DISTINCT Dispense.PMP_FileName, Dispense.PMP_DateSubmitted
                    FROM Dispense
                    WHERE LENGTH(Dispense.PMP_FileName) > 0 
                    ORDER BY Dispense.PMP_DateSubmitted DESC "
        ResizeDGV(dgvPreviousSubmissions, sql)

    End Sub

    Private Sub PMP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillLists()

        'Update record count
        Dim sql As String = "SELECT COUNT(*) AS RecordCount FROM Dispense WHERE PMP_Submitted = 0 AND PMP = 1;"
        ' Each time the form opens, the count is refreshed and test mode is switched off, so
        ' production is the default.
        intRecordCount = GetSingleField(sql)
        lblUnsubmitted.Text = "Unsubmitted Records: " & intRecordCount
        chkTestMode.Checked = False

        'empty record
        If intRecordCount = 0 Then
            btnSubmit.Text = "Submit Zero Report"
        Else
            btnSubmit.Text = "Submit PMP"
        End If
    End Sub

    Private Sub btnResubmit_Click(sender As Object, e As EventArgs) Handles btnResubmit.Click
        Dim response = MsgBox("Are you sure?", vbYesNo, "CONFIRM")
        If response = vbNo Then Exit Sub

        ' Only the first column (the file name) is used; each selected file clears the stamps on
        ' every PMP row sent in it.
        For Each row As DataGridViewRow In dgvPreviousSubmissions.SelectedRows
            If row IsNot Nothing AndAlso Not row.IsNewRow Then
                If row.Cells(0).Value IsNot Nothing Then 'checking specifically for null (first col only since it's enough)
                    Dim strFileName = row.Cells(0).Value.ToString()
                    ' With the submitted flag reset and the file name and date cleared, those rows
                    ' match the unsubmitted filter again and go out in the next regular submit.
                    Dim sql = "UPDATE Dispense
                            SET 
                                PMP_Submitted = '0',
                                PMP_FileName = '',
                                PMP_DateSubmitted = '' 
                            WHERE 
                                PMP = '1' AND 
                                PMP_FileName = '" & Replace(strFileName, "'", "''") & "'"

                    ActionQuery(sql, 300)
                End If
            End If
        Next

        ' At least one row is expected to be pending again, so the caption switches back to the
        ' normal submit.
        btnSubmit.Text = "Submit PMP"
        FillLists()
    End Sub

    Private Sub ZeroReport()
        'Easy to fix the 4.2 file layout (4 fields for zero report)
        'Danger would be the clinic sending both a physical prescription stack and e-prescribing file, and it getting double submitted

        ' With no earlier submission the report covers today alone.
        Dim previousSubmitted As String = GetSingleField("SELECT PMP_DateSubmitted FROM Dispense ORDER BY PMP_DateSubmitted DESC")
        ' Because of the DESC ordering the newest stored date is read first; when it is empty,
        ' yesterday is used, so RecordStart becomes today.
        Dim previousFileDate As Date = If(previousSubmitted = "", Date.Today.AddDays(-1), Date.Parse(previousSubmitted))
        Dim RecordStart As String = previousFileDate.AddDays(1).ToString("yyyyMMdd")
        Dim todayDate As Date = Date.Now
        Dim RecordEnd As String = todayDate.ToString("yyyyMMdd")

        ' yyyyMMdd strings compare in date order, so RecordEnd <= RecordStart means the last
        ' submission was today; if the user continues, the range starts from that submission's
        ' date instead of the day after.
        If previousSubmitted <> "" AndAlso RecordEnd <= RecordStart Then
            Dim Response = MsgBox("You already submitted a PMP report today. No need to submit a Zero Report." &
                              vbNewLine & vbNewLine &
                              "Would you like to send it anyways?", vbYesNo, "NOT REQUIRED")
            If Response = vbNo Then Exit Sub
            RecordStart = previousFileDate.ToString("yyyyMMdd")
        End If

        ' The range is written as #start#-#end#, for example a last submission three days ago
        ' gives a start two days ago and an end of today.
        Dim RecordRangeLine As String = "#" & RecordStart & "#" & "-" & "#" & RecordEnd & "#"

        Dim FileContents10 As String = ""
        Dim strTestMode As String = "P"
        If chkTestMode.Checked = True Then
            strTestMode = "T"
        Else
            strTestMode = "P"
        End If

        Dim FileContents2 As String = ""
        Dim FileContents3 As String = ""
        Dim FileContents4 As String = ""
        Dim FileContents5 As String = ""
        Dim FileContents6 As String = ""
        Dim FileContents7 As String = ""
        Dim FileContents8 As String = ""
        Dim FileContents9 As String = ""
        Dim FileContents1 As String = ""


        Dim clinicCustID As String = GetSingleField("SELECT CustID FROM Clinic")
        Dim ReportID As String = "PHY_" & clinicCustID & "_" & DateTime.Now.ToString("yyyyMMdd", CultureInfo.InvariantCulture) & DateTime.Now.ToString("HHmm")
        Dim clinicPhone As String = GetSingleField("SELECT Phone FROM Clinic")
        clinicPhone = Replace(Replace(Replace(Replace(clinicPhone, "-", ""), "(", ""), ")", ""), " ", "")
        Dim state As String = GetSingleField("SELECT State FROM Clinic")
        Dim repType As String
        ' CA and FL follow the same 4.2B path as the default, so only NV and MD get 4.2A, matching
        ' btnSubmit_Click.
        If state = "CA" Or state = "FL" Then
            repType = "4.2B"
        ElseIf state = "NV" Or state = "MD" Then
            repType = "4.2A"
        Else
            repType = "4.2B"
        End If
        Dim clinicName As String = GetSingleField("SELECT ClinicName FROM Clinic")
        ' Uses the default doctor's DEA if one exists, otherwise the first doctor's; with no
        ' doctors at all the outer query returns no row.
        Dim PrescriberDEA As String = GetSingleField("SELECT CASE 
                                        WHEN EXISTS (SELECT 1 FROM Doctors WHERE DefaultDoctor = 1) 
                                        THEN (SELECT DEA FROM Doctors WHERE DefaultDoctor = 1 LIMIT 1) 
                                        ELSE (SELECT DEA FROM Doctors LIMIT 1) 
                                    END AS DEA
                                FROM Doctors
                                LIMIT 1;")


        ' Storage for file content 

        FileContents1 = "TH*" & repType & "*" & ReportID & "*01**" & DateTime.Now.ToString("yyyyMMdd", CultureInfo.InvariantCulture) & "*" & DateTime.Now.ToString("HHmm") & "00*" & strTestMode & "**~~" & vbCrLf
        FileContents2 = "IS*" & clinicPhone & "*" & clinicName & "*" & RecordRangeLine & "~" & vbCrLf
        FileContents3 = "PHA***" & PrescriberDEA & "~" & vbCrLf
        FileContents4 = "PAT*******REPORT*ZERO************~" & vbCrLf
        FileContents5 = "DSP*****" & RecordEnd & "******~" & vbCrLf
        FileContents6 = "PRE*~" & vbCrLf
        FileContents7 = "CDI*~" & vbCrLf
        FileContents8 = "AIR*~" & vbCrLf
        ' The body is seven lines from PHA through TP, so TP holds 7 and TT holds 10, which is all
        ' lines including TH, IS and TT, as in the regular report.
        FileContents9 = "TP*7~" & vbCrLf
        FileContents10 = "TT*" & ReportID & "*10~"
        ' Construct the final file contents
        Dim dataToWrite As String = FileContents1 & FileContents2 & FileContents3 & FileContents4 & FileContents5 & FileContents6 & FileContents7 & FileContents8 & FileContents9 & FileContents10

        Dim fileName As String = ReportID & ".dat"

        Dim filePath As String = Path.Combine(DataFolder, "PMPLog", fileName)

        Try
            File.WriteAllText(filePath, dataToWrite)
        Catch ex As Exception
            MessageBox.Show("Error writing data to file: " & ex.Message)
        End Try

        ' A zero report changes no Dispense rows, so it does not appear in the
        ' previous-submissions grid even when it is sent.
        Dim success As Boolean = SendFileSFTP(fileName)

        If success Then
            MsgBox("File sent successfully!", vbInformation)
        Else
            MsgBox("Error sending file. Please check the log for details.", vbCritical)
        End If

    End Sub


End Class
