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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Text_devices = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Text_devices
        '
        Me.Text_devices.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Text_devices.Location = New System.Drawing.Point(13, 13)
        Me.Text_devices.Multiline = True
        Me.Text_devices.Name = "Text_devices"
        Me.Text_devices.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Text_devices.Size = New System.Drawing.Size(559, 402)
        Me.Text_devices.TabIndex = 0
        '
        'Devices
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 427)
        Me.Controls.Add(Me.Text_devices)
        Me.Name = "Devices"
        Me.Text = "Eszkozök"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
