''' <summary>
''' Setup launcher that hands off to the settings or import form, and closes itself for settings or
''' once a clinic CustID is found.
''' </summary>
Public Class Setup
    Private Sub btnOpenSettings_Click(sender As Object, e As EventArgs) Handles btnOpenSettings.Click
        Me.Close()
        OpenForm(New Settings())
    End Sub
    Private Sub btnOpenImport_Click(sender As Object, e As EventArgs) Handles btnOpenImport.Click
        OpenForm(New ImportUtil)
        ' The empty branch keeps this form open while no clinic CustID exists, so the reminder
        ' only appears once one does.
        If Lookup("CustID", "Clinic", "") = Nothing Then
        Else
            Me.Close()
            MsgBox("You will still need to add at least one Doctor and one Clerk to use.", vbOKOnly, "CONTINUE")
        End If

    End Sub

End Class
