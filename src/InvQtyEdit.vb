' Lets the user change on-hand quantities for every inventory lot of one NDC. The caller sets
' PassedValue, and the Load handler lists that NDC's Inventory rows, locks every column but Qty
' and colours the Qty header. When an edit ends on the Qty column, the row's Barcode and
' OrderNumber go to UpdateDatabase, which writes the new value over a fresh SQLite connection.
Imports System.Data.SQLite

Public Class InvQtyEdit

    ''' <summary>
    ''' NDC to list; it is read in the Load handler, so it has to be set before the form is shown.
    ''' </summary>
    Public Property PassedValue As String

    Private Sub InvQtyEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Show NDC
        lblNDC.Text = "NDC: " & PassedValue

        ' Query to populate dgvInvItems with the lots of this NDC
        Dim query As String = "SELECT Barcode,
                                       ItemCode,
                                       Size,
                                       LotNumber,
                                       ExpDate,
                                       OrderNumber,
                                       QtyReceived,
                                       Qty
                                FROM Inventory
                                WHERE NDC = '" & Replace(PassedValue, "'", "''") & "'
                                ORDER BY Barcode"

        ' The steps below look columns up by the query's names, such as Barcode and Qty, so they
        ' have to run after this call.
        ResizeDGV(dgvInvItems, query)

        ' Make cells read-only for all columns except Qty
        MakeCellsReadOnly()

        ' Change header color
        Application.EnableVisualStyles()
        ' With header visual styles left on, the BackColor set in HighlightColumnHeader would not
        ' show.
        dgvInvItems.EnableHeadersVisualStyles = False
        HighlightColumnHeader("Qty")
    End Sub

    Private Sub MakeCellsReadOnly()
        ' Make cells read-only for all columns except Qty
        For Each row As DataGridViewRow In dgvInvItems.Rows
            row.Cells("Barcode").ReadOnly = True
            row.Cells("ItemCode").ReadOnly = True
            row.Cells("Size").ReadOnly = True
            row.Cells("LotNumber").ReadOnly = True
            row.Cells("ExpDate").ReadOnly = True
            row.Cells("OrderNumber").ReadOnly = True
            row.Cells("QtyReceived").ReadOnly = True
        Next
    End Sub

    Private Sub dgvInvItems_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvInvItems.CellEndEdit
        ' Allow the user to change the Qty field
        ' Make it so only the specific cell they are editing is registered to change

        ' The INVENTORY table must be selected
        If String.IsNullOrEmpty("Inventory") Then
            MessageBox.Show("Please select a table.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim rowIndex As Integer = e.RowIndex
        Dim colIndex As Integer = e.ColumnIndex
        Dim newValue As Object = dgvInvItems.Rows(rowIndex).Cells(colIndex).Value
        ' Indexes 0 and 5 follow the SELECT order, so they read Barcode and OrderNumber;
        ' reordering the query's columns would change which rows get updated.
        Dim gridBarcode As Object = dgvInvItems.Rows(rowIndex).Cells(0).Value
        Dim gridOrderNumber As Object = dgvInvItems.Rows(rowIndex).Cells(5).Value
        Dim changedColumn As String = dgvInvItems.Columns(colIndex).Name
        ' Header texts serve as database column names in the WHERE clause, so they must match the
        ' Inventory columns exactly.
        Dim firstColName As String = dgvInvItems.Columns(0).HeaderText
        Dim secondColName As String = dgvInvItems.Columns(5).HeaderText

        ' This form allows for editing the Qty column only
        If changedColumn <> "Qty" Then
            MsgBox("You can only change the Qty field.", vbOKOnly, "QTY ONLY")
            Exit Sub
        End If

        ' Must have INVENTORY table selected
        UpdateDatabase("Inventory", changedColumn, newValue, gridBarcode, gridOrderNumber, firstColName, secondColName)

    End Sub

    Private Sub UpdateDatabase(tableName As String, columnName As String, newValue As Object, primaryKeyValue As Object, primaryKeyValue2 As Object, firstColName As String, secondColName As String)

        ' Update the database with the changed value
        Try
            Using cn As New SQLiteConnection(GlobalConnectionString)
                cn.Open()

                ' Update the database
                Dim updateQuery As String = String.Format("UPDATE {0} SET {1} = @newValue WHERE {2} = @primaryKeyValue AND {3} = @primaryKeyValue2", tableName, columnName, firstColName, secondColName)
                Using command As New SQLiteCommand(updateQuery, cn)
                    command.Parameters.AddWithValue("@newValue", newValue)
                    command.Parameters.AddWithValue("@primaryKeyValue", primaryKeyValue)
                    command.Parameters.AddWithValue("@primaryKeyValue2", primaryKeyValue2)
                    command.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            ' Errors are only shown, not rethrown, so the grid keeps the edited value even when
            ' the database did not change.
            MessageBox.Show(String.Format("Error updating database: {0}", ex.Message), "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub HighlightColumnHeader(columnName As String)
        ' A column that is not in the grid is skipped without notice.
        If dgvInvItems.Columns.Contains(columnName) Then
            dgvInvItems.Columns(columnName).HeaderCell.Style.BackColor = Color.Cyan
        End If
    End Sub

End Class
