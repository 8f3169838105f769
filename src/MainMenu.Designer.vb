<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainMenu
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
        Me.pnlButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnDispense = New System.Windows.Forms.Button()
        Me.btnReceive = New System.Windows.Forms.Button()
        Me.btnPMP = New System.Windows.Forms.Button()
        Me.btnReports = New System.Windows.Forms.Button()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.btnDataAccess = New System.Windows.Forms.Button()
        Me.btnTables = New System.Windows.Forms.Button()
        Me.btnLotNumbers = New System.Windows.Forms.Button()
        Me.btnInvQty = New System.Windows.Forms.Button()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlButtons
        '
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlButtons.Controls.Add(Me.btnDispense)
        Me.pnlButtons.Controls.Add(Me.btnReceive)
        Me.pnlButtons.Controls.Add(Me.btnPMP)
        Me.pnlButtons.Controls.Add(Me.btnReports)
        Me.pnlButtons.Controls.Add(Me.btnSettings)
        Me.pnlButtons.Controls.Add(Me.btnDataAccess)
        Me.pnlButtons.Controls.Add(Me.btnTables)
        Me.pnlButtons.Controls.Add(Me.btnLotNumbers)
        Me.pnlButtons.Controls.Add(Me.btnInvQty)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Padding = New System.Windows.Forms.Padding(12)
        '
        'btnDispense
        '
        Me.btnDispense.Name = "btnDispense"
        Me.btnDispense.Size = New System.Drawing.Size(160, 60)
        Me.btnDispense.TabIndex = 0
        Me.btnDispense.Text = "Dispense"
        Me.btnDispense.UseVisualStyleBackColor = True
        '
        'btnReceive
        '
        Me.btnReceive.Name = "btnReceive"
        Me.btnReceive.Size = New System.Drawing.Size(160, 60)
        Me.btnReceive.TabIndex = 1
        Me.btnReceive.Text = "Receive"
        Me.btnReceive.UseVisualStyleBackColor = True
        '
        'btnPMP
        '
        Me.btnPMP.Name = "btnPMP"
        Me.btnPMP.Size = New System.Drawing.Size(160, 60)
        Me.btnPMP.TabIndex = 2
        Me.btnPMP.Text = "PMP"
        Me.btnPMP.UseVisualStyleBackColor = True
        '
        'btnReports
        '
        Me.btnReports.Name = "btnReports"
        Me.btnReports.Size = New System.Drawing.Size(160, 60)
        Me.btnReports.TabIndex = 3
        Me.btnReports.Text = "Reports"
        Me.btnReports.UseVisualStyleBackColor = True
        '
        'btnSettings
        '
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(160, 60)
        Me.btnSettings.TabIndex = 4
        Me.btnSettings.Text = "Settings"
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'btnDataAccess
        '
        Me.btnDataAccess.Name = "btnDataAccess"
        Me.btnDataAccess.Size = New System.Drawing.Size(160, 60)
        Me.btnDataAccess.TabIndex = 5
        Me.btnDataAccess.Text = "Data Access"
        Me.btnDataAccess.UseVisualStyleBackColor = True
        '
        'btnTables
        '
        Me.btnTables.Name = "btnTables"
        Me.btnTables.Size = New System.Drawing.Size(160, 60)
        Me.btnTables.TabIndex = 6
        Me.btnTables.Text = "Tables"
        Me.btnTables.UseVisualStyleBackColor = True
        '
        'btnLotNumbers
        '
        Me.btnLotNumbers.Name = "btnLotNumbers"
        Me.btnLotNumbers.Size = New System.Drawing.Size(160, 60)
        Me.btnLotNumbers.TabIndex = 7
        Me.btnLotNumbers.Text = "Lot Numbers"
        Me.btnLotNumbers.UseVisualStyleBackColor = True
        '
        'btnInvQty
        '
        Me.btnInvQty.Name = "btnInvQty"
        Me.btnInvQty.Size = New System.Drawing.Size(160, 60)
        Me.btnInvQty.TabIndex = 8
        Me.btnInvQty.Text = "Inventory Qty"
        Me.btnInvQty.UseVisualStyleBackColor = True
        '
        'MainMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(540, 250)
        Me.Controls.Add(Me.pnlButtons)
        Me.Name = "MainMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Main Menu"
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlButtons As FlowLayoutPanel
    Friend WithEvents btnDispense As Button
    Friend WithEvents btnReceive As Button
    Friend WithEvents btnPMP As Button
    Friend WithEvents btnReports As Button
    Friend WithEvents btnSettings As Button
    Friend WithEvents btnDataAccess As Button
    Friend WithEvents btnTables As Button
    Friend WithEvents btnLotNumbers As Button
    Friend WithEvents btnInvQty As Button
End Class
