<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Settings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblClinic = New System.Windows.Forms.Label()
        Me.dgvClinic = New System.Windows.Forms.DataGridView()
        Me.lblSettings = New System.Windows.Forms.Label()
        Me.dgvSettings = New System.Windows.Forms.DataGridView()
        Me.lblFTPInfo = New System.Windows.Forms.Label()
        Me.dgvFTPInfo = New System.Windows.Forms.DataGridView()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblClinic
        '
        Me.lblClinic.AutoSize = True
        Me.lblClinic.Location = New System.Drawing.Point(12, 12)
        Me.lblClinic.Name = "lblClinic"
        Me.lblClinic.Text = "Clinic"
        '
        'dgvClinic
        '
        Me.dgvClinic.AllowUserToAddRows = False
        Me.dgvClinic.AllowUserToDeleteRows = False
        Me.dgvClinic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvClinic.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvClinic.Location = New System.Drawing.Point(12, 30)
        Me.dgvClinic.Name = "dgvClinic"
        Me.dgvClinic.Size = New System.Drawing.Size(860, 70)
        '
        'lblSettings
        '
        Me.lblSettings.AutoSize = True
        Me.lblSettings.Location = New System.Drawing.Point(12, 112)
        Me.lblSettings.Name = "lblSettings"
        Me.lblSettings.Text = "Settings"
        '
        'dgvSettings
        '
        Me.dgvSettings.AllowUserToAddRows = False
        Me.dgvSettings.AllowUserToDeleteRows = False
        Me.dgvSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSettings.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSettings.Location = New System.Drawing.Point(12, 130)
        Me.dgvSettings.Name = "dgvSettings"
        Me.dgvSettings.Size = New System.Drawing.Size(860, 70)
        '
        'lblFTPInfo
        '
        Me.lblFTPInfo.AutoSize = True
        Me.lblFTPInfo.Location = New System.Drawing.Point(12, 212)
        Me.lblFTPInfo.Name = "lblFTPInfo"
        Me.lblFTPInfo.Text = "SFTP / FTP"
        '
        'dgvFTPInfo
        '
        Me.dgvFTPInfo.AllowUserToAddRows = False
        Me.dgvFTPInfo.AllowUserToDeleteRows = False
        Me.dgvFTPInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvFTPInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFTPInfo.Location = New System.Drawing.Point(12, 230)
        Me.dgvFTPInfo.Name = "dgvFTPInfo"
        Me.dgvFTPInfo.Size = New System.Drawing.Size(860, 70)
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(12, 312)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(120, 40)
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(884, 364)
        Me.Text = "Settings"
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.dgvFTPInfo)
        Me.Controls.Add(Me.lblFTPInfo)
        Me.Controls.Add(Me.dgvSettings)
        Me.Controls.Add(Me.lblSettings)
        Me.Controls.Add(Me.dgvClinic)
        Me.Controls.Add(Me.lblClinic)
        Me.Name = "Settings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblClinic As Label
    Friend WithEvents dgvClinic As DataGridView
    Friend WithEvents lblSettings As Label
    Friend WithEvents dgvSettings As DataGridView
    Friend WithEvents lblFTPInfo As Label
    Friend WithEvents dgvFTPInfo As DataGridView
    Friend WithEvents btnSave As Button
End Class
