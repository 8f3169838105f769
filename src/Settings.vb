Imports System.Data.SQLite

''' <summary>
''' Shows and saves the one row of Clinic, Settings and FTPInfo that every other screen reads.
''' </summary>
Public Class Settings

    Private ReadOnly adapters As New Dictionary(Of DataGridView, SQLiteDataAdapter)

    Private Sub Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadTable("Clinic", dgvClinic)
        LoadTable("Settings", dgvSettings)
        LoadTable("FTPInfo", dgvFTPInfo)
    End Sub

    ''' <summary>
    ''' Creates the table's row when it is empty, then shows it in the grid.
    ''' </summary>
    Private Sub LoadTable(tableName As String, grid As DataGridView)
        If Lookup("COUNT(*)", tableName, "") = 0 Then ActionQuery("INSERT INTO " & tableName & " DEFAULT VALUES", 300)
        Dim adapter As New SQLiteDataAdapter("SELECT * FROM " & tableName & " LIMIT 1", GlobalConnectionString)
        Dim builder As New SQLiteCommandBuilder(adapter)
        Dim table As New DataTable()
        adapter.Fill(table)
        adapters(grid) = adapter
        grid.DataSource = table
        grid.Columns(0).ReadOnly = True
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Validate()
        For Each gridAndAdapter In adapters
            ' Typed values stay a pending edit of the bound row, which Update skips, until it ends.
            BindingContext(gridAndAdapter.Key.DataSource).EndCurrentEdit()
            gridAndAdapter.Value.Update(DirectCast(gridAndAdapter.Key.DataSource, DataTable))
        Next
        Me.Close()
    End Sub

End Class
