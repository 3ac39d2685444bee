<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Devices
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Text_devices = New System.Windows.Forms.TextBox()
        Me.Btn_DevicesStore = New System.Windows.Forms.Button()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.DGV1_NO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV1_Devices = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV1_Btn = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Text_devices
        '
        Me.Text_devices.Enabled = False
        Me.Text_devices.Location = New System.Drawing.Point(12, 69)
        Me.Text_devices.Name = "Text_devices"
        Me.Text_devices.Size = New System.Drawing.Size(269, 20)
        Me.Text_devices.TabIndex = 0
        '
        'Btn_DevicesStore
        '
        Me.Btn_DevicesStore.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_DevicesStore.Location = New System.Drawing.Point(332, 43)
        Me.Btn_DevicesStore.Name = "Btn_DevicesStore"
        Me.Btn_DevicesStore.Size = New System.Drawing.Size(121, 46)
        Me.Btn_DevicesStore.TabIndex = 1
        Me.Btn_DevicesStore.Text = "Ment / Save"
        Me.Btn_DevicesStore.UseVisualStyleBackColor = True
        '
        'DGV1
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV1_NO, Me.DGV1_Devices, Me.DGV1_Btn})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV1.DefaultCellStyle = DataGridViewCellStyle14
        Me.DGV1.Location = New System.Drawing.Point(12, 107)
        Me.DGV1.Name = "DGV1"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV1.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DGV1.RowsDefaultCellStyle = DataGridViewCellStyle16
        Me.DGV1.RowTemplate.Height = 30
        Me.DGV1.Size = New System.Drawing.Size(465, 230)
        Me.DGV1.TabIndex = 2
        '
        'DGV1_NO
        '
        Me.DGV1_NO.HeaderText = "NO"
        Me.DGV1_NO.Name = "DGV1_NO"
        Me.DGV1_NO.ReadOnly = True
        Me.DGV1_NO.Width = 50
        '
        'DGV1_Devices
        '
        Me.DGV1_Devices.HeaderText = "Devices"
        Me.DGV1_Devices.Name = "DGV1_Devices"
        Me.DGV1_Devices.Width = 200
        '
        'DGV1_Btn
        '
        Me.DGV1_Btn.HeaderText = ""
        Me.DGV1_Btn.Name = "DGV1_Btn"
        Me.DGV1_Btn.Text = "Törlés / Delete"
        Me.DGV1_Btn.UseColumnTextForButtonValue = True
        Me.DGV1_Btn.Width = 150
        '
        'Devices
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(493, 360)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.Btn_DevicesStore)
        Me.Controls.Add(Me.Text_devices)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Devices"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Devices"
        Me.TopMost = True
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Text_devices As System.Windows.Forms.TextBox
    Friend WithEvents Btn_DevicesStore As System.Windows.Forms.Button
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents DGV1_NO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV1_Devices As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV1_Btn As System.Windows.Forms.DataGridViewButtonColumn
End Class
