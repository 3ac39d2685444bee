<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QRPrint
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QRPrint))
        Me.Lbl_QRPrint_msg = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Tmr_keresidotullepes = New System.Windows.Forms.Timer(Me.components)
        Me.QrCodeImgControl1 = New Gma.QrCodeNet.Encoding.Windows.Forms.QrCodeImgControl()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.Tmr_UjBeolvKesl = New System.Windows.Forms.Timer(Me.components)
        Me.Tmr_nyomtatatKesl = New System.Windows.Forms.Timer(Me.components)
        Me.Tmr_logolas = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Tmr_QRRead = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Lbl_QRPrint_msgHeader = New System.Windows.Forms.Label()
        Me.Tmr_setFocus = New System.Windows.Forms.Timer(Me.components)
        Me.Tmr_QRRead2 = New System.Windows.Forms.Timer(Me.components)
        Me.Tmr_olvTiltEng = New System.Windows.Forms.Timer(Me.components)
        CType(Me.QrCodeImgControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Lbl_QRPrint_msg
        '
        Me.Lbl_QRPrint_msg.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Lbl_QRPrint_msg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Lbl_QRPrint_msg.Location = New System.Drawing.Point(192, 15)
        Me.Lbl_QRPrint_msg.Name = "Lbl_QRPrint_msg"
        Me.Lbl_QRPrint_msg.Size = New System.Drawing.Size(526, 446)
        Me.Lbl_QRPrint_msg.TabIndex = 0
        Me.Lbl_QRPrint_msg.Text = "Label1"
        '
        'BackgroundWorker1
        '
        '
        'Tmr_keresidotullepes
        '
        Me.Tmr_keresidotullepes.Interval = 6000
        '
        'QrCodeImgControl1
        '
        Me.QrCodeImgControl1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.QrCodeImgControl1.ErrorCorrectLevel = Gma.QrCodeNet.Encoding.ErrorCorrectionLevel.L
        Me.QrCodeImgControl1.Image = CType(resources.GetObject("QrCodeImgControl1.Image"), System.Drawing.Image)
        Me.QrCodeImgControl1.Location = New System.Drawing.Point(743, 15)
        Me.QrCodeImgControl1.Name = "QrCodeImgControl1"
        Me.QrCodeImgControl1.QuietZoneModule = Gma.QrCodeNet.Encoding.Windows.Render.QuietZoneModules.Two
        Me.QrCodeImgControl1.Size = New System.Drawing.Size(129, 129)
        Me.QrCodeImgControl1.TabIndex = 1
        Me.QrCodeImgControl1.TabStop = False
        Me.QrCodeImgControl1.Text = "HelloMelloEz aTeszt"
        Me.QrCodeImgControl1.Visible = False
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'Tmr_UjBeolvKesl
        '
        Me.Tmr_UjBeolvKesl.Interval = 4000
        '
        'Tmr_nyomtatatKesl
        '
        Me.Tmr_nyomtatatKesl.Interval = 300
        '
        'Tmr_logolas
        '
        Me.Tmr_logolas.Enabled = True
        Me.Tmr_logolas.Interval = 200
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(15, 15)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(150, 138)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PictureBox2.Location = New System.Drawing.Point(44, 179)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(100, 82)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TextBox1.Location = New System.Drawing.Point(196, 298)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(149, 20)
        Me.TextBox1.TabIndex = 8
        '
        'Tmr_QRRead
        '
        Me.Tmr_QRRead.Interval = 150
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.WebBrowser1)
        Me.Panel1.Controls.Add(Me.Lbl_QRPrint_msg)
        Me.Panel1.Controls.Add(Me.QrCodeImgControl1)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(38, 81)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(895, 487)
        Me.Panel1.TabIndex = 9
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(567, 32)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScrollBarsEnabled = False
        Me.WebBrowser1.Size = New System.Drawing.Size(170, 229)
        Me.WebBrowser1.TabIndex = 9
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Lbl_QRPrint_msgHeader)
        Me.Panel2.Location = New System.Drawing.Point(38, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(895, 63)
        Me.Panel2.TabIndex = 10
        '
        'Lbl_QRPrint_msgHeader
        '
        Me.Lbl_QRPrint_msgHeader.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Lbl_QRPrint_msgHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Lbl_QRPrint_msgHeader.Location = New System.Drawing.Point(13, 5)
        Me.Lbl_QRPrint_msgHeader.Name = "Lbl_QRPrint_msgHeader"
        Me.Lbl_QRPrint_msgHeader.Size = New System.Drawing.Size(860, 50)
        Me.Lbl_QRPrint_msgHeader.TabIndex = 0
        Me.Lbl_QRPrint_msgHeader.Text = "Header"
        Me.Lbl_QRPrint_msgHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Tmr_setFocus
        '
        Me.Tmr_setFocus.Interval = 2000
        '
        'Tmr_QRRead2
        '
        '
        'Tmr_olvTiltEng
        '
        Me.Tmr_olvTiltEng.Interval = 60000
        '
        'QRPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(973, 580)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "QRPrint"
        Me.Text = "QR Reader"
        CType(Me.QrCodeImgControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Lbl_QRPrint_msg As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Tmr_keresidotullepes As System.Windows.Forms.Timer
    Friend WithEvents QrCodeImgControl1 As Gma.QrCodeNet.Encoding.Windows.Forms.QrCodeImgControl
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Tmr_UjBeolvKesl As System.Windows.Forms.Timer
    Friend WithEvents Tmr_nyomtatatKesl As System.Windows.Forms.Timer
    Friend WithEvents Tmr_logolas As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Tmr_QRRead As System.Windows.Forms.Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_QRPrint_msgHeader As System.Windows.Forms.Label
    Friend WithEvents Tmr_setFocus As System.Windows.Forms.Timer
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Tmr_QRRead2 As System.Windows.Forms.Timer
    Friend WithEvents Tmr_olvTiltEng As System.Windows.Forms.Timer
End Class
