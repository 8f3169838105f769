Imports System.Data.SQLite
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports ClosedXML.Excel

''' <summary>
''' The database and file helpers that every screen calls.
''' </summary>
Public Module CommonFunctions

    Public Enum ComboAndListSelectedMode
        SelectDefault
    End Enum

    ''' <summary>
    ''' The program's data folder: C:\ProgramData\Wellaria on Windows, /usr/share/Wellaria under Mono.
    ''' </summary>
    Public ReadOnly DataFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Wellaria")

    Sub New()
        ' Registered once, before the first connection, so that every connection has CHARINDEX.
        SQLiteFunction.RegisterFunction(GetType(CharIndex))
    End Sub

    ''' <summary>
    ''' The database named in DataFilePath.txt in the data folder.
    ''' </summary>
    Public ReadOnly Property GlobalConnectionString As String
        Get
            Return "Data Source=" & ReadTextFromFile(Path.Combine(DataFolder, "DataFilePath.txt")) & ";Version=3;"
        End Get
    End Property

    Public Function GetDataTable(sql As String) As DataTable
        Dim table As New DataTable()
        Using adapter As New SQLiteDataAdapter(sql, GlobalConnectionString)
            adapter.Fill(table)
        End Using
        Return table
    End Function

    ''' <summary>
    ''' The first row of the query, or Nothing when there is none.
    ''' </summary>
    Public Function GetFirstRow(sql As String) As DataRow
        Dim table = GetDataTable(sql)
        Return If(table.Rows.Count = 0, Nothing, table.Rows(0))
    End Function

    ''' <summary>
    ''' The first column of the first row; Nothing when there is no row or the value is NULL.
    ''' </summary>
    Public Function GetSingleField(sql As String) As Object
        Dim row = GetFirstRow(sql)
        Return If(row Is Nothing, Nothing, nz(row(0)))
    End Function

    ''' <summary>
    ''' The first value of field in table, criteria being the WHERE clause (none when empty).
    ''' </summary>
    Public Function Lookup(field As String, table As String, criteria As String) As Object
        Return GetSingleField("SELECT " & field & " FROM " & table & If(criteria = "", "", " WHERE " & criteria) & " LIMIT 1")
    End Function

    Public Sub ActionQuery(sql As String, timeout As Integer)
        Using connection As New SQLiteConnection(GlobalConnectionString)
            connection.Open()
            Using command As New SQLiteCommand(sql, connection)
                command.CommandTimeout = timeout
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Nothing and DBNull give Nothing, which reads as "" and as 0; any other value comes back as it is.
    ''' </summary>
    Public Function nz(value As Object) As Object
        Return If(IsDBNull(value), Nothing, value)
    End Function

    ''' <summary>
    ''' Fills the combo from the query. SelectDefault selects defaultValue, or the first item when
    ''' that is Nothing.
    ''' </summary>
    Public Sub FillCombo(sql As String, combo As ComboBox, valueMember As String, displayMember As String, addBlankItem As Boolean, mode As ComboAndListSelectedMode, defaultValue As Object)
        Dim table = GetDataTable(sql)
        If addBlankItem Then table.Rows.InsertAt(table.NewRow(), 0)
        combo.DisplayMember = displayMember
        combo.ValueMember = valueMember
        combo.DataSource = table
        If mode = ComboAndListSelectedMode.SelectDefault AndAlso table.Rows.Count > 0 Then
            If defaultValue Is Nothing Then combo.SelectedIndex = 0 Else combo.SelectedValue = defaultValue
        End If
    End Sub

    ''' <summary>
    ''' Fills the grid from the query and sizes its columns to their contents.
    ''' </summary>
    Public Sub ResizeDGV(grid As DataGridView, sql As String)
        grid.DataSource = GetDataTable(sql)
        grid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
    End Sub

    Public Sub OpenForm(form As Form)
        Using form
            form.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' "First Last (ClerkID:id)" for the clerk with this password; "False" when none matches.
    ''' </summary>
    Public Function Login(password As String) As String
        Using adapter As New SQLiteDataAdapter("SELECT ID, FirstName, LastName FROM Clerks WHERE Password = @Password", GlobalConnectionString)
            adapter.SelectCommand.Parameters.AddWithValue("@Password", password)
            Dim table As New DataTable()
            adapter.Fill(table)
            If table.Rows.Count = 0 Then Return "False"
            Dim clerk = table.Rows(0)
            Return clerk("FirstName") & " " & clerk("LastName") & " (ClerkID:" & clerk("ID") & ")"
        End Using
    End Function

    Public Function ReadTextFromFile(filePath As String) As String
        Return File.ReadAllText(filePath).Trim()
    End Function

    ''' <summary>
    ''' The folder chosen in a folder dialog, "" when cancelled.
    ''' </summary>
    Public Function BrowseFolder() As String
        Using dialog As New FolderBrowserDialog()
            Return If(dialog.ShowDialog() = DialogResult.OK, dialog.SelectedPath, "")
        End Using
    End Function

    ''' <summary>
    ''' Writes the query's rows, under their column names, to folder/fileName.xlsx.
    ''' </summary>
    Public Sub ExportDataToExcel(sql As String, folder As String, fileName As String)
        Using workbook As New XLWorkbook()
            workbook.Worksheets.Add(GetDataTable(sql), "Report")
            workbook.SaveAs(Path.Combine(folder, fileName & ".xlsx"))
        End Using
    End Sub

    ''' <summary>
    ''' Downloads server/fileName to localPath, creating its folder. "OK" on success, else the error.
    ''' </summary>
    Public Function DownloadFileFromFTP(server As String, fileName As String, localPath As String, user As String, password As String) As String
        Try
            Dim request = DirectCast(WebRequest.Create(server & "/" & fileName), FtpWebRequest)
            request.Method = WebRequestMethods.Ftp.DownloadFile
            request.Credentials = New NetworkCredential(user, password)
            Using response = request.GetResponse(), stream = response.GetResponseStream(), contents As New MemoryStream()
                stream.CopyTo(contents)
                Directory.CreateDirectory(Path.GetDirectoryName(localPath))
                File.WriteAllBytes(localPath, contents.ToArray())
            End Using
            Return "OK"
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' An invoice's expiry date (month/day/year) as yyyy-MM-dd.
    ''' </summary>
    Public Function ConvertToISO8601(text As String) As String
        Return Date.Parse(text.Trim(), CultureInfo.InvariantCulture).ToString("yyyy-MM-dd")
    End Function

    ''' <summary>
    ''' CHARINDEX(needle, haystack): the 1-based position of needle in haystack, 0 when absent.
    ''' </summary>
    <SQLiteFunction(Name:="CHARINDEX", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class CharIndex
        Inherits SQLiteFunction

        Public Overrides Function Invoke(args() As Object) As Object
            Return InStr(Convert.ToString(args(1)), Convert.ToString(args(0)))
        End Function
    End Class

End Module
