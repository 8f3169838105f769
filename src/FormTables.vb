' Browses an SQLite database's schema: Button1 loads sqlite_master into the upper grid and adds a
' Show button column, and clicking Show loads every row of that entry's table into the lower grid.
' Both grids get their data and styling from SetGrid.
Imports System.Data.SQLite
Public Class FormTables
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim DT1 = CommonFunctions.GetDataTable("SELECT * FROM sqlite_master")
        SetGrid(DataGridView1, DT1)
        DataGridView1.Columns("sql").DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Dim BtnColumn As New DataGridViewButtonColumn With
            {.Name = "BtnCol", .Text = "Show", .HeaderText = "Show", .UseColumnTextForButtonValue = True}
        ' Skips the insert on repeated loads, so only one button column ever exists.
        If DataGridView1.Columns("BtnCol") Is Nothing Then
            DataGridView1.Columns.Insert(DT1.Columns.Count, BtnColumn)
        End If
        ' tbl_name is only hidden, not removed, because CellClick still reads it.
        DataGridView1.Columns("type").Visible = False
        DataGridView1.Columns("tbl_name").Visible = False

    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.ColumnIndex = DataGridView1.Columns("BtnCol").Index AndAlso e.RowIndex >= 0 Then
            ' An index's or trigger's row shows the rows of the table it belongs to.
            Dim Table As String = CStr(DataGridView1.Rows(e.RowIndex).Cells(DataGridView1.Columns("tbl_name").Index).Value)
            ' Doubling inner quotes and wrapping the name makes an SQLite quoted identifier, so
            ' my"tab becomes "my""tab".
            Dim DT1 = CommonFunctions.GetDataTable("SELECT * FROM """ & Replace(Table, """", """""") & """")
            SetGrid(DataGridView2, DT1)
        End If
    End Sub
    Private Sub SetGrid(ByVal DG As DataGridView, ByVal DT As DataTable)
        DG.DataSource = DT
        DG.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        DG.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
        DG.ColumnHeadersDefaultCellStyle.BackColor = Color.LightSteelBlue
        DG.EnableHeadersVisualStyles = False
    End Sub
End Class
