<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Reports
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Reports))
        Label1 = New Label()
        DateTimePicker1 = New DateTimePicker()
        DateTimePicker2 = New DateTimePicker()
        Label2 = New Label()
        Label3 = New Label()
        btnDispenseRpt = New Button()
        lblMsg = New Label()
        btnInventoryRpt = New Button()
        GroupBox1 = New GroupBox()
        btnVoidReport = New Button()
        btnInventoryRptPrint = New Button()
        GroupBox1.SuspendLayout()
        SuspendLayout()
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Arial Rounded MT Bold", 18F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label1.Location = New Point(25, 18)
        Label1.Margin = New Padding(4, 0, 4, 0)
        Label1.Name = "Label1"
        Label1.Size = New Size(104, 28)
        Label1.TabIndex = 0
        Label1.Text = "Reports"
        ' 
        ' DateTimePicker1
        ' 
        DateTimePicker1.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DateTimePicker1.Location = New Point(106, 35)
        DateTimePicker1.Margin = New Padding(4, 3, 4, 3)
        DateTimePicker1.Name = "DateTimePicker1"
        DateTimePicker1.Size = New Size(308, 25)
        DateTimePicker1.TabIndex = 1
        ' 
        ' DateTimePicker2
        ' 
        DateTimePicker2.Font = New Font("Arial Rounded MT Bold", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DateTimePicker2.Location = New Point(470, 35)
        DateTimePicker2.Margin = New Padding(4, 3, 4, 3)
        DateTimePicker2.Name = "DateTimePicker2"
        DateTimePicker2.Size = New Size(308, 25)
        DateTimePicker2.TabIndex = 2
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("Arial Rounded MT Bold", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label2.Location = New Point(19, 40)
        Label2.Margin = New Padding(4, 0, 4, 0)
        Label2.Name = "Label2"
        Label2.Size = New Size(79, 18)
        Label2.TabIndex = 3
        Label2.Text = "Between"
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Font = New Font("Arial Rounded MT Bold", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label3.Location = New Point(422, 40)
        Label3.Margin = New Padding(4, 0, 4, 0)
        Label3.Name = "Label3"
        Label3.Size = New Size(40, 18)
        Label3.TabIndex = 4
        Label3.Text = "And"
        ' 
        ' btnDispenseRpt
        ' 
        btnDispenseRpt.Font = New Font("Arial Rounded MT Bold", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnDispenseRpt.Location = New Point(47, 103)
        btnDispenseRpt.Margin = New Padding(4, 3, 4, 3)
        btnDispenseRpt.Name = "btnDispenseRpt"
        btnDispenseRpt.Size = New Size(142, 65)
        btnDispenseRpt.TabIndex = 5
        btnDispenseRpt.Text = "Dispenses (Date Range) (Excel)"
        btnDispenseRpt.UseVisualStyleBackColor = True
        ' 
        ' lblMsg
        ' 
        lblMsg.AutoSize = True
        lblMsg.Font = New Font("Arial Rounded MT Bold", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblMsg.ForeColor = Color.Blue
        lblMsg.Location = New Point(408, 53)
        lblMsg.Margin = New Padding(4, 0, 4, 0)
        lblMsg.Name = "lblMsg"
        lblMsg.Size = New Size(198, 22)
        lblMsg.TabIndex = 6
        lblMsg.Text = "Generating Report..."
        lblMsg.Visible = False
        ' 
        ' btnInventoryRpt
        ' 
        btnInventoryRpt.Font = New Font("Arial Rounded MT Bold", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnInventoryRpt.Location = New Point(30, 323)
        btnInventoryRpt.Margin = New Padding(4, 3, 4, 3)
        btnInventoryRpt.Name = "btnInventoryRpt"
        btnInventoryRpt.Size = New Size(142, 65)
        btnInventoryRpt.TabIndex = 7
        btnInventoryRpt.Text = "Current Inventory (Excel)"
        btnInventoryRpt.UseVisualStyleBackColor = True
        ' 
        ' GroupBox1
        ' 
        GroupBox1.BackColor = Color.LightGray
        GroupBox1.Controls.Add(btnDispenseRpt)
        GroupBox1.Controls.Add(Label3)
        GroupBox1.Controls.Add(Label2)
        GroupBox1.Controls.Add(DateTimePicker2)
        GroupBox1.Controls.Add(DateTimePicker1)
        GroupBox1.Location = New Point(30, 95)
        GroupBox1.Margin = New Padding(4, 3, 4, 3)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Padding = New Padding(4, 3, 4, 3)
        GroupBox1.Size = New Size(808, 198)
        GroupBox1.TabIndex = 8
        GroupBox1.TabStop = False
        GroupBox1.Text = "Date Range"
        ' 
        ' btnVoidReport
        ' 
        btnVoidReport.Font = New Font("Arial Rounded MT Bold", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnVoidReport.Location = New Point(180, 323)
        btnVoidReport.Margin = New Padding(4, 3, 4, 3)
        btnVoidReport.Name = "btnVoidReport"
        btnVoidReport.Size = New Size(142, 65)
        btnVoidReport.TabIndex = 9
        btnVoidReport.Text = "Voided Transactions (Excel)"
        btnVoidReport.UseVisualStyleBackColor = True
        ' 
        ' btnInventoryRptPrint
        ' 
        btnInventoryRptPrint.Font = New Font("Arial Rounded MT Bold", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        btnInventoryRptPrint.Location = New Point(30, 394)
        btnInventoryRptPrint.Margin = New Padding(4, 3, 4, 3)
        btnInventoryRptPrint.Name = "btnInventoryRptPrint"
        btnInventoryRptPrint.Size = New Size(142, 65)
        btnInventoryRptPrint.TabIndex = 10
        btnInventoryRptPrint.Text = "Current Inventory (Printable)"
        btnInventoryRptPrint.UseVisualStyleBackColor = True
        ' 
        ' Reports
        ' 
        AutoScaleDimensions = New SizeF(8F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.LightBlue
        ClientSize = New Size(873, 475)
        Controls.Add(btnInventoryRptPrint)
        Controls.Add(btnVoidReport)
        Controls.Add(GroupBox1)
        Controls.Add(btnInventoryRpt)
        Controls.Add(lblMsg)
        Controls.Add(Label1)
        Font = New Font("Arial Rounded MT Bold", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Margin = New Padding(4, 3, 4, 3)
        Name = "Reports"
        StartPosition = FormStartPosition.CenterScreen
        Text = "Reports"
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents DateTimePicker2 As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents btnDispenseRpt As Button
    Friend WithEvents lblMsg As Label
    Friend WithEvents btnInventoryRpt As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents btnVoidReport As Button
    Friend WithEvents btnInventoryRptPrint As Button
End Class
