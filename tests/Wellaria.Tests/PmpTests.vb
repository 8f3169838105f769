''' <summary>
''' Drives the PMP form against a seeded TestDb, pressing its buttons through Answer so that each
''' modal message is captured in order. The submit tests then read the newest file in the data
''' folder's PMPLog folder and check its segment lines: header, IS, PAT and the TP and TT trailers.
''' They also compare it byte for byte with the copy that reached the upload folder. Seeded has to
''' run before Opened, because the form fills its grids and labels from the database when it is
''' shown. Each test wraps its database in Using, so Dispose closes any forms left open and puts
''' back the data file pointer.
''' </summary>
Public Class PmpTests

    ''' <summary>
    ''' Non-MD uploads are read from here, with the clinic's state code and a slash added, as in
    ''' WebFolder &amp; "NV/".
    ''' </summary>
    Private Const WebFolder As String = "/wld-ingest-691648844592/prod/asap/pmpuser/"

    ''' <summary>Two completed, unsubmitted PMP dispenses and one submitted on an earlier day.</summary>
    Private Shared Function Seeded(state As String) As TestDb
        Dim db As New TestDb()
        db.Seed(state)
        ' These are today's two completed PMP dispenses: one has an ICD and one has an empty ICD,
        ' with 15 and 10 days' supply.
        db.Exec("INSERT INTO Dispense (DispenseDate, DoctorID, ClerkID, PatientID, Barcode, DaysSupply, PMP, ICD, Completed) VALUES
                 (date('now'), 1, 7, 3, '111', 15, 1, 'J02.9', 1), (date('now'), 1, 7, 3, '111', 10, 1, '', 1)")
        ' This row was submitted three days ago as PHY_OLD.dat. It gives the previous-submissions
        ' grid its one row, and a zero report takes its start date from it.
        db.Exec("INSERT INTO Dispense (DispenseDate, DoctorID, ClerkID, PatientID, Barcode, PMP, ICD, Completed, PMP_Submitted, PMP_FileName, PMP_DateSubmitted) VALUES
                 (date('now', '-3 days'), 1, 7, 3, '111', 1, '', 1, 1, 'PHY_OLD.dat', date('now', '-3 days'))")
        Return db
    End Function

    ''' <summary>
    ''' Show runs the form's load code, which reads the current database. Callers close the form
    ''' before the TestDb is disposed.
    ''' </summary>
    Private Shared Function Opened() As PMP
        Dim pmp As New PMP
        pmp.Show()
        Return pmp
    End Function

    ''' <summary>The newest file in the PMPLog folder.</summary>
    Private Shared Function NewestLogFile() As String
        ' PMPLog is created by TestDb's constructor, but Dispose only deletes the test folder, so
        ' files from earlier tests pile up here. Sorting by last write time makes the file just
        ' written by a submit come first. First throws when the folder is empty, which fails the
        ' test.
        Return New DirectoryInfo(Path.Combine(DataFolder, "PMPLog")).GetFiles().OrderByDescending(Function(f) f.LastWriteTimeUtc).First().FullName
    End Function

    <Fact>
    Public Sub Job15_Lists_UnsubmittedRecordsAndPreviousFiles()
        Using db = Seeded("NV")
            Dim pmp = Opened()
            ' Only the two unsubmitted rows are listed here; the submitted row shows up among the
            ' previous files instead. Because records exist, the button reads Submit PMP rather
            ' than Submit Zero Report.
            Assert.Equal(2, pmp.dgvUnsubmitted.Rows.Count)
            Assert.Equal("PHY_OLD.dat", pmp.dgvPreviousSubmissions.Rows(0).Cells(0).Value)
            Assert.Equal("Unsubmitted Records: 2", pmp.lblUnsubmitted.Text)
            Assert.Equal("Submit PMP", pmp.btnSubmit.Text)
            pmp.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job16_SubmitPmp_SendsTheLoggedFileAndMarksRecordsSubmitted()
        Using db = Seeded("NV")
            ' Blanking phone, DOB and ICD checks that a file is still built when these fields are
            ' missing.
            db.Exec("UPDATE Patients SET Phone = NULL, DOB = NULL")
            db.Exec("UPDATE Dispense SET ICD = NULL")
            ' This dispense is not completed, so it must stay out of the file and remain
            ' unsubmitted.
            db.Exec("INSERT INTO Dispense (DispenseDate, DoctorID, ClerkID, PatientID, Barcode, PMP, Completed) VALUES (date('now'), 1, 7, 3, '111', 1, 0)")
            Dim pmp = Opened()
            ' Exactly one message is expected. Any further dialog would be cancelled and recorded
            ' as UNEXPECTED, and the equality would fail.
            Assert.Equal({"File sent successfully!"}, Answer(Sub() pmp.btnSubmit.PerformClick(), Click("OK")))
            Dim logged = NewestLogFile()
            Dim fileName = Path.GetFileName(logged)
            Assert.Equal(File.ReadAllText(logged), File.ReadAllText(WebFolder & "NV/" & fileName))

            Dim lines = File.ReadAllLines(logged)
            ' The 12 here is the seeded clinic's CustID. The *P** further along belongs to a run
            ' with test mode off, whereas test mode gives *T**.
            Assert.StartsWith("TH*4.2A*PHY_12_", lines(0))
            Assert.Contains("*P**~~", lines(0))
            ' The file has 15 lines, and TT's last field repeats that count, so lines(14) ends in
            ' *15~. TP carries CustID 12.
            Assert.Equal(15, lines.Length)
            Assert.Equal("TP*12~", lines(13))
            Assert.Equal("TT*" & Path.GetFileNameWithoutExtension(fileName) & "*15~", lines(14))
            ' Only the two completed rows take the new file name and today's local date. The old
            ' row keeps PHY_OLD.dat.
            Assert.Equal(2L, db.Value("SELECT COUNT(*) FROM Dispense WHERE PMP_Submitted = 1 AND PMP_FileName = '" & fileName & "' AND PMP_DateSubmitted = date('now', 'localtime')"))
            ' Value returns the first field, and only one row has Completed = 0.
            Assert.Equal(0L, db.Value("SELECT PMP_Submitted FROM Dispense WHERE Completed = 0"))
            Assert.Equal(0, pmp.dgvUnsubmitted.Rows.Count)
            pmp.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job16_SubmitPmp_MarylandGoesToUploadOnPort17730AndOtherStatesUse42B()
        ' An MD clinic still gets a 4.2A header, but its file lands in /home/pmpuser/upload
        ' instead of the state folder.
        Using db = Seeded("MD")
            Dim pmp = Opened()
            Answer(Sub() pmp.btnSubmit.PerformClick(), Click("OK"))
            Dim logged = NewestLogFile()
            Assert.StartsWith("TH*4.2A*", File.ReadAllLines(logged)(0))
            Assert.Equal(File.ReadAllText(logged), File.ReadAllText(Path.Combine("/home/pmpuser/upload", Path.GetFileName(logged))))
            pmp.Close()
        End Using
        ' A CA clinic with test mode checked gets a 4.2B header and T in place of P.
        Using db = Seeded("CA")
            Dim pmp = Opened()
            pmp.chkTestMode.Checked = True
            Answer(Sub() pmp.btnSubmit.PerformClick(), Click("OK"))
            Dim header = File.ReadAllLines(NewestLogFile())(0)
            Assert.StartsWith("TH*4.2B*", header)
            Assert.Contains("*T**~~", header)
            pmp.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job16_SubmitPmp_ReportsNoDefaultDoctorMissingSftpInfoAndAFailedSend()
        Using db = Seeded("NV")
            db.Exec("UPDATE Doctors SET DefaultDoctor = 0")
            Dim pmp = Opened()
            ' Single also checks that nothing else was shown before the submit stopped.
            Assert.StartsWith("At least one default doctor is required.", Answer(Sub() pmp.btnSubmit.PerformClick(), Click("OK")).Single())
            db.Exec("UPDATE Doctors SET DefaultDoctor = 1")
            db.Exec("DELETE FROM FTPInfo")
            ' With no FTPInfo row, two messages come in this order, each answered OK.
            Assert.Equal({"SFTP login information missing!", "Error sending file. Please check the log for details."},
                         Answer(Sub() pmp.btnSubmit.PerformClick(), Click("OK"), Click("OK")))
            db.Exec("INSERT INTO FTPInfo (PMP_FTP_Server, PMP_FTP_Username, PMP_FTP_Password) VALUES ('127.0.0.1', 'pmpuser', 'wrong')")
            Assert.Equal({"Error sending file. Please check the log for details."}, Answer(Sub() pmp.btnSubmit.PerformClick(), Click("OK")))
            ' A server whose key PuTTY's cache does not hold (an empty cache folder) is refused.
            db.Exec("UPDATE FTPInfo SET PMP_FTP_Password = 'pmppass'")
            ' Pointing PUTTYDIR at the test's empty folder leaves no cached host keys. The
            ' variable is reset before asserting, so a failed assertion cannot leave it set for
            ' later tests.
            Environment.SetEnvironmentVariable("PUTTYDIR", db.Folder)
            Dim untrusted = Answer(Sub() pmp.btnSubmit.PerformClick(), Click("OK"))
            Environment.SetEnvironmentVariable("PUTTYDIR", Nothing)
            Assert.Equal({"Error sending file. Please check the log for details."}, untrusted)
            ' None of the failed sends marked a record. Only today's two completed rows are
            ' unsubmitted, because the old row was already submitted.
            Assert.Equal(2L, db.Value("SELECT COUNT(*) FROM Dispense WHERE PMP_Submitted = 0"))
            pmp.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job17_ZeroReport_AsksThenWritesAndSendsIt()
        Using db = Seeded("NV")
            ' Once every row is submitted, nothing is left to send, so the button switches to the
            ' zero report.
            db.Exec("UPDATE Dispense SET PMP_Submitted = 1, PMP_FileName = 'PHY_OLD.dat', PMP_DateSubmitted = date('now', '-3 days')")
            Dim pmp = Opened()
            Assert.Equal("Submit Zero Report", pmp.btnSubmit.Text)
            ' Yes confirms the zero report and OK closes the success message.
            Assert.Equal({"No records... Submit Zero Report?", "File sent successfully!"},
                         Answer(Sub() pmp.btnSubmit.PerformClick(), Click("Yes"), Click("OK")))
            Dim logged = NewestLogFile()
            Dim lines = File.ReadAllLines(logged)
            Assert.Equal("PAT*******REPORT*ZERO************~", lines(3))
            ' The phone (775) 555-0100 appears with its punctuation stripped. The range starts the
            ' day after the last submission: with the last one three days ago, it runs from two
            ' days ago up to today.
            Assert.Equal("IS*7755550100*Test Clinic*#" & Date.Today.AddDays(-2).ToString("yyyyMMdd") & "#-#" & Date.Today.ToString("yyyyMMdd") & "#~", lines(1))
            Assert.Equal(File.ReadAllText(logged), File.ReadAllText(WebFolder & "NV/" & Path.GetFileName(logged)))

            ' A clinic that has never submitted reports today alone.
            db.Exec("DELETE FROM Dispense")
            Answer(Sub() pmp.btnSubmit.PerformClick(), Click("Yes"), Click("OK"))
            Dim today = Date.Today.ToString("yyyyMMdd")
            ' With no Dispense rows there is no earlier submission, so both ends of the range are
            ' today.
            Assert.Equal("IS*7755550100*Test Clinic*#" & today & "#-#" & today & "#~", File.ReadAllLines(NewestLogFile())(1))
            pmp.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job18_Resubmit_MarksTheSelectedFilesRecordsUnsubmitted()
        Using db = Seeded("NV")
            Dim pmp = Opened()
            pmp.dgvPreviousSubmissions.Rows(0).Selected = True
            ' Resubmit acts on the selected PHY_OLD.dat row, and Yes confirms the question.
            Assert.Equal({"Are you sure?"}, Answer(Sub() pmp.btnResubmit.PerformClick(), Click("Yes")))
            ' The old row joins today's two rows as unsubmitted, so it leaves the previous list
            ' and the unsubmitted grid grows to three.
            Assert.Equal(3L, db.Value("SELECT COUNT(*) FROM Dispense WHERE PMP_Submitted = 0"))
            Assert.Equal(0, pmp.dgvPreviousSubmissions.Rows.Count)
            Assert.Equal(3, pmp.dgvUnsubmitted.Rows.Count)
            pmp.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job19_PmpFolderWebsiteAndSftpLog()
        Using db = Seeded("NV")
            Dim pmp = Opened()
            ' Empty means neither button raised a modal dialog or a thread exception. Exceptions
            ' are recorded by Answer too.
            Assert.Empty(Answer(Sub() pmp.btnOpenPMPFolder.PerformClick()))
            Assert.Empty(Answer(Sub() pmp.btnPMPCHLink.PerformClick()))
            db.Exec("UPDATE Clinic SET State = 'MD'")
            ' Changing the clinic's state to MD before the second click is read by the link
            ' button; it must also show nothing.
            Assert.Empty(Answer(Sub() pmp.btnPMPCHLink.PerformClick()))
            pmp.chkShowSFTPLog.Checked = True
            Assert.True(pmp.txtSFTPLog.Visible)
            pmp.chkShowSFTPLog.Checked = False
            Assert.False(pmp.txtSFTPLog.Visible)
            pmp.Close()
        End Using
    End Sub

End Class
