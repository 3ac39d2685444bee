<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tickets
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
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Btn_Ticket1 = New System.Windows.Forms.Button()
        Me.Btn_Ticket2 = New System.Windows.Forms.Button()
        Me.Btn_Ticket3 = New System.Windows.Forms.Button()
        Me.Btn_Ticket4 = New System.Windows.Forms.Button()
        Me.Lbl_valasztottJegy = New System.Windows.Forms.Label()
        Me.Lbl_elerhetoJegy = New System.Windows.Forms.Label()
        Me.Lbl_felhasznalandoJegy = New System.Windows.Forms.Label()
        Me.Btn_fel = New System.Windows.Forms.Button()
        Me.Btn_Le = New System.Windows.Forms.Button()
        Me.Btn_Felhasznal = New System.Windows.Forms.Button()
        Me.Grp_Felhasznal = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Dgw1 = New System.Windows.Forms.DataGridView()
        Me.dgw1_Time = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgw1_data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgw1_Device = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgw1_Type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Grp_Felhasznal.SuspendLayout()
        CType(Me.Dgw1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(45, 418)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(303, 20)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Visible = False
        '
        'Btn_Ticket1
        '
        Me.Btn_Ticket1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_Ticket1.Location = New System.Drawing.Point(42, 34)
        Me.Btn_Ticket1.Name = "Btn_Ticket1"
        Me.Btn_Ticket1.Size = New System.Drawing.Size(188, 62)
        Me.Btn_Ticket1.TabIndex = 1
        Me.Btn_Ticket1.Text = "Btn_Ticket1"
        Me.Btn_Ticket1.UseVisualStyleBackColor = True
        '
        'Btn_Ticket2
        '
        Me.Btn_Ticket2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_Ticket2.Location = New System.Drawing.Point(293, 34)
        Me.Btn_Ticket2.Name = "Btn_Ticket2"
        Me.Btn_Ticket2.Size = New System.Drawing.Size(188, 62)
        Me.Btn_Ticket2.TabIndex = 2
        Me.Btn_Ticket2.Text = "Btn_Ticket2"
        Me.Btn_Ticket2.UseVisualStyleBackColor = True
        '
        'Btn_Ticket3
        '
        Me.Btn_Ticket3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_Ticket3.Location = New System.Drawing.Point(550, 34)
        Me.Btn_Ticket3.Name = "Btn_Ticket3"
        Me.Btn_Ticket3.Size = New System.Drawing.Size(188, 62)
        Me.Btn_Ticket3.TabIndex = 3
        Me.Btn_Ticket3.Text = "Btn_Ticket3"
        Me.Btn_Ticket3.UseVisualStyleBackColor = True
        '
        'Btn_Ticket4
        '
        Me.Btn_Ticket4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_Ticket4.Location = New System.Drawing.Point(794, 34)
        Me.Btn_Ticket4.Name = "Btn_Ticket4"
        Me.Btn_Ticket4.Size = New System.Drawing.Size(188, 62)
        Me.Btn_Ticket4.TabIndex = 4
        Me.Btn_Ticket4.Text = "Btn_Ticket4"
        Me.Btn_Ticket4.UseVisualStyleBackColor = True
        '
        'Lbl_valasztottJegy
        '
        Me.Lbl_valasztottJegy.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Lbl_valasztottJegy.Location = New System.Drawing.Point(15, 16)
        Me.Lbl_valasztottJegy.Name = "Lbl_valasztottJegy"
        Me.Lbl_valasztottJegy.Size = New System.Drawing.Size(337, 66)
        Me.Lbl_valasztottJegy.TabIndex = 5
        Me.Lbl_valasztottJegy.Text = "Jegy"
        Me.Lbl_valasztottJegy.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Lbl_elerhetoJegy
        '
        Me.Lbl_elerhetoJegy.AutoSize = True
        Me.Lbl_elerhetoJegy.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Lbl_elerhetoJegy.Location = New System.Drawing.Point(159, 82)
        Me.Lbl_elerhetoJegy.Name = "Lbl_elerhetoJegy"
        Me.Lbl_elerhetoJegy.Size = New System.Drawing.Size(29, 24)
        Me.Lbl_elerhetoJegy.TabIndex = 6
        Me.Lbl_elerhetoJegy.Text = "El"
        '
        'Lbl_felhasznalandoJegy
        '
        Me.Lbl_felhasznalandoJegy.AutoSize = True
        Me.Lbl_felhasznalandoJegy.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Lbl_felhasznalandoJegy.Location = New System.Drawing.Point(158, 153)
        Me.Lbl_felhasznalandoJegy.Name = "Lbl_felhasznalandoJegy"
        Me.Lbl_felhasznalandoJegy.Size = New System.Drawing.Size(35, 24)
        Me.Lbl_felhasznalandoJegy.TabIndex = 7
        Me.Lbl_felhasznalandoJegy.Text = "Fo"
        '
        'Btn_fel
        '
        Me.Btn_fel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_fel.Location = New System.Drawing.Point(239, 127)
        Me.Btn_fel.Name = "Btn_fel"
        Me.Btn_fel.Size = New System.Drawing.Size(75, 39)
        Me.Btn_fel.TabIndex = 8
        Me.Btn_fel.Text = "+"
        Me.Btn_fel.UseVisualStyleBackColor = True
        '
        'Btn_Le
        '
        Me.Btn_Le.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_Le.Location = New System.Drawing.Point(239, 172)
        Me.Btn_Le.Name = "Btn_Le"
        Me.Btn_Le.Size = New System.Drawing.Size(75, 39)
        Me.Btn_Le.TabIndex = 9
        Me.Btn_Le.Text = "-"
        Me.Btn_Le.UseVisualStyleBackColor = True
        '
        'Btn_Felhasznal
        '
        Me.Btn_Felhasznal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_Felhasznal.Location = New System.Drawing.Point(107, 230)
        Me.Btn_Felhasznal.Name = "Btn_Felhasznal"
        Me.Btn_Felhasznal.Size = New System.Drawing.Size(135, 38)
        Me.Btn_Felhasznal.TabIndex = 10
        Me.Btn_Felhasznal.Text = "Felhasznál"
        Me.Btn_Felhasznal.UseVisualStyleBackColor = True
        '
        'Grp_Felhasznal
        '
        Me.Grp_Felhasznal.Controls.Add(Me.Label4)
        Me.Grp_Felhasznal.Controls.Add(Me.Label3)
        Me.Grp_Felhasznal.Controls.Add(Me.Label2)
        Me.Grp_Felhasznal.Controls.Add(Me.Label1)
        Me.Grp_Felhasznal.Controls.Add(Me.Lbl_valasztottJegy)
        Me.Grp_Felhasznal.Controls.Add(Me.Btn_Felhasznal)
        Me.Grp_Felhasznal.Controls.Add(Me.Lbl_elerhetoJegy)
        Me.Grp_Felhasznal.Controls.Add(Me.Btn_Le)
        Me.Grp_Felhasznal.Controls.Add(Me.Lbl_felhasznalandoJegy)
        Me.Grp_Felhasznal.Controls.Add(Me.Btn_fel)
        Me.Grp_Felhasznal.Location = New System.Drawing.Point(45, 128)
        Me.Grp_Felhasznal.Name = "Grp_Felhasznal"
        Me.Grp_Felhasznal.Size = New System.Drawing.Size(367, 279)
        Me.Grp_Felhasznal.TabIndex = 11
        Me.Grp_Felhasznal.TabStop = False
        Me.Grp_Felhasznal.Text = "Tickets"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 24)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Elérhető:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 153)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(149, 24)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Felhasználandó:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(194, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 24)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "db"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(194, 153)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 24)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "db"
        '
        'Dgw1
        '
        Me.Dgw1.AllowUserToAddRows = False
        Me.Dgw1.AllowUserToDeleteRows = False
        Me.Dgw1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgw1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgw1_Time, Me.dgw1_data, Me.dgw1_Device, Me.dgw1_Type})
        Me.Dgw1.Location = New System.Drawing.Point(441, 128)
        Me.Dgw1.Name = "Dgw1"
        Me.Dgw1.Size = New System.Drawing.Size(541, 279)
        Me.Dgw1.TabIndex = 12
        '
        'dgw1_Time
        '
        Me.dgw1_Time.HeaderText = "Time"
        Me.dgw1_Time.Name = "dgw1_Time"
        Me.dgw1_Time.Width = 130
        '
        'dgw1_data
        '
        Me.dgw1_data.HeaderText = "Data"
        Me.dgw1_data.Name = "dgw1_data"
        Me.dgw1_data.Width = 200
        '
        'dgw1_Device
        '
        Me.dgw1_Device.HeaderText = "Device"
        Me.dgw1_Device.Name = "dgw1_Device"
        '
        'dgw1_Type
        '
        Me.dgw1_Type.HeaderText = "Type"
        Me.dgw1_Type.Name = "dgw1_Type"
        Me.dgw1_Type.Width = 50
        '
        'Tickets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1003, 450)
        Me.Controls.Add(Me.Dgw1)
        Me.Controls.Add(Me.Grp_Felhasznal)
        Me.Controls.Add(Me.Btn_Ticket4)
        Me.Controls.Add(Me.Btn_Ticket3)
        Me.Controls.Add(Me.Btn_Ticket2)
        Me.Controls.Add(Me.Btn_Ticket1)
        Me.Controls.Add(Me.TextBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Tickets"
        Me.Text = "Tickets"
        Me.Grp_Felhasznal.ResumeLayout(False)
        Me.Grp_Felhasznal.PerformLayout()
        CType(Me.Dgw1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Ticket1 As System.Windows.Forms.Button
    Friend WithEvents Btn_Ticket2 As System.Windows.Forms.Button
    Friend WithEvents Btn_Ticket3 As System.Windows.Forms.Button
    Friend WithEvents Btn_Ticket4 As System.Windows.Forms.Button
    Friend WithEvents Lbl_valasztottJegy As System.Windows.Forms.Label
    Friend WithEvents Lbl_elerhetoJegy As System.Windows.Forms.Label
    Friend WithEvents Lbl_felhasznalandoJegy As System.Windows.Forms.Label
    Friend WithEvents Btn_fel As System.Windows.Forms.Button
    Friend WithEvents Btn_Le As System.Windows.Forms.Button
    Friend WithEvents Btn_Felhasznal As System.Windows.Forms.Button
    Friend WithEvents Grp_Felhasznal As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Dgw1 As System.Windows.Forms.DataGridView
    Friend WithEvents dgw1_Time As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgw1_data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgw1_Device As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgw1_Type As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
