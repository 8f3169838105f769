Imports System.Data.SQLite
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A database made from the shipped Schema.sql in a temporary folder, named in the data folder's
''' DataFilePath.txt for the test's length.
''' </summary>
Public Class TestDb
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "wellaria-test-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly pointer As String = Path.Combine(DataFolder, "DataFilePath.txt")
    Private ReadOnly previous As String

    Public Sub New(Optional createSchema As Boolean = True)
        Directory.CreateDirectory(Folder)
        Directory.CreateDirectory(Path.Combine(DataFolder, "PMPLog"))
        If File.Exists(pointer) Then previous = File.ReadAllText(pointer)
        File.WriteAllText(pointer, DbPath)
        If createSchema Then Exec(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Schema.sql")))
    End Sub

    Public ReadOnly Property DbPath As String
        Get
            Return Path.Combine(Folder, "Wellaria.db")
        End Get
    End Property

    Public Sub Exec(sql As String, ParamArray values() As Object)
        Using connection As New SQLiteConnection(GlobalConnectionString), command As New SQLiteCommand(sql, connection)
            connection.Open()
            For i = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & i, values(i))
            Next
            command.ExecuteNonQuery()
        End Using
    End Sub

    Public Function Value(sql As String) As Object
        Return GetSingleField(sql)
    End Function

    ''' <summary>
    ''' A clinic in the given state with a default doctor (9-character DEA), a clerk with password
    ''' "secret", a patient, a sig and a stocked drug (barcode 111, Qty 5, 30 a pack, 2 a day).
    ''' </summary>
    Public Sub Seed(Optional state As String = "NV")
        Exec("INSERT INTO Clinic (CustID, ClinicName, AddressOne, AddressTwo, City, State, Zip, Phone, NPI, NCPDP, PharmacyLic) VALUES (12, 'Test Clinic', '1 Main St', 'Suite 2', 'Reno', @p0, '89501', '(775) 555-0100', '1234567890', '7654321', 'PL1')", state)
        Exec("INSERT INTO Settings (PrintLabels, PrintReceiptLabel, PrintReceiptFP, LabelPrinter) VALUES (0, 0, 0, 'Wellaria-PDF')")
        Exec("INSERT INTO FTPInfo (BRP_FTP_Server, PMP_FTP_Server, PMP_FTP_Username, PMP_FTP_Password) VALUES ('ftp://127.0.0.1:2121', '127.0.0.1', 'pmpuser', 'pmppass')")
        Exec("INSERT INTO Doctors (ID, FirstName, LastName, LicCategory, DEA, MedicalLicNumber, Active, DefaultDoctor) VALUES (1, 'Gregory', 'House', 'MD', 'AB1234567', 'ML1', 1, 1)")
        Exec("INSERT INTO Clerks (ID, FirstName, LastName, Password) VALUES (7, 'Pat', 'Clerk', 'secret')")
        Exec("INSERT INTO Patients (PatID, PatBarcode, FirstName, LastName, DOB, Gender, AddressOne, AddressTwo, City, State, Zip, Phone) VALUES (3, 'P0003', 'Ann', 'Smith', '1980-01-02', 'F', '2 Elm St', '', 'Reno', 'NV', '89501', '775-555-0199')")
        Exec("INSERT INTO Sigs (SigCode, SigText, PerDay) VALUES ('BID', 'Take one tablet twice a day', 2)")
        Exec("INSERT INTO Inventory (Barcode, ItemCode, Size, GenericName, BrandName, NDC, LotNumber, ExpDate, Manuf, Qty, QtyReceived, OrderNumber, DefaultSig, Schedule) VALUES ('111', 'IT1', '30', 'Amoxicillin 500mg', 'Amoxil', '00001000101', 'LOT111', '2027-12-31', 'Maker', 5, 5, 'INV1', 'BID', 0)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Forms a failed test left open are closed, answering Yes to a cart's question.
        For Each form In Application.OpenForms.Cast(Of Form).ToList()
            Answer(Sub() form.Close(), Click("Yes"))
        Next
        SQLiteConnection.ClearAllPools()
        If previous Is Nothing Then File.Delete(pointer) Else File.WriteAllText(pointer, previous)
        Directory.Delete(Folder, True)
    End Sub
End Class

''' <summary>
''' Walks a path that opens modal dialogs: each dialog is handed, in order, to the next handler,
''' and what each one said is recorded. A dialog with no handler left is cancelled and recorded
''' as UNEXPECTED, so that a test fails instead of hanging; an exception that the forms would
''' show is recorded too.
''' </summary>
Public Module Dialogs

    Public Function Answer(action As Action, ParamArray handlers() As Action(Of Form)) As List(Of String)
        Dim said As New List(Of String)
        Dim failed As Threading.ThreadExceptionEventHandler = Sub(sender, e) said.Add("EXCEPTION: " & e.Exception.ToString())
        AddHandler Application.ThreadException, failed
        Dim handled As New HashSet(Of Form)
        Dim nextHandler As Integer = 0
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       For Each dialog In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible AndAlso Not handled.Contains(f)).ToList()
                                           handled.Add(dialog)
                                           Dim text = TryCast(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(dialog), String)
                                           said.Add(If(text, dialog.Text))
                                           Dim handler As Action(Of Form) = AddressOf Cancel
                                           If nextHandler < handlers.Length Then
                                               handler = handlers(nextHandler)
                                               nextHandler += 1
                                           Else
                                               said.Add("UNEXPECTED")
                                           End If
                                           dialog.BeginInvoke(Sub() handler(dialog))
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        RemoveHandler Application.ThreadException, failed
        Return said
    End Function

    Public Function Click(buttonText As String) As Action(Of Form)
        Return Sub(dialog) dialog.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = buttonText).PerformClick()
    End Function

    Public Function ChooseFolder(folder As String) As Action(Of Form)
        Return Sub(dialog)
                   Dim owner = DirectCast(dialog.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), FolderBrowserDialog)
                   owner.SelectedPath = folder
                   Click("OK")(dialog)
               End Sub
    End Function

    Public Function TypeText(text As String) As Action(Of Form)
        Return Sub(dialog)
                   dialog.Controls.OfType(Of TextBox)().First().Text = text
                   Click("OK")(dialog)
               End Sub
    End Function

    Private Sub Cancel(dialog As Form)
        dialog.Close()
    End Sub

    ''' <summary>
    ''' Types into the grid's first row as a user does: the cell's edit ends, the row's stays open.
    ''' </summary>
    Public Sub TypeInto(grid As DataGridView, column As String, text As String)
        grid.CurrentCell = grid.Rows(0).Cells(column)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        grid.EndEdit()
    End Sub

    ''' <summary>
    ''' Calls a form's private event handler, as its event would.
    ''' </summary>
    Public Sub Raise(form As Form, handler As String, e As EventArgs)
        form.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {form, e})
    End Sub

End Module
