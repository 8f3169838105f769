Imports System.Data.SQLite

Public Class DataAccess
    Dim selectedTableName As String
    Dim editedRowKey As Object

    Private Shared Function QuoteIdentifier(ByVal name As String) As String
        ' Table and column names cannot be passed as parameters, so they are wrapped in double
        ' quotes with inner quotes doubled. For example, my"tbl becomes "my""tbl", and Nothing
        ' becomes "".
        Return """" & If(name, "").Replace("""", """""") & """"
    End Function

    Private Sub FillDataTable(ByVal tableName As String)
        Dim dataTable As New DataTable()
        Using connection As New SQLiteConnection(GlobalConnectionString)
            Dim query As String = $"SELECT * FROM {QuoteIdentifier(tableName)}"
            Dim adapter As New SQLiteDataAdapter(query, connection)
            Try
                connection.Open()
                adapter.Fill(dataTable)
                ' The grid is bound to an in-memory copy. The connection closes at End Using, so
                ' edits reach the database only through CellEndEdit.
                dgvData.DataSource = dataTable
                selectedTableName = tableName


                dgvData.ReadOnly = False ' Allow editing for all columns


            Catch ex As Exception
                ' If loading fails, the grid keeps whatever table it showed before.
                MessageBox.Show($"Error: {ex.Message}", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using
    End Sub

    Private Sub FillTableNamesComboBox()
        ' Clearing first keeps names from appearing twice when the list is filled again.
        cmbTables.Items.Clear()
        Try
            Using connection As New SQLiteConnection(GlobalConnectionString)
                connection.Open()
                Dim schemaTable As DataTable = connection.GetSchema("Tables")
                For Each row As DataRow In schemaTable.Rows
                    Dim tableName As String = row("TABLE_NAME").ToString()
                    cmbTables.Items.Add(tableName)
                Next
            End Using
        Catch ex As Exception
            MessageBox.Show($"Error: {ex.Message}", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub DataAccess_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillTableNamesComboBox()
    End Sub

    Private Sub cmbTables_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTables.SelectedIndexChanged
        FillDataTable(cmbTables.SelectedItem.ToString())
    End Sub

    Private Sub dgvData_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvData.CellBeginEdit
        ' The key before the edit, which still finds the row when the key cell itself is edited.
        editedRowKey = dgvData.Rows(e.RowIndex).Cells(0).Value
    End Sub

    ''' <summary>
    ''' Each finished cell edit is written to the database at once, one cell per UPDATE.
    ''' </summary>
    Private Sub dgvData_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvData.CellEndEdit
        ' Edits made before a table is chosen are not written.
        If String.IsNullOrEmpty(selectedTableName) Then
            MessageBox.Show("Please select a table.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' Get the row and column index
        Dim rowIndex As Integer = e.RowIndex
        Dim colIndex As Integer = e.ColumnIndex

        ' Get the new value of the edited cell
        Dim newValue As Object = dgvData.Rows(rowIndex).Cells(colIndex).Value

        ' Get the primary key value of the edited row, as it was before the edit
        Dim primaryKeyValue As Object = editedRowKey ' Assuming the primary key is in the first column. Add the HEADERTEXT to avoid XLSX file issues with the first column name.

        ' Get the column name of the edited cell
        Dim columnName As String = dgvData.Columns(colIndex).Name

        'This is a hack to avoid problems with XLSX output files in Excel. Add a HeaderText name to avoid bad headings in Excel EEGen columns.
        Dim firstColName As String = dgvData.Columns(0).HeaderText

        ' Update the database with the new value
        UpdateDatabase(selectedTableName, columnName, newValue, primaryKeyValue, firstColName)
    End Sub

    Private Sub UpdateDatabase(ByVal tableName As String, ByVal columnName As String, ByVal newValue As Object, ByVal primaryKeyValue As Object, ByVal firstColName As String)

        Try
            Using connection As New SQLiteConnection(GlobalConnectionString)
                connection.Open()
                ' Every row whose first column equals the key is updated, and if no row matches,
                ' nothing changes. The first column's header text must match its database column
                ' name.
                Dim query As String = $"UPDATE {QuoteIdentifier(tableName)} SET {QuoteIdentifier(columnName)} = @newValue WHERE {QuoteIdentifier(firstColName)} = @primaryKeyValue"
                Using command As New SQLiteCommand(query, connection)
                    command.Parameters.AddWithValue("@newValue", newValue)
                    command.Parameters.AddWithValue("@primaryKeyValue", primaryKeyValue)
                    command.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show($"Error updating database: {ex.Message}", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
