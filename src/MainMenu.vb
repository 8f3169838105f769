Imports System.IO

''' <summary>
''' Each button opens its screen through OpenForm, which shows it modally and disposes it on return,
''' so every click builds a fresh form.
''' </summary>
Public Class MainMenu

    ''' <summary>
    ''' Creates the database named in DataFilePath.txt from Schema.sql when it does not exist yet,
    ''' and opens Setup first while the clinic has no CustID.
    ''' </summary>
    Private Sub MainMenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This is the same trimmed file that GlobalConnectionString reads, so this check and every
        ' later connection point at one database path.
        Dim databasePath As String = ReadTextFromFile(Path.Combine(DataFolder, "DataFilePath.txt"))
        If Not File.Exists(databasePath) Then
            Dim programFolder As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
            ' Opening a connection creates a missing SQLite file, so running Schema.sql here both
            ' makes the database and builds its tables, with 300 seconds allowed.
            ActionQuery(File.ReadAllText(Path.Combine(programFolder, "Schema.sql")), 300)
        End If

        ' Lookup gives Nothing for an empty Clinic table or a NULL CustID, and comparing with =
        ' Nothing is also true for "" or 0, so any of these opens Setup before the menu is used.
        If Lookup("CustID", "Clinic", "") = Nothing Then OpenForm(New Setup)
    End Sub

    Private Sub btnDispense_Click(sender As Object, e As EventArgs) Handles btnDispense.Click
        OpenForm(New Dispense)
    End Sub

    Private Sub btnReceive_Click(sender As Object, e As EventArgs) Handles btnReceive.Click
        OpenForm(New Receive)
    End Sub

    Private Sub btnPMP_Click(sender As Object, e As EventArgs) Handles btnPMP.Click
        OpenForm(New PMP)
    End Sub

    Private Sub btnReports_Click(sender As Object, e As EventArgs) Handles btnReports.Click
        OpenForm(New Reports)
    End Sub

    Private Sub btnSettings_Click(sender As Object, e As EventArgs) Handles btnSettings.Click
        OpenForm(New Settings)
    End Sub

    Private Sub btnDataAccess_Click(sender As Object, e As EventArgs) Handles btnDataAccess.Click
        OpenForm(New DataAccess)
    End Sub

    Private Sub btnTables_Click(sender As Object, e As EventArgs) Handles btnTables.Click
        OpenForm(New FormTables)
    End Sub

    Private Sub btnLotNumbers_Click(sender As Object, e As EventArgs) Handles btnLotNumbers.Click
        OpenForm(New frmLotNumbers)
    End Sub

    Private Sub btnInvQty_Click(sender As Object, e As EventArgs) Handles btnInvQty.Click
        Dim ndc As String = InputBox("Enter the NDC:", "INVENTORY QTY")
        ' InputBox returns "" for Cancel as well as for an empty entry, so both leave without
        ' opening the editor.
        If ndc = "" Then Exit Sub
        OpenForm(New InvQtyEdit With {.PassedValue = ndc})
    End Sub

End Class
