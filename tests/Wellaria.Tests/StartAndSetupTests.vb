Imports System.Data.SQLite

Public Class StartAndSetupTests

    <Fact>
    Public Sub Job01_Start_FreshDatabaseGetsSchemaAndSetupOpensFirst()
        ' No schema is created here, so showing the menu has to build the 11 tables itself.
        ' Because Clinic is empty, Setup opens as the only dialog.
        Using db As New TestDb(createSchema:=False)
            Dim menu As New MainMenu
            Dim said = Answer(Sub() menu.Show(), Sub(f) f.Close())
            Assert.Equal({"Setup"}, said)
            Assert.Equal(11L, db.Value("SELECT COUNT(*) FROM sqlite_master WHERE type = 'table'"))
            menu.Close()

            ' One Clinic row is enough for the menu to open without Setup.
            db.Exec("INSERT INTO Clinic (CustID) VALUES (12)")
            menu = New MainMenu
            Assert.Empty(Answer(Sub() menu.Show()))
            menu.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job01_Start_EachMenuButtonOpensItsScreen()
        Using db As New TestDb()
            db.Seed()
            Dim menu As New MainMenu
            menu.Show()
            Dim opened As New List(Of String)
            Dim lastScreen As Form = Nothing
            ' Records each screen's type name and keeps the form for the disposal check before
            ' closing it.
            Dim record As Action(Of Form) = Sub(f)
                                                opened.Add(f.GetType().Name)
                                                lastScreen = f
                                                f.Close()
                                            End Sub
            ' Each button must open exactly one modal screen. Any second dialog would be recorded
            ' as UNEXPECTED.
            For Each button In {menu.btnDispense, menu.btnReceive, menu.btnPMP, menu.btnReports, menu.btnSettings, menu.btnDataAccess, menu.btnTables, menu.btnLotNumbers}
                Answer(Sub() button.PerformClick(), record)
                ' A closed screen is disposed once its button's click returns.
                Assert.True(lastScreen.IsDisposed, opened.Last())
            Next
            Dim ndc As String = Nothing
            ' The quantity button first asks for an NDC in a text box dialog, then opens
            ' InvQtyEdit with that NDC as PassedValue.
            Answer(Sub() menu.btnInvQty.PerformClick(), TypeText("00001000101"), Sub(f)
                                                                                    ndc = DirectCast(f, InvQtyEdit).PassedValue
                                                                                    record(f)
                                                                                End Sub)
            menu.Close()
            Assert.Equal({"Dispense", "Receive", "PMP", "Reports", "Settings", "DataAccess", "FormTables", "frmLotNumbers", "InvQtyEdit"}, opened)
            Assert.Equal("00001000101", ndc)
        End Using
    End Sub

    <Fact>
    Public Sub Job02_BeginSetup_ClosesSetupAndOpensSettings()
        Using db As New TestDb()
            Dim setup As New Setup
            setup.Show()
            ' Setup's button opens Settings modally. Setup is disposed once it returns.
            Dim said = Answer(Sub() setup.btnOpenSettings.PerformClick(), Sub(f) f.Close())
            Assert.Equal({"Settings"}, said)
            Assert.True(setup.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub Job03_Settings_SavesTheRowsEveryScreenReads()
        Using db As New TestDb()
            Dim settings As New Settings
            settings.Show()
            ' The database has a schema but no rows, so each grid's first row is a new row that
            ' Save must insert.
            TypeInto(settings.dgvClinic, "CustID", "45")
            TypeInto(settings.dgvClinic, "State", "MD")
            TypeInto(settings.dgvSettings, "LabelPrinter", "Wellaria-PDF")
            TypeInto(settings.dgvFTPInfo, "PMP_FTP_Username", "pmpuser")
            settings.btnSave.PerformClick()

            ' Lookup with an empty condition reads the single row.
            Assert.Equal(45L, Lookup("CustID", "Clinic", ""))
            Assert.Equal("MD", Lookup("State", "Clinic", ""))
            Assert.Equal("Wellaria-PDF", Lookup("LabelPrinter", "Settings", ""))
            Assert.Equal("pmpuser", Lookup("PMP_FTP_Username", "FTPInfo", ""))
            ' PrintLabels was never typed, so it comes back as 0.
            Assert.Equal(0L, Lookup("PrintLabels", "Settings", ""))
            ' Two edits to the same Clinic grid still produce only one row.
            Assert.Equal(1L, db.Value("SELECT COUNT(*) FROM Clinic"))
            Dim menu As New MainMenu
            ' With a Clinic row saved, the menu opens without Setup.
            Assert.Empty(Answer(Sub() menu.Show()))
            menu.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Job04_ImportFromOlderVersion_BringsClinicPatientsAndSftpInfoOnly()
        Using db As New TestDb()
            Dim older = Path.Combine(db.Folder, "older.db")
            Using connection As New SQLiteConnection("Data Source=" & older & ";Version=3;"), command = connection.CreateCommand()
                connection.Open()
                ' The older file gets the current schema plus rows in five tables. Only Clinic,
                ' FTPInfo and Patients are expected to come across.
                command.CommandText = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Schema.sql")) &
                    "INSERT INTO Clinic (CustID, ClinicName, State) VALUES (77, 'Old Clinic', 'NV');
                     INSERT INTO FTPInfo (PMP_FTP_Server, PMP_FTP_Username) VALUES ('127.0.0.1', 'olduser');
                     INSERT INTO Patients (FirstName, LastName) VALUES ('A', 'One'), ('B', 'Two');
                     INSERT INTO Inventory (Barcode, Qty) VALUES ('9', 3);
                     INSERT INTO Dispense (Barcode) VALUES ('9');"
                command.ExecuteNonQuery()
            End Using
            SQLiteConnection.ClearAllPools()

            Dim setup As New Setup
            setup.Show()
            ' The handler fills in the path and presses Import. The two OKs answer the count
            ' message and the reminder, in that order.
            Dim said = Answer(Sub() setup.btnOpenImport.PerformClick(),
                              Sub(f)
                                  Dim import = DirectCast(f, ImportUtil)
                                  import.txtDataFile.Text = older
                                  import.btnImport.PerformClick()
                              End Sub, Click("OK"), Click("OK"))

            Assert.Equal({"Import Data", "Imported the clinic info, 2 patients and the SFTP login info.",
                          "You will still need to add at least one Doctor and one Clerk to use."}, said)
            ' A successful import closes Setup.
            Assert.True(setup.IsDisposed)
            Assert.Equal(77L, Lookup("CustID", "Clinic", ""))
            Assert.Equal("olduser", Lookup("PMP_FTP_Username", "FTPInfo", ""))
            Assert.Equal(2L, db.Value("SELECT COUNT(*) FROM Patients"))
            ' Inventory and Dispense rows in the older file are not imported, so both counts stay
            ' 0.
            Assert.Equal(0L, db.Value("SELECT COUNT(*) FROM Inventory"))
            Assert.Equal(0L, db.Value("SELECT COUNT(*) FROM Dispense"))
        End Using
    End Sub

    <Fact>
    Public Sub Job04_ImportFromOlderVersion_BadDataFileIsReportedAndChangesNothing()
        Using db As New TestDb()
            db.Seed()
            Dim import As New ImportUtil
            import.Show()
            ' Nothing is written at this path, so the file has no tables and the import fails at
            ' older.Clinic.
            import.txtDataFile.Text = Path.Combine(db.Folder, "no-tables.db")
            Dim said = Answer(Sub() import.btnImport.PerformClick(), Click("OK"))

            Assert.Equal(1, said.Count)
            Assert.StartsWith("Error: ", said(0))
            Assert.Contains("no such table: older.Clinic", said(0))
            ' After the failure the import screen stays open, and the seeded Clinic and FTPInfo
            ' values are unchanged.
            Assert.False(import.IsDisposed)
            Assert.Equal(12L, Lookup("CustID", "Clinic", ""))
            Assert.Equal("pmpuser", Lookup("PMP_FTP_Username", "FTPInfo", ""))
            import.Close()
        End Using
    End Sub

End Class
