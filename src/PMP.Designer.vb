<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PMP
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PMP))
        Me.dgvUnsubmitted = New System.Windows.Forms.DataGridView()
        Me.btnSubmit = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvPreviousSubmissions = New System.Windows.Forms.DataGridView()
        Me.btnResubmit = New System.Windows.Forms.Button()
        Me.lblUnsubmitted = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnOpenPMPFolder = New System.Windows.Forms.Button()
        Me.btnPMPCHLink = New System.Windows.Forms.Button()
        Me.txtSFTPLog = New System.Windows.Forms.TextBox()
        Me.chkShowSFTPLog = New System.Windows.Forms.CheckBox()
        Me.chkTestMode = New System.Windows.Forms.CheckBox()
        CType(Me.dgvUnsubmitted, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPreviousSubmissions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvUnsubmitted
        '
        Me.dgvUnsubmitted.AllowUserToAddRows = False
        Me.dgvUnsubmitted.AllowUserToDeleteRows = False
        Me.dgvUnsubmitted.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvUnsubmitted.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvUnsubmitted.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvUnsubmitted.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvUnsubmitted.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlLightLight
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvUnsubmitted.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvUnsubmitted.Location = New System.Drawing.Point(28, 96)
        Me.dgvUnsubmitted.MultiSelect = False
        Me.dgvUnsubmitted.Name = "dgvUnsubmitted"
        Me.dgvUnsubmitted.ReadOnly = True
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvUnsubmitted.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvUnsubmitted.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvUnsubmitted.Size = New System.Drawing.Size(458, 298)
        Me.dgvUnsubmitted.TabIndex = 0
        Me.dgvUnsubmitted.TabStop = False
        '
        'btnSubmit
        '
        Me.btnSubmit.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubmit.ForeColor = System.Drawing.Color.Green
        Me.btnSubmit.Location = New System.Drawing.Point(28, 400)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(216, 37)
        Me.btnSubmit.TabIndex = 1
        Me.btnSubmit.Text = "Submit PMP"
        Me.btnSubmit.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial Rounded MT Bold", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(23, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(408, 24)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Prescription Monitoring Program (PMP)"
        '
        'dgvPreviousSubmissions
        '
        Me.dgvPreviousSubmissions.AllowUserToAddRows = False
        Me.dgvPreviousSubmissions.AllowUserToDeleteRows = False
        Me.dgvPreviousSubmissions.AllowUserToOrderColumns = True
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvPreviousSubmissions.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvPreviousSubmissions.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPreviousSubmissions.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvPreviousSubmissions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlLightLight
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPreviousSubmissions.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvPreviousSubmissions.Location = New System.Drawing.Point(512, 96)
        Me.dgvPreviousSubmissions.MultiSelect = False
        Me.dgvPreviousSubmissions.Name = "dgvPreviousSubmissions"
        Me.dgvPreviousSubmissions.ReadOnly = True
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvPreviousSubmissions.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvPreviousSubmissions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPreviousSubmissions.Size = New System.Drawing.Size(366, 298)
        Me.dgvPreviousSubmissions.TabIndex = 3
        Me.dgvPreviousSubmissions.TabStop = False
        '
        'btnResubmit
        '
        Me.btnResubmit.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResubmit.ForeColor = System.Drawing.Color.Green
        Me.btnResubmit.Location = New System.Drawing.Point(512, 400)
        Me.btnResubmit.Name = "btnResubmit"
        Me.btnResubmit.Size = New System.Drawing.Size(168, 37)
        Me.btnResubmit.TabIndex = 2
        Me.btnResubmit.Text = "Resubmit Selected"
        Me.btnResubmit.UseVisualStyleBackColor = True
        '
        'lblUnsubmitted
        '
        Me.lblUnsubmitted.AutoSize = True
        Me.lblUnsubmitted.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnsubmitted.ForeColor = System.Drawing.Color.Black
        Me.lblUnsubmitted.Location = New System.Drawing.Point(28, 77)
        Me.lblUnsubmitted.Name = "lblUnsubmitted"
        Me.lblUnsubmitted.Size = New System.Drawing.Size(192, 16)
        Me.lblUnsubmitted.TabIndex = 5
        Me.lblUnsubmitted.Text = "Unsubmitted PMP Records"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(512, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(190, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Previous Submission Files"
        '
        'btnOpenPMPFolder
        '
        Me.btnOpenPMPFolder.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenPMPFolder.ForeColor = System.Drawing.Color.Black
        Me.btnOpenPMPFolder.Location = New System.Drawing.Point(923, 166)
        Me.btnOpenPMPFolder.Name = "btnOpenPMPFolder"
        Me.btnOpenPMPFolder.Size = New System.Drawing.Size(120, 50)
        Me.btnOpenPMPFolder.TabIndex = 1
        Me.btnOpenPMPFolder.Text = "Open PMP Folder"
        Me.btnOpenPMPFolder.UseVisualStyleBackColor = True
        '
        'btnPMPCHLink
        '
        Me.btnPMPCHLink.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPMPCHLink.ForeColor = System.Drawing.Color.Blue
        Me.btnPMPCHLink.Location = New System.Drawing.Point(923, 96)
        Me.btnPMPCHLink.Name = "btnPMPCHLink"
        Me.btnPMPCHLink.Size = New System.Drawing.Size(120, 64)
        Me.btnPMPCHLink.TabIndex = 3
        Me.btnPMPCHLink.Text = "PMP Clearinghouse Website"
        Me.btnPMPCHLink.UseVisualStyleBackColor = True
        '
        'txtSFTPLog
        '
        Me.txtSFTPLog.BackColor = System.Drawing.Color.Black
        Me.txtSFTPLog.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSFTPLog.ForeColor = System.Drawing.Color.Lime
        Me.txtSFTPLog.Location = New System.Drawing.Point(28, 478)
        Me.txtSFTPLog.Multiline = True
        Me.txtSFTPLog.Name = "txtSFTPLog"
        Me.txtSFTPLog.ReadOnly = True
        Me.txtSFTPLog.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSFTPLog.Size = New System.Drawing.Size(667, 158)
        Me.txtSFTPLog.TabIndex = 9
        Me.txtSFTPLog.TabStop = False
        Me.txtSFTPLog.Visible = False
        '
        'chkShowSFTPLog
        '
        Me.chkShowSFTPLog.AutoSize = True
        Me.chkShowSFTPLog.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowSFTPLog.ForeColor = System.Drawing.Color.Black
        Me.chkShowSFTPLog.Location = New System.Drawing.Point(28, 455)
        Me.chkShowSFTPLog.Name = "chkShowSFTPLog"
        Me.chkShowSFTPLog.Size = New System.Drawing.Size(216, 19)
        Me.chkShowSFTPLog.TabIndex = 5
        Me.chkShowSFTPLog.Text = "Show SFTP Transmission Log"
        Me.chkShowSFTPLog.UseVisualStyleBackColor = True
        '
        'chkTestMode
        '
        Me.chkTestMode.AutoSize = True
        Me.chkTestMode.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTestMode.ForeColor = System.Drawing.Color.Black
        Me.chkTestMode.Location = New System.Drawing.Point(394, 400)
        Me.chkTestMode.Name = "chkTestMode"
        Me.chkTestMode.Size = New System.Drawing.Size(92, 19)
        Me.chkTestMode.TabIndex = 10
        Me.chkTestMode.Text = "Test Mode"
        Me.chkTestMode.UseVisualStyleBackColor = True
        '
        'PMP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightBlue
        Me.ClientSize = New System.Drawing.Size(1068, 658)
        Me.Controls.Add(Me.chkTestMode)
        Me.Controls.Add(Me.chkShowSFTPLog)
        Me.Controls.Add(Me.txtSFTPLog)
        Me.Controls.Add(Me.btnPMPCHLink)
        Me.Controls.Add(Me.btnOpenPMPFolder)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblUnsubmitted)
        Me.Controls.Add(Me.btnResubmit)
        Me.Controls.Add(Me.dgvPreviousSubmissions)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSubmit)
        Me.Controls.Add(Me.dgvUnsubmitted)
        Me.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PMP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PMP"
        CType(Me.dgvUnsubmitted, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPreviousSubmissions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvUnsubmitted As DataGridView
    Friend WithEvents btnSubmit As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents dgvPreviousSubmissions As DataGridView
    Friend WithEvents btnResubmit As Button
    Friend WithEvents lblUnsubmitted As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents btnOpenPMPFolder As Button
    Friend WithEvents btnPMPCHLink As Button
    Friend WithEvents txtSFTPLog As TextBox
    Friend WithEvents chkShowSFTPLog As CheckBox
    Friend WithEvents chkTestMode As CheckBox
End Class
