Imports System.Data.SQLite

''' <summary>
''' Brings Clinic info, the patient list and the SFTP login info (Clinic, Patients, FTPInfo) from a
''' data file of the older version; not inventory or dispenses.
''' </summary>
Public Class ImportUtil

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Using dialog As New OpenFileDialog()
            If dialog.ShowDialog() = DialogResult.OK Then txtDataFile.Text = dialog.FileName
        End Using
    End Sub

    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        Dim patients As Integer
        Try
            Using connection As New SQLiteConnection(GlobalConnectionString)
                connection.Open()
                Using command As New SQLiteCommand("ATTACH DATABASE @DataFile AS older", connection)
                    command.Parameters.AddWithValue("@DataFile", txtDataFile.Text)
                    command.ExecuteNonQuery()
                    ' The replace and the copy stand or fall together.
                    Using transaction = connection.BeginTransaction()
                        command.CommandText = "DELETE FROM Clinic; INSERT INTO Clinic SELECT * FROM older.Clinic;
                                               DELETE FROM FTPInfo; INSERT INTO FTPInfo SELECT * FROM older.FTPInfo;"
                        command.ExecuteNonQuery()
                        command.CommandText = "INSERT INTO Patients SELECT * FROM older.Patients"
                        patients = command.ExecuteNonQuery()
                        transaction.Commit()
                    End Using
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show($"Error: {ex.Message}", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        MsgBox("Imported the clinic info, " & patients & " patients and the SFTP login info.", vbOKOnly, "IMPORTED")
        Me.Close()
    End Sub

End Class
