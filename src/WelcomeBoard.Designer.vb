<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WelcomeBoard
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
        Me.components = New System.ComponentModel.Container()
        Me.Lst_WelcomeList = New System.Windows.Forms.ListBox()
        Me.Tmr_ListDownload = New System.Windows.Forms.Timer(Me.components)
        Me.Tmr_Welcome = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Lst_WelcomeList
        '
        Me.Lst_WelcomeList.BackColor = System.Drawing.Color.White
        Me.Lst_WelcomeList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Lst_WelcomeList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lst_WelcomeList.Font = New System.Drawing.Font("Microsoft Sans Serif", 28.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Lst_WelcomeList.IntegralHeight = False
        Me.Lst_WelcomeList.Location = New System.Drawing.Point(0, 0)
        Me.Lst_WelcomeList.Name = "Lst_WelcomeList"
        Me.Lst_WelcomeList.Size = New System.Drawing.Size(984, 661)
        Me.Lst_WelcomeList.TabIndex = 0
        '
        'Tmr_ListDownload
        '
        Me.Tmr_ListDownload.Interval = 5000
        '
        'Tmr_Welcome
        '
        Me.Tmr_Welcome.Interval = 3000
        '
        'WelcomeBoard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.Lst_WelcomeList)
        Me.Name = "WelcomeBoard"
        Me.Text = "Welcome board"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Lst_WelcomeList As System.Windows.Forms.ListBox
    Friend WithEvents Tmr_ListDownload As System.Windows.Forms.Timer
    Friend WithEvents Tmr_Welcome As System.Windows.Forms.Timer
End Class
