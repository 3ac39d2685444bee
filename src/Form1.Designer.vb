<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if components.Dispose throws.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button3 = New System.Windows.Forms.Button()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.Txt_log = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Lbl_PingMonitor = New System.Windows.Forms.Label()
        Me.Lbl_ConfShortName = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Btn_LoadQueriesList = New System.Windows.Forms.Button()
        Me.Btn_StartQueriesFunc = New System.Windows.Forms.Button()
        Me.Cmb_ListOfQueries = New System.Windows.Forms.ComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Txt_WinDevName = New System.Windows.Forms.TextBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Chk_gyorsOlvasasBeleptetesnel = New System.Windows.Forms.CheckBox()
        Me.Chk_logging = New System.Windows.Forms.CheckBox()
        Me.Chk_loggingDisp = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Txt_ConfPassw = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Chk_StopBeforePrinting = New System.Windows.Forms.CheckBox()
        Me.Chk_SpecialQR = New System.Windows.Forms.CheckBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Grp_ScannerType = New System.Windows.Forms.GroupBox()
        Me.Rb_Scanner_Datalogic = New System.Windows.Forms.RadioButton()
        Me.Rb_Scanner_Honeywel = New System.Windows.Forms.RadioButton()
        Me.Chk_FullList_WriteExist = New System.Windows.Forms.CheckBox()
        Me.Txt_PrintOutID_forFullList = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Btn_SendClientRequest = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Txt_Webserver_Link = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Txt_WinDevID = New System.Windows.Forms.TextBox()
        Me.Chk_HostesView = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Chk_Full_list_keret = New System.Windows.Forms.CheckBox()
        Me.Btn_ReadFullParticipants = New System.Windows.Forms.Button()
        Me.Txt_ConfID = New System.Windows.Forms.TextBox()
        Me.Btn_TicketFolder = New System.Windows.Forms.Button()
        Me.Lbl_TicketFolder = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Chk_A4BadgeWithTickets = New System.Windows.Forms.CheckBox()
        Me.Btn_KeyboardHookOFF = New System.Windows.Forms.Button()
        Me.Btn_KeyboardHookON = New System.Windows.Forms.Button()
        Me.Lbl_version = New System.Windows.Forms.Label()
        Me.Btn_CamRead = New System.Windows.Forms.Button()
        Me.Chk_printPreview = New System.Windows.Forms.CheckBox()
        Me.Btn_SettingReset = New System.Windows.Forms.Button()
        Me.Btn_setSave = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Txt_WelcomeBoard_WelcomeFrom = New System.Windows.Forms.TextBox()
        Me.Txt_WelcomeBoard_ListFrom = New System.Windows.Forms.TextBox()
        Me.Btn_Save_LogToWeb = New System.Windows.Forms.Button()
        Me.Btn_LogRefresh = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbl_mobFuncSelNev = New System.Windows.Forms.Label()
        Me.Btn_mobFuncPrint = New System.Windows.Forms.Button()
        Me.Btn_mob_Save = New System.Windows.Forms.Button()
        Me.Txt_mob_nev3 = New System.Windows.Forms.TextBox()
        Me.Btn_mob_func3 = New System.Windows.Forms.Button()
        Me.Cmb_mob_func3 = New System.Windows.Forms.ComboBox()
        Me.Txt_mob_link3 = New System.Windows.Forms.TextBox()
        Me.Txt_mob_nev2 = New System.Windows.Forms.TextBox()
        Me.Btn_mob_func2 = New System.Windows.Forms.Button()
        Me.Cmb_mob_func2 = New System.Windows.Forms.ComboBox()
        Me.Txt_mob_link2 = New System.Windows.Forms.TextBox()
        Me.Txt_mob_nev1 = New System.Windows.Forms.TextBox()
        Me.Btn_mob_func1 = New System.Windows.Forms.Button()
        Me.Cmb_mob_func1 = New System.Windows.Forms.ComboBox()
        Me.Txt_mob_link1 = New System.Windows.Forms.TextBox()
        Me.QrCodeImgControl1 = New Gma.QrCodeNet.Encoding.Windows.Forms.QrCodeImgControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Btn_Func8 = New System.Windows.Forms.Button()
        Me.Btn_Func7 = New System.Windows.Forms.Button()
        Me.Btn_Func6 = New System.Windows.Forms.Button()
        Me.Btn_Func5 = New System.Windows.Forms.Button()
        Me.Btn_Func4 = New System.Windows.Forms.Button()
        Me.Btn_Func3 = New System.Windows.Forms.Button()
        Me.Btn_Func2 = New System.Windows.Forms.Button()
        Me.Btn_Func1 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Chk_FuncEn8 = New System.Windows.Forms.CheckBox()
        Me.Chk_FuncEn7 = New System.Windows.Forms.CheckBox()
        Me.Chk_FuncEn6 = New System.Windows.Forms.CheckBox()
        Me.Txt_FuncName8 = New System.Windows.Forms.TextBox()
        Me.Txt_FuncLink8 = New System.Windows.Forms.TextBox()
        Me.Txt_FuncName7 = New System.Windows.Forms.TextBox()
        Me.Txt_FuncLink7 = New System.Windows.Forms.TextBox()
        Me.Txt_FuncName6 = New System.Windows.Forms.TextBox()
        Me.Txt_FuncLink6 = New System.Windows.Forms.TextBox()
        Me.Chk_FuncEn5 = New System.Windows.Forms.CheckBox()
        Me.Chk_FuncEn4 = New System.Windows.Forms.CheckBox()
        Me.Chk_FuncEn3 = New System.Windows.Forms.CheckBox()
        Me.Chk_FuncEn2 = New System.Windows.Forms.CheckBox()
        Me.Chk_FuncEn1 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txt_FuncName5 = New System.Windows.Forms.TextBox()
        Me.Txt_FuncLink5 = New System.Windows.Forms.TextBox()
        Me.Txt_FuncName4 = New System.Windows.Forms.TextBox()
        Me.Txt_FuncLink4 = New System.Windows.Forms.TextBox()
        Me.Txt_FuncName3 = New System.Windows.Forms.TextBox()
        Me.Txt_FuncLink3 = New System.Windows.Forms.TextBox()
        Me.Txt_FuncName2 = New System.Windows.Forms.TextBox()
        Me.Txt_FuncLink2 = New System.Windows.Forms.TextBox()
        Me.Txt_FuncName1 = New System.Windows.Forms.TextBox()
        Me.Txt_FuncLink1 = New System.Windows.Forms.TextBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Tmr_webcamRead = New System.Windows.Forms.Timer(Me.components)
        Me.Tmr_nyomtatatKesl = New System.Windows.Forms.Timer(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Tmr_hookNewReadSafety = New System.Windows.Forms.Timer(Me.components)
        Me.Tmr_hookNewReadSafety2 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker_Ping = New System.ComponentModel.BackgroundWorker()
        Me.Timer_pingMonitor = New System.Windows.Forms.Timer(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Btn_Bck_colors = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Grp_ScannerType.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.QrCodeImgControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(996, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Print"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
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
        'Txt_log
        '
        Me.Txt_log.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!)
        Me.Txt_log.Location = New System.Drawing.Point(11, 6)
        Me.Txt_log.Multiline = True
        Me.Txt_log.Name = "Txt_log"
        Me.Txt_log.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt_log.Size = New System.Drawing.Size(1059, 379)
        Me.Txt_log.TabIndex = 4
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(4, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1112, 524)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TabPage1.Controls.Add(Me.Lbl_PingMonitor)
        Me.TabPage1.Controls.Add(Me.Lbl_ConfShortName)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Btn_LoadQueriesList)
        Me.TabPage1.Controls.Add(Me.Btn_StartQueriesFunc)
        Me.TabPage1.Controls.Add(Me.Cmb_ListOfQueries)
        Me.TabPage1.Location = New System.Drawing.Point(4, 33)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1104, 487)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = " Functions"
        '
        'Lbl_PingMonitor
        '
        Me.Lbl_PingMonitor.Location = New System.Drawing.Point(16, 447)
        Me.Lbl_PingMonitor.Name = "Lbl_PingMonitor"
        Me.Lbl_PingMonitor.Size = New System.Drawing.Size(1065, 24)
        Me.Lbl_PingMonitor.TabIndex = 53
        Me.Lbl_PingMonitor.Text = "Network Monitor"
        Me.Lbl_PingMonitor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_ConfShortName
        '
        Me.Lbl_ConfShortName.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Lbl_ConfShortName.Location = New System.Drawing.Point(388, 18)
        Me.Lbl_ConfShortName.Name = "Lbl_ConfShortName"
        Me.Lbl_ConfShortName.Size = New System.Drawing.Size(337, 41)
        Me.Lbl_ConfShortName.TabIndex = 52
        Me.Lbl_ConfShortName.Text = "ConfName"
        Me.Lbl_ConfShortName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(274, 147)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(337, 24)
        Me.Label15.TabIndex = 51
        Me.Label15.Text = "Funkció választás / select functions"
        '
        'Btn_LoadQueriesList
        '
        Me.Btn_LoadQueriesList.Location = New System.Drawing.Point(278, 71)
        Me.Btn_LoadQueriesList.Name = "Btn_LoadQueriesList"
        Me.Btn_LoadQueriesList.Size = New System.Drawing.Size(557, 51)
        Me.Btn_LoadQueriesList.TabIndex = 50
        Me.Btn_LoadQueriesList.Text = "Funkciólista frissítése / Refresh list of functions"
        Me.Btn_LoadQueriesList.UseVisualStyleBackColor = True
        '
        'Btn_StartQueriesFunc
        '
        Me.Btn_StartQueriesFunc.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_StartQueriesFunc.Location = New System.Drawing.Point(278, 276)
        Me.Btn_StartQueriesFunc.Name = "Btn_StartQueriesFunc"
        Me.Btn_StartQueriesFunc.Size = New System.Drawing.Size(557, 119)
        Me.Btn_StartQueriesFunc.TabIndex = 15
        Me.Btn_StartQueriesFunc.Text = "Indítás / Start"
        Me.Btn_StartQueriesFunc.UseVisualStyleBackColor = True
        '
        'Cmb_ListOfQueries
        '
        Me.Cmb_ListOfQueries.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmb_ListOfQueries.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmb_ListOfQueries.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Cmb_ListOfQueries.FormattingEnabled = True
        Me.Cmb_ListOfQueries.ItemHeight = 37
        Me.Cmb_ListOfQueries.Location = New System.Drawing.Point(278, 174)
        Me.Cmb_ListOfQueries.Name = "Cmb_ListOfQueries"
        Me.Cmb_ListOfQueries.Size = New System.Drawing.Size(557, 45)
        Me.Cmb_ListOfQueries.TabIndex = 14
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Btn_Bck_colors)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.Txt_WinDevName)
        Me.TabPage2.Controls.Add(Me.Button8)
        Me.TabPage2.Controls.Add(Me.Chk_gyorsOlvasasBeleptetesnel)
        Me.TabPage2.Controls.Add(Me.Chk_logging)
        Me.TabPage2.Controls.Add(Me.Chk_loggingDisp)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.Txt_ConfPassw)
        Me.TabPage2.Controls.Add(Me.Button7)
        Me.TabPage2.Controls.Add(Me.Button6)
        Me.TabPage2.Controls.Add(Me.Chk_StopBeforePrinting)
        Me.TabPage2.Controls.Add(Me.Chk_SpecialQR)
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Controls.Add(Me.Grp_ScannerType)
        Me.TabPage2.Controls.Add(Me.Chk_FullList_WriteExist)
        Me.TabPage2.Controls.Add(Me.Txt_PrintOutID_forFullList)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.Btn_SendClientRequest)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.Txt_Webserver_Link)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Txt_WinDevID)
        Me.TabPage2.Controls.Add(Me.Chk_HostesView)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.Button4)
        Me.TabPage2.Controls.Add(Me.Chk_Full_list_keret)
        Me.TabPage2.Controls.Add(Me.Btn_ReadFullParticipants)
        Me.TabPage2.Controls.Add(Me.Txt_ConfID)
        Me.TabPage2.Controls.Add(Me.Btn_TicketFolder)
        Me.TabPage2.Controls.Add(Me.Lbl_TicketFolder)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Chk_A4BadgeWithTickets)
        Me.TabPage2.Controls.Add(Me.Btn_KeyboardHookOFF)
        Me.TabPage2.Controls.Add(Me.Btn_KeyboardHookON)
        Me.TabPage2.Controls.Add(Me.Lbl_version)
        Me.TabPage2.Controls.Add(Me.Btn_CamRead)
        Me.TabPage2.Controls.Add(Me.Chk_printPreview)
        Me.TabPage2.Controls.Add(Me.Btn_SettingReset)
        Me.TabPage2.Controls.Add(Me.Btn_setSave)
        Me.TabPage2.Location = New System.Drawing.Point(4, 33)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1104, 487)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = " Setings"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label19.Location = New System.Drawing.Point(31, 100)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(96, 20)
        Me.Label19.TabIndex = 98
        Me.Label19.Text = "Eszköz Név:"
        '
        'Txt_WinDevName
        '
        Me.Txt_WinDevName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_WinDevName.Location = New System.Drawing.Point(208, 102)
        Me.Txt_WinDevName.Name = "Txt_WinDevName"
        Me.Txt_WinDevName.Size = New System.Drawing.Size(133, 20)
        Me.Txt_WinDevName.TabIndex = 97
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(589, 12)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(151, 30)
        Me.Button8.TabIndex = 96
        Me.Button8.Text = "Button8"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Chk_gyorsOlvasasBeleptetesnel
        '
        Me.Chk_gyorsOlvasasBeleptetesnel.AutoSize = True
        Me.Chk_gyorsOlvasasBeleptetesnel.Location = New System.Drawing.Point(647, 391)
        Me.Chk_gyorsOlvasasBeleptetesnel.Name = "Chk_gyorsOlvasasBeleptetesnel"
        Me.Chk_gyorsOlvasasBeleptetesnel.Size = New System.Drawing.Size(330, 28)
        Me.Chk_gyorsOlvasasBeleptetesnel.TabIndex = 95
        Me.Chk_gyorsOlvasasBeleptetesnel.Text = "Gyors olvasás beléptetés esetén"
        Me.Chk_gyorsOlvasasBeleptetesnel.UseVisualStyleBackColor = True
        '
        'Chk_logging
        '
        Me.Chk_logging.AutoSize = True
        Me.Chk_logging.Checked = True
        Me.Chk_logging.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_logging.Location = New System.Drawing.Point(647, 334)
        Me.Chk_logging.Name = "Chk_logging"
        Me.Chk_logging.Size = New System.Drawing.Size(102, 28)
        Me.Chk_logging.TabIndex = 94
        Me.Chk_logging.Text = "Logolás"
        Me.Chk_logging.UseVisualStyleBackColor = True
        '
        'Chk_loggingDisp
        '
        Me.Chk_loggingDisp.AutoSize = True
        Me.Chk_loggingDisp.Location = New System.Drawing.Point(647, 362)
        Me.Chk_loggingDisp.Name = "Chk_loggingDisp"
        Me.Chk_loggingDisp.Size = New System.Drawing.Size(235, 28)
        Me.Chk_loggingDisp.TabIndex = 93
        Me.Chk_loggingDisp.Text = "Logolás képernyőre is"
        Me.Chk_loggingDisp.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label18.Location = New System.Drawing.Point(293, 34)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(142, 20)
        Me.Label18.TabIndex = 92
        Me.Label18.Text = "Konferencia jelszó:"
        '
        'Txt_ConfPassw
        '
        Me.Txt_ConfPassw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_ConfPassw.Location = New System.Drawing.Point(441, 34)
        Me.Txt_ConfPassw.Name = "Txt_ConfPassw"
        Me.Txt_ConfPassw.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Txt_ConfPassw.Size = New System.Drawing.Size(81, 22)
        Me.Txt_ConfPassw.TabIndex = 91
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(423, 342)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(143, 71)
        Me.Button7.TabIndex = 90
        Me.Button7.Text = "Welcome board"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(365, 359)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 89
        Me.Button6.Text = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'Chk_StopBeforePrinting
        '
        Me.Chk_StopBeforePrinting.AutoSize = True
        Me.Chk_StopBeforePrinting.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Chk_StopBeforePrinting.Location = New System.Drawing.Point(36, 419)
        Me.Chk_StopBeforePrinting.Name = "Chk_StopBeforePrinting"
        Me.Chk_StopBeforePrinting.Size = New System.Drawing.Size(405, 24)
        Me.Chk_StopBeforePrinting.TabIndex = 88
        Me.Chk_StopBeforePrinting.Text = "Nyomtatás előtt megállás / Stop before printing"
        Me.Chk_StopBeforePrinting.UseVisualStyleBackColor = True
        '
        'Chk_SpecialQR
        '
        Me.Chk_SpecialQR.AutoSize = True
        Me.Chk_SpecialQR.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Chk_SpecialQR.Location = New System.Drawing.Point(864, 272)
        Me.Chk_SpecialQR.Name = "Chk_SpecialQR"
        Me.Chk_SpecialQR.Size = New System.Drawing.Size(162, 24)
        Me.Chk_SpecialQR.TabIndex = 87
        Me.Chk_SpecialQR.Text = "Special QR code"
        Me.Chk_SpecialQR.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(413, 230)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(125, 58)
        Me.Button5.TabIndex = 86
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Grp_ScannerType
        '
        Me.Grp_ScannerType.Controls.Add(Me.Rb_Scanner_Datalogic)
        Me.Grp_ScannerType.Controls.Add(Me.Rb_Scanner_Honeywel)
        Me.Grp_ScannerType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Grp_ScannerType.Location = New System.Drawing.Point(851, 102)
        Me.Grp_ScannerType.Name = "Grp_ScannerType"
        Me.Grp_ScannerType.Size = New System.Drawing.Size(200, 100)
        Me.Grp_ScannerType.TabIndex = 85
        Me.Grp_ScannerType.TabStop = False
        Me.Grp_ScannerType.Text = "Scanner"
        '
        'Rb_Scanner_Datalogic
        '
        Me.Rb_Scanner_Datalogic.AutoSize = True
        Me.Rb_Scanner_Datalogic.Location = New System.Drawing.Point(22, 54)
        Me.Rb_Scanner_Datalogic.Name = "Rb_Scanner_Datalogic"
        Me.Rb_Scanner_Datalogic.Size = New System.Drawing.Size(97, 20)
        Me.Rb_Scanner_Datalogic.TabIndex = 1
        Me.Rb_Scanner_Datalogic.Text = "DataLogic"
        Me.Rb_Scanner_Datalogic.UseVisualStyleBackColor = True
        '
        'Rb_Scanner_Honeywel
        '
        Me.Rb_Scanner_Honeywel.AutoSize = True
        Me.Rb_Scanner_Honeywel.Checked = True
        Me.Rb_Scanner_Honeywel.Location = New System.Drawing.Point(22, 28)
        Me.Rb_Scanner_Honeywel.Name = "Rb_Scanner_Honeywel"
        Me.Rb_Scanner_Honeywel.Size = New System.Drawing.Size(94, 20)
        Me.Rb_Scanner_Honeywel.TabIndex = 0
        Me.Rb_Scanner_Honeywel.TabStop = True
        Me.Rb_Scanner_Honeywel.Text = "Honeywel"
        Me.Rb_Scanner_Honeywel.UseVisualStyleBackColor = True
        '
        'Chk_FullList_WriteExist
        '
        Me.Chk_FullList_WriteExist.AutoSize = True
        Me.Chk_FullList_WriteExist.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Chk_FullList_WriteExist.Location = New System.Drawing.Point(643, 300)
        Me.Chk_FullList_WriteExist.Name = "Chk_FullList_WriteExist"
        Me.Chk_FullList_WriteExist.Size = New System.Drawing.Size(137, 20)
        Me.Chk_FullList_WriteExist.TabIndex = 84
        Me.Chk_FullList_WriteExist.Text = "Meglévő felülírása"
        Me.Chk_FullList_WriteExist.UseVisualStyleBackColor = True
        Me.Chk_FullList_WriteExist.Visible = False
        '
        'Txt_PrintOutID_forFullList
        '
        Me.Txt_PrintOutID_forFullList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_PrintOutID_forFullList.Location = New System.Drawing.Point(643, 272)
        Me.Txt_PrintOutID_forFullList.Name = "Txt_PrintOutID_forFullList"
        Me.Txt_PrintOutID_forFullList.Size = New System.Drawing.Size(44, 22)
        Me.Txt_PrintOutID_forFullList.TabIndex = 83
        Me.Txt_PrintOutID_forFullList.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label17.Location = New System.Drawing.Point(640, 253)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(109, 16)
        Me.Label17.TabIndex = 82
        Me.Label17.Text = "Printout sorszám:"
        Me.Label17.Visible = False
        '
        'Btn_SendClientRequest
        '
        Me.Btn_SendClientRequest.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_SendClientRequest.Location = New System.Drawing.Point(567, 69)
        Me.Btn_SendClientRequest.Name = "Btn_SendClientRequest"
        Me.Btn_SendClientRequest.Size = New System.Drawing.Size(213, 31)
        Me.Btn_SendClientRequest.TabIndex = 81
        Me.Btn_SendClientRequest.Text = "Engedély kérés / Ask permission"
        Me.Btn_SendClientRequest.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label14.Location = New System.Drawing.Point(32, 141)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(67, 20)
        Me.Label14.TabIndex = 80
        Me.Label14.Text = "Szerver:"
        '
        'Txt_Webserver_Link
        '
        Me.Txt_Webserver_Link.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_Webserver_Link.Location = New System.Drawing.Point(209, 143)
        Me.Txt_Webserver_Link.Name = "Txt_Webserver_Link"
        Me.Txt_Webserver_Link.Size = New System.Drawing.Size(314, 20)
        Me.Txt_Webserver_Link.TabIndex = 79
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label16.Location = New System.Drawing.Point(32, 74)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(138, 20)
        Me.Label16.TabIndex = 57
        Me.Label16.Text = "Eszköz azonosító:"
        '
        'Txt_WinDevID
        '
        Me.Txt_WinDevID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_WinDevID.Location = New System.Drawing.Point(209, 74)
        Me.Txt_WinDevID.Name = "Txt_WinDevID"
        Me.Txt_WinDevID.ReadOnly = True
        Me.Txt_WinDevID.Size = New System.Drawing.Size(314, 22)
        Me.Txt_WinDevID.TabIndex = 56
        '
        'Chk_HostesView
        '
        Me.Chk_HostesView.AutoSize = True
        Me.Chk_HostesView.Enabled = False
        Me.Chk_HostesView.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Chk_HostesView.Location = New System.Drawing.Point(36, 359)
        Me.Chk_HostesView.Name = "Chk_HostesView"
        Me.Chk_HostesView.Size = New System.Drawing.Size(128, 24)
        Me.Chk_HostesView.TabIndex = 55
        Me.Chk_HostesView.Text = "Hostes View"
        Me.Chk_HostesView.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label13.Location = New System.Drawing.Point(32, 34)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(119, 20)
        Me.Label13.TabIndex = 53
        Me.Label13.Text = "Konferencia ID:"
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button4.Location = New System.Drawing.Point(963, 344)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(122, 50)
        Me.Button4.TabIndex = 52
        Me.Button4.Text = "Android ny."
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Chk_Full_list_keret
        '
        Me.Chk_Full_list_keret.AutoSize = True
        Me.Chk_Full_list_keret.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Chk_Full_list_keret.Location = New System.Drawing.Point(640, 169)
        Me.Chk_Full_list_keret.Name = "Chk_Full_list_keret"
        Me.Chk_Full_list_keret.Size = New System.Drawing.Size(100, 20)
        Me.Chk_Full_list_keret.TabIndex = 51
        Me.Chk_Full_list_keret.Text = "Keret nyomt."
        Me.Chk_Full_list_keret.UseVisualStyleBackColor = True
        Me.Chk_Full_list_keret.Visible = False
        '
        'Btn_ReadFullParticipants
        '
        Me.Btn_ReadFullParticipants.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_ReadFullParticipants.Location = New System.Drawing.Point(640, 195)
        Me.Btn_ReadFullParticipants.Name = "Btn_ReadFullParticipants"
        Me.Btn_ReadFullParticipants.Size = New System.Drawing.Size(122, 51)
        Me.Btn_ReadFullParticipants.TabIndex = 50
        Me.Btn_ReadFullParticipants.Text = "Teljes Lista Nyomtatása"
        Me.Btn_ReadFullParticipants.UseVisualStyleBackColor = True
        Me.Btn_ReadFullParticipants.Visible = False
        '
        'Txt_ConfID
        '
        Me.Txt_ConfID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_ConfID.Location = New System.Drawing.Point(209, 32)
        Me.Txt_ConfID.Name = "Txt_ConfID"
        Me.Txt_ConfID.Size = New System.Drawing.Size(60, 22)
        Me.Txt_ConfID.TabIndex = 48
        '
        'Btn_TicketFolder
        '
        Me.Btn_TicketFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_TicketFolder.Location = New System.Drawing.Point(36, 230)
        Me.Btn_TicketFolder.Name = "Btn_TicketFolder"
        Me.Btn_TicketFolder.Size = New System.Drawing.Size(205, 35)
        Me.Btn_TicketFolder.TabIndex = 47
        Me.Btn_TicketFolder.Text = "Könyvtár választás"
        Me.Btn_TicketFolder.UseVisualStyleBackColor = True
        '
        'Lbl_TicketFolder
        '
        Me.Lbl_TicketFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Lbl_TicketFolder.Location = New System.Drawing.Point(33, 204)
        Me.Lbl_TicketFolder.Name = "Lbl_TicketFolder"
        Me.Lbl_TicketFolder.Size = New System.Drawing.Size(439, 17)
        Me.Lbl_TicketFolder.TabIndex = 46
        Me.Lbl_TicketFolder.Text = "Jegyek képkönyvtára"
        Me.Lbl_TicketFolder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.Location = New System.Drawing.Point(32, 180)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(161, 20)
        Me.Label11.TabIndex = 45
        Me.Label11.Text = "Jegyek képkönyvtára:"
        '
        'Chk_A4BadgeWithTickets
        '
        Me.Chk_A4BadgeWithTickets.AutoSize = True
        Me.Chk_A4BadgeWithTickets.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Chk_A4BadgeWithTickets.Location = New System.Drawing.Point(36, 285)
        Me.Chk_A4BadgeWithTickets.Name = "Chk_A4BadgeWithTickets"
        Me.Chk_A4BadgeWithTickets.Size = New System.Drawing.Size(277, 24)
        Me.Chk_A4BadgeWithTickets.TabIndex = 43
        Me.Chk_A4BadgeWithTickets.Text = "A4 badge nyomtatás  jegyekkel"
        Me.Chk_A4BadgeWithTickets.UseVisualStyleBackColor = True
        Me.Chk_A4BadgeWithTickets.Visible = False
        '
        'Btn_KeyboardHookOFF
        '
        Me.Btn_KeyboardHookOFF.Enabled = False
        Me.Btn_KeyboardHookOFF.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_KeyboardHookOFF.Location = New System.Drawing.Point(951, 6)
        Me.Btn_KeyboardHookOFF.Name = "Btn_KeyboardHookOFF"
        Me.Btn_KeyboardHookOFF.Size = New System.Drawing.Size(147, 82)
        Me.Btn_KeyboardHookOFF.TabIndex = 42
        Me.Btn_KeyboardHookOFF.Text = "Bill. háttér figyelés KI / Listen in background OFF"
        Me.Btn_KeyboardHookOFF.UseVisualStyleBackColor = True
        '
        'Btn_KeyboardHookON
        '
        Me.Btn_KeyboardHookON.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_KeyboardHookON.Location = New System.Drawing.Point(804, 6)
        Me.Btn_KeyboardHookON.Name = "Btn_KeyboardHookON"
        Me.Btn_KeyboardHookON.Size = New System.Drawing.Size(141, 82)
        Me.Btn_KeyboardHookON.TabIndex = 41
        Me.Btn_KeyboardHookON.Text = "Bill. háttér figyelés BE / Listen in bacground ON"
        Me.Btn_KeyboardHookON.UseVisualStyleBackColor = True
        '
        'Lbl_version
        '
        Me.Lbl_version.AutoSize = True
        Me.Lbl_version.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Lbl_version.Location = New System.Drawing.Point(33, 453)
        Me.Lbl_version.Name = "Lbl_version"
        Me.Lbl_version.Size = New System.Drawing.Size(32, 16)
        Me.Lbl_version.TabIndex = 40
        Me.Lbl_version.Text = "Ver."
        '
        'Btn_CamRead
        '
        Me.Btn_CamRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_CamRead.Location = New System.Drawing.Point(827, 211)
        Me.Btn_CamRead.Name = "Btn_CamRead"
        Me.Btn_CamRead.Size = New System.Drawing.Size(255, 36)
        Me.Btn_CamRead.TabIndex = 37
        Me.Btn_CamRead.Text = "Start Webcam scan"
        Me.Btn_CamRead.UseVisualStyleBackColor = True
        Me.Btn_CamRead.Visible = False
        '
        'Chk_printPreview
        '
        Me.Chk_printPreview.AutoSize = True
        Me.Chk_printPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Chk_printPreview.Location = New System.Drawing.Point(36, 389)
        Me.Chk_printPreview.Name = "Chk_printPreview"
        Me.Chk_printPreview.Size = New System.Drawing.Size(275, 24)
        Me.Chk_printPreview.TabIndex = 36
        Me.Chk_printPreview.Text = "Nyomtatási kép / print prevwiev"
        Me.Chk_printPreview.UseVisualStyleBackColor = True
        '
        'Btn_SettingReset
        '
        Me.Btn_SettingReset.Location = New System.Drawing.Point(640, 434)
        Me.Btn_SettingReset.Name = "Btn_SettingReset"
        Me.Btn_SettingReset.Size = New System.Drawing.Size(232, 35)
        Me.Btn_SettingReset.TabIndex = 35
        Me.Btn_SettingReset.Text = "Alaphelyzet / defaults"
        Me.Btn_SettingReset.UseVisualStyleBackColor = True
        '
        'Btn_setSave
        '
        Me.Btn_setSave.Location = New System.Drawing.Point(895, 434)
        Me.Btn_setSave.Name = "Btn_setSave"
        Me.Btn_setSave.Size = New System.Drawing.Size(190, 35)
        Me.Btn_setSave.TabIndex = 20
        Me.Btn_setSave.Text = "Mentés / Save"
        Me.Btn_setSave.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Txt_WelcomeBoard_WelcomeFrom)
        Me.TabPage3.Controls.Add(Me.Txt_WelcomeBoard_ListFrom)
        Me.TabPage3.Controls.Add(Me.Btn_Save_LogToWeb)
        Me.TabPage3.Controls.Add(Me.Btn_LogRefresh)
        Me.TabPage3.Controls.Add(Me.Txt_log)
        Me.TabPage3.Location = New System.Drawing.Point(4, 33)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1104, 487)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = " Log "
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Txt_WelcomeBoard_WelcomeFrom
        '
        Me.Txt_WelcomeBoard_WelcomeFrom.Location = New System.Drawing.Point(291, 433)
        Me.Txt_WelcomeBoard_WelcomeFrom.Name = "Txt_WelcomeBoard_WelcomeFrom"
        Me.Txt_WelcomeBoard_WelcomeFrom.Size = New System.Drawing.Size(167, 29)
        Me.Txt_WelcomeBoard_WelcomeFrom.TabIndex = 8
        '
        'Txt_WelcomeBoard_ListFrom
        '
        Me.Txt_WelcomeBoard_ListFrom.Location = New System.Drawing.Point(291, 398)
        Me.Txt_WelcomeBoard_ListFrom.Name = "Txt_WelcomeBoard_ListFrom"
        Me.Txt_WelcomeBoard_ListFrom.Size = New System.Drawing.Size(167, 29)
        Me.Txt_WelcomeBoard_ListFrom.TabIndex = 7
        '
        'Btn_Save_LogToWeb
        '
        Me.Btn_Save_LogToWeb.Location = New System.Drawing.Point(576, 392)
        Me.Btn_Save_LogToWeb.Name = "Btn_Save_LogToWeb"
        Me.Btn_Save_LogToWeb.Size = New System.Drawing.Size(276, 35)
        Me.Btn_Save_LogToWeb.TabIndex = 6
        Me.Btn_Save_LogToWeb.Text = "Log feltöltés / upload log"
        Me.Btn_Save_LogToWeb.UseVisualStyleBackColor = True
        '
        'Btn_LogRefresh
        '
        Me.Btn_LogRefresh.Location = New System.Drawing.Point(858, 392)
        Me.Btn_LogRefresh.Name = "Btn_LogRefresh"
        Me.Btn_LogRefresh.Size = New System.Drawing.Size(212, 35)
        Me.Btn_LogRefresh.TabIndex = 5
        Me.Btn_LogRefresh.Text = "Frissít / refresh"
        Me.Btn_LogRefresh.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TabPage4.Controls.Add(Me.Label12)
        Me.TabPage4.Controls.Add(Me.lbl_mobFuncSelNev)
        Me.TabPage4.Controls.Add(Me.Btn_mobFuncPrint)
        Me.TabPage4.Controls.Add(Me.Btn_mob_Save)
        Me.TabPage4.Controls.Add(Me.Txt_mob_nev3)
        Me.TabPage4.Controls.Add(Me.Btn_mob_func3)
        Me.TabPage4.Controls.Add(Me.Cmb_mob_func3)
        Me.TabPage4.Controls.Add(Me.Txt_mob_link3)
        Me.TabPage4.Controls.Add(Me.Txt_mob_nev2)
        Me.TabPage4.Controls.Add(Me.Btn_mob_func2)
        Me.TabPage4.Controls.Add(Me.Cmb_mob_func2)
        Me.TabPage4.Controls.Add(Me.Txt_mob_link2)
        Me.TabPage4.Controls.Add(Me.Txt_mob_nev1)
        Me.TabPage4.Controls.Add(Me.Btn_mob_func1)
        Me.TabPage4.Controls.Add(Me.Cmb_mob_func1)
        Me.TabPage4.Controls.Add(Me.Txt_mob_link1)
        Me.TabPage4.Controls.Add(Me.QrCodeImgControl1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 33)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1104, 487)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "  Mobil  "
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label12.Location = New System.Drawing.Point(886, 59)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(123, 16)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "A6 Badge, középre"
        '
        'lbl_mobFuncSelNev
        '
        Me.lbl_mobFuncSelNev.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_mobFuncSelNev.Location = New System.Drawing.Point(819, 295)
        Me.lbl_mobFuncSelNev.Name = "lbl_mobFuncSelNev"
        Me.lbl_mobFuncSelNev.Size = New System.Drawing.Size(263, 53)
        Me.lbl_mobFuncSelNev.TabIndex = 17
        Me.lbl_mobFuncSelNev.Text = "Nev"
        Me.lbl_mobFuncSelNev.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Btn_mobFuncPrint
        '
        Me.Btn_mobFuncPrint.Location = New System.Drawing.Point(871, 26)
        Me.Btn_mobFuncPrint.Name = "Btn_mobFuncPrint"
        Me.Btn_mobFuncPrint.Size = New System.Drawing.Size(151, 32)
        Me.Btn_mobFuncPrint.TabIndex = 16
        Me.Btn_mobFuncPrint.Text = "Nyomtat"
        Me.Btn_mobFuncPrint.UseVisualStyleBackColor = True
        Me.Btn_mobFuncPrint.Visible = False
        '
        'Btn_mob_Save
        '
        Me.Btn_mob_Save.Location = New System.Drawing.Point(200, 357)
        Me.Btn_mob_Save.Name = "Btn_mob_Save"
        Me.Btn_mob_Save.Size = New System.Drawing.Size(120, 32)
        Me.Btn_mob_Save.TabIndex = 15
        Me.Btn_mob_Save.Text = "Mentés"
        Me.Btn_mob_Save.UseVisualStyleBackColor = True
        '
        'Txt_mob_nev3
        '
        Me.Txt_mob_nev3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_mob_nev3.Location = New System.Drawing.Point(200, 294)
        Me.Txt_mob_nev3.MaxLength = 20
        Me.Txt_mob_nev3.Name = "Txt_mob_nev3"
        Me.Txt_mob_nev3.Size = New System.Drawing.Size(240, 22)
        Me.Txt_mob_nev3.TabIndex = 14
        '
        'Btn_mob_func3
        '
        Me.Btn_mob_func3.Location = New System.Drawing.Point(615, 263)
        Me.Btn_mob_func3.Name = "Btn_mob_func3"
        Me.Btn_mob_func3.Size = New System.Drawing.Size(120, 32)
        Me.Btn_mob_func3.TabIndex = 13
        Me.Btn_mob_func3.Text = "Generálás"
        Me.Btn_mob_func3.UseVisualStyleBackColor = True
        '
        'Cmb_mob_func3
        '
        Me.Cmb_mob_func3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Cmb_mob_func3.FormattingEnabled = True
        Me.Cmb_mob_func3.Location = New System.Drawing.Point(29, 263)
        Me.Cmb_mob_func3.Name = "Cmb_mob_func3"
        Me.Cmb_mob_func3.Size = New System.Drawing.Size(153, 28)
        Me.Cmb_mob_func3.TabIndex = 12
        '
        'Txt_mob_link3
        '
        Me.Txt_mob_link3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_mob_link3.Location = New System.Drawing.Point(200, 266)
        Me.Txt_mob_link3.Name = "Txt_mob_link3"
        Me.Txt_mob_link3.Size = New System.Drawing.Size(402, 22)
        Me.Txt_mob_link3.TabIndex = 11
        '
        'Txt_mob_nev2
        '
        Me.Txt_mob_nev2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_mob_nev2.Location = New System.Drawing.Point(200, 193)
        Me.Txt_mob_nev2.MaxLength = 20
        Me.Txt_mob_nev2.Name = "Txt_mob_nev2"
        Me.Txt_mob_nev2.Size = New System.Drawing.Size(240, 22)
        Me.Txt_mob_nev2.TabIndex = 10
        '
        'Btn_mob_func2
        '
        Me.Btn_mob_func2.Location = New System.Drawing.Point(615, 162)
        Me.Btn_mob_func2.Name = "Btn_mob_func2"
        Me.Btn_mob_func2.Size = New System.Drawing.Size(120, 32)
        Me.Btn_mob_func2.TabIndex = 9
        Me.Btn_mob_func2.Text = "Generálás"
        Me.Btn_mob_func2.UseVisualStyleBackColor = True
        '
        'Cmb_mob_func2
        '
        Me.Cmb_mob_func2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Cmb_mob_func2.FormattingEnabled = True
        Me.Cmb_mob_func2.Location = New System.Drawing.Point(29, 162)
        Me.Cmb_mob_func2.Name = "Cmb_mob_func2"
        Me.Cmb_mob_func2.Size = New System.Drawing.Size(153, 28)
        Me.Cmb_mob_func2.TabIndex = 8
        '
        'Txt_mob_link2
        '
        Me.Txt_mob_link2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_mob_link2.Location = New System.Drawing.Point(200, 165)
        Me.Txt_mob_link2.Name = "Txt_mob_link2"
        Me.Txt_mob_link2.Size = New System.Drawing.Size(402, 22)
        Me.Txt_mob_link2.TabIndex = 7
        '
        'Txt_mob_nev1
        '
        Me.Txt_mob_nev1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_mob_nev1.Location = New System.Drawing.Point(200, 91)
        Me.Txt_mob_nev1.MaxLength = 20
        Me.Txt_mob_nev1.Name = "Txt_mob_nev1"
        Me.Txt_mob_nev1.Size = New System.Drawing.Size(240, 22)
        Me.Txt_mob_nev1.TabIndex = 6
        '
        'Btn_mob_func1
        '
        Me.Btn_mob_func1.Location = New System.Drawing.Point(615, 60)
        Me.Btn_mob_func1.Name = "Btn_mob_func1"
        Me.Btn_mob_func1.Size = New System.Drawing.Size(120, 32)
        Me.Btn_mob_func1.TabIndex = 5
        Me.Btn_mob_func1.Text = "Generálás"
        Me.Btn_mob_func1.UseVisualStyleBackColor = True
        '
        'Cmb_mob_func1
        '
        Me.Cmb_mob_func1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Cmb_mob_func1.FormattingEnabled = True
        Me.Cmb_mob_func1.Location = New System.Drawing.Point(29, 60)
        Me.Cmb_mob_func1.Name = "Cmb_mob_func1"
        Me.Cmb_mob_func1.Size = New System.Drawing.Size(153, 28)
        Me.Cmb_mob_func1.TabIndex = 4
        '
        'Txt_mob_link1
        '
        Me.Txt_mob_link1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_mob_link1.Location = New System.Drawing.Point(200, 63)
        Me.Txt_mob_link1.Name = "Txt_mob_link1"
        Me.Txt_mob_link1.Size = New System.Drawing.Size(402, 22)
        Me.Txt_mob_link1.TabIndex = 3
        '
        'QrCodeImgControl1
        '
        Me.QrCodeImgControl1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.QrCodeImgControl1.ErrorCorrectLevel = Gma.QrCodeNet.Encoding.ErrorCorrectionLevel.L
        Me.QrCodeImgControl1.Image = CType(resources.GetObject("QrCodeImgControl1.Image"), System.Drawing.Image)
        Me.QrCodeImgControl1.Location = New System.Drawing.Point(822, 82)
        Me.QrCodeImgControl1.Name = "QrCodeImgControl1"
        Me.QrCodeImgControl1.QuietZoneModule = Gma.QrCodeNet.Encoding.Windows.Render.QuietZoneModules.Two
        Me.QrCodeImgControl1.Size = New System.Drawing.Size(251, 206)
        Me.QrCodeImgControl1.TabIndex = 2
        Me.QrCodeImgControl1.TabStop = False
        Me.QrCodeImgControl1.Text = "HelloMelloEz aTeszt"
        Me.QrCodeImgControl1.Visible = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Button2)
        Me.TabPage5.Controls.Add(Me.Button1)
        Me.TabPage5.Controls.Add(Me.Btn_Func8)
        Me.TabPage5.Controls.Add(Me.Btn_Func7)
        Me.TabPage5.Controls.Add(Me.Btn_Func6)
        Me.TabPage5.Controls.Add(Me.Btn_Func5)
        Me.TabPage5.Controls.Add(Me.Btn_Func4)
        Me.TabPage5.Controls.Add(Me.Btn_Func3)
        Me.TabPage5.Controls.Add(Me.Btn_Func2)
        Me.TabPage5.Controls.Add(Me.Btn_Func1)
        Me.TabPage5.Controls.Add(Me.Label10)
        Me.TabPage5.Controls.Add(Me.Label9)
        Me.TabPage5.Controls.Add(Me.Label8)
        Me.TabPage5.Controls.Add(Me.Label7)
        Me.TabPage5.Controls.Add(Me.Label6)
        Me.TabPage5.Controls.Add(Me.Chk_FuncEn8)
        Me.TabPage5.Controls.Add(Me.Chk_FuncEn7)
        Me.TabPage5.Controls.Add(Me.Chk_FuncEn6)
        Me.TabPage5.Controls.Add(Me.Txt_FuncName8)
        Me.TabPage5.Controls.Add(Me.Txt_FuncLink8)
        Me.TabPage5.Controls.Add(Me.Txt_FuncName7)
        Me.TabPage5.Controls.Add(Me.Txt_FuncLink7)
        Me.TabPage5.Controls.Add(Me.Txt_FuncName6)
        Me.TabPage5.Controls.Add(Me.Txt_FuncLink6)
        Me.TabPage5.Controls.Add(Me.Chk_FuncEn5)
        Me.TabPage5.Controls.Add(Me.Chk_FuncEn4)
        Me.TabPage5.Controls.Add(Me.Chk_FuncEn3)
        Me.TabPage5.Controls.Add(Me.Chk_FuncEn2)
        Me.TabPage5.Controls.Add(Me.Chk_FuncEn1)
        Me.TabPage5.Controls.Add(Me.Label5)
        Me.TabPage5.Controls.Add(Me.Label4)
        Me.TabPage5.Controls.Add(Me.Label3)
        Me.TabPage5.Controls.Add(Me.Label2)
        Me.TabPage5.Controls.Add(Me.Label1)
        Me.TabPage5.Controls.Add(Me.Txt_FuncName5)
        Me.TabPage5.Controls.Add(Me.Txt_FuncLink5)
        Me.TabPage5.Controls.Add(Me.Txt_FuncName4)
        Me.TabPage5.Controls.Add(Me.Txt_FuncLink4)
        Me.TabPage5.Controls.Add(Me.Txt_FuncName3)
        Me.TabPage5.Controls.Add(Me.Txt_FuncLink3)
        Me.TabPage5.Controls.Add(Me.Txt_FuncName2)
        Me.TabPage5.Controls.Add(Me.Txt_FuncLink2)
        Me.TabPage5.Controls.Add(Me.Txt_FuncName1)
        Me.TabPage5.Controls.Add(Me.Txt_FuncLink1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 33)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1104, 487)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(501, 290)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(116, 34)
        Me.Button2.TabIndex = 80
        Me.Button2.Text = "1 scan"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(501, 325)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 44)
        Me.Button1.TabIndex = 79
        Me.Button1.Text = "Check"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Btn_Func8
        '
        Me.Btn_Func8.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Btn_Func8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_Func8.Location = New System.Drawing.Point(244, 335)
        Me.Btn_Func8.Name = "Btn_Func8"
        Me.Btn_Func8.Size = New System.Drawing.Size(200, 30)
        Me.Btn_Func8.TabIndex = 76
        Me.Btn_Func8.Text = "Func8"
        Me.Btn_Func8.UseVisualStyleBackColor = False
        '
        'Btn_Func7
        '
        Me.Btn_Func7.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Btn_Func7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_Func7.Location = New System.Drawing.Point(244, 299)
        Me.Btn_Func7.Name = "Btn_Func7"
        Me.Btn_Func7.Size = New System.Drawing.Size(200, 30)
        Me.Btn_Func7.TabIndex = 75
        Me.Btn_Func7.Text = "Func7"
        Me.Btn_Func7.UseVisualStyleBackColor = False
        '
        'Btn_Func6
        '
        Me.Btn_Func6.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Btn_Func6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_Func6.Location = New System.Drawing.Point(244, 263)
        Me.Btn_Func6.Name = "Btn_Func6"
        Me.Btn_Func6.Size = New System.Drawing.Size(200, 30)
        Me.Btn_Func6.TabIndex = 74
        Me.Btn_Func6.Text = "Func6"
        Me.Btn_Func6.UseVisualStyleBackColor = False
        '
        'Btn_Func5
        '
        Me.Btn_Func5.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Btn_Func5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_Func5.Location = New System.Drawing.Point(244, 227)
        Me.Btn_Func5.Name = "Btn_Func5"
        Me.Btn_Func5.Size = New System.Drawing.Size(200, 30)
        Me.Btn_Func5.TabIndex = 73
        Me.Btn_Func5.Text = "Func5"
        Me.Btn_Func5.UseVisualStyleBackColor = False
        '
        'Btn_Func4
        '
        Me.Btn_Func4.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Btn_Func4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_Func4.Location = New System.Drawing.Point(26, 333)
        Me.Btn_Func4.Name = "Btn_Func4"
        Me.Btn_Func4.Size = New System.Drawing.Size(200, 30)
        Me.Btn_Func4.TabIndex = 72
        Me.Btn_Func4.Text = "Func4"
        Me.Btn_Func4.UseVisualStyleBackColor = False
        '
        'Btn_Func3
        '
        Me.Btn_Func3.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Btn_Func3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_Func3.Location = New System.Drawing.Point(26, 299)
        Me.Btn_Func3.Name = "Btn_Func3"
        Me.Btn_Func3.Size = New System.Drawing.Size(200, 30)
        Me.Btn_Func3.TabIndex = 71
        Me.Btn_Func3.Text = "Func3"
        Me.Btn_Func3.UseVisualStyleBackColor = False
        '
        'Btn_Func2
        '
        Me.Btn_Func2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Btn_Func2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_Func2.Location = New System.Drawing.Point(26, 263)
        Me.Btn_Func2.Name = "Btn_Func2"
        Me.Btn_Func2.Size = New System.Drawing.Size(200, 30)
        Me.Btn_Func2.TabIndex = 70
        Me.Btn_Func2.Text = "Func2"
        Me.Btn_Func2.UseVisualStyleBackColor = False
        '
        'Btn_Func1
        '
        Me.Btn_Func1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Btn_Func1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Btn_Func1.Location = New System.Drawing.Point(25, 227)
        Me.Btn_Func1.Name = "Btn_Func1"
        Me.Btn_Func1.Size = New System.Drawing.Size(200, 30)
        Me.Btn_Func1.TabIndex = 69
        Me.Btn_Func1.Text = "Func1"
        Me.Btn_Func1.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.Location = New System.Drawing.Point(685, 202)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(139, 16)
        Me.Label10.TabIndex = 68
        Me.Label10.Text = "(php kód végrehajtás)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.Location = New System.Drawing.Point(685, 177)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(139, 16)
        Me.Label9.TabIndex = 67
        Me.Label9.Text = "(php kód végrehajtás)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(685, 153)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(139, 16)
        Me.Label8.TabIndex = 66
        Me.Label8.Text = "(php kód végrehajtás)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(685, 132)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(139, 16)
        Me.Label7.TabIndex = 65
        Me.Label7.Text = "(php kód végrehajtás)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(685, 106)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(187, 16)
        Me.Label6.TabIndex = 64
        Me.Label6.Text = "(Azonosítás - feltétel vizsgálat)"
        '
        'Chk_FuncEn8
        '
        Me.Chk_FuncEn8.AutoSize = True
        Me.Chk_FuncEn8.Location = New System.Drawing.Point(176, 204)
        Me.Chk_FuncEn8.Name = "Chk_FuncEn8"
        Me.Chk_FuncEn8.Size = New System.Drawing.Size(15, 14)
        Me.Chk_FuncEn8.TabIndex = 63
        Me.Chk_FuncEn8.UseVisualStyleBackColor = True
        '
        'Chk_FuncEn7
        '
        Me.Chk_FuncEn7.AutoSize = True
        Me.Chk_FuncEn7.Location = New System.Drawing.Point(176, 182)
        Me.Chk_FuncEn7.Name = "Chk_FuncEn7"
        Me.Chk_FuncEn7.Size = New System.Drawing.Size(15, 14)
        Me.Chk_FuncEn7.TabIndex = 62
        Me.Chk_FuncEn7.UseVisualStyleBackColor = True
        '
        'Chk_FuncEn6
        '
        Me.Chk_FuncEn6.AutoSize = True
        Me.Chk_FuncEn6.Location = New System.Drawing.Point(176, 155)
        Me.Chk_FuncEn6.Name = "Chk_FuncEn6"
        Me.Chk_FuncEn6.Size = New System.Drawing.Size(15, 14)
        Me.Chk_FuncEn6.TabIndex = 61
        Me.Chk_FuncEn6.UseVisualStyleBackColor = True
        '
        'Txt_FuncName8
        '
        Me.Txt_FuncName8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_FuncName8.Location = New System.Drawing.Point(26, 201)
        Me.Txt_FuncName8.Name = "Txt_FuncName8"
        Me.Txt_FuncName8.Size = New System.Drawing.Size(144, 20)
        Me.Txt_FuncName8.TabIndex = 60
        '
        'Txt_FuncLink8
        '
        Me.Txt_FuncLink8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_FuncLink8.Location = New System.Drawing.Point(213, 201)
        Me.Txt_FuncLink8.Name = "Txt_FuncLink8"
        Me.Txt_FuncLink8.Size = New System.Drawing.Size(457, 20)
        Me.Txt_FuncLink8.TabIndex = 59
        '
        'Txt_FuncName7
        '
        Me.Txt_FuncName7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_FuncName7.Location = New System.Drawing.Point(26, 176)
        Me.Txt_FuncName7.Name = "Txt_FuncName7"
        Me.Txt_FuncName7.Size = New System.Drawing.Size(144, 20)
        Me.Txt_FuncName7.TabIndex = 58
        '
        'Txt_FuncLink7
        '
        Me.Txt_FuncLink7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_FuncLink7.Location = New System.Drawing.Point(213, 176)
        Me.Txt_FuncLink7.Name = "Txt_FuncLink7"
        Me.Txt_FuncLink7.Size = New System.Drawing.Size(457, 20)
        Me.Txt_FuncLink7.TabIndex = 57
        '
        'Txt_FuncName6
        '
        Me.Txt_FuncName6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_FuncName6.Location = New System.Drawing.Point(26, 153)
        Me.Txt_FuncName6.Name = "Txt_FuncName6"
        Me.Txt_FuncName6.Size = New System.Drawing.Size(144, 20)
        Me.Txt_FuncName6.TabIndex = 56
        '
        'Txt_FuncLink6
        '
        Me.Txt_FuncLink6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_FuncLink6.Location = New System.Drawing.Point(213, 153)
        Me.Txt_FuncLink6.Name = "Txt_FuncLink6"
        Me.Txt_FuncLink6.Size = New System.Drawing.Size(457, 20)
        Me.Txt_FuncLink6.TabIndex = 55
        '
        'Chk_FuncEn5
        '
        Me.Chk_FuncEn5.AutoSize = True
        Me.Chk_FuncEn5.Location = New System.Drawing.Point(175, 133)
        Me.Chk_FuncEn5.Name = "Chk_FuncEn5"
        Me.Chk_FuncEn5.Size = New System.Drawing.Size(15, 14)
        Me.Chk_FuncEn5.TabIndex = 54
        Me.Chk_FuncEn5.UseVisualStyleBackColor = True
        '
        'Chk_FuncEn4
        '
        Me.Chk_FuncEn4.AutoSize = True
        Me.Chk_FuncEn4.Location = New System.Drawing.Point(175, 112)
        Me.Chk_FuncEn4.Name = "Chk_FuncEn4"
        Me.Chk_FuncEn4.Size = New System.Drawing.Size(15, 14)
        Me.Chk_FuncEn4.TabIndex = 53
        Me.Chk_FuncEn4.UseVisualStyleBackColor = True
        '
        'Chk_FuncEn3
        '
        Me.Chk_FuncEn3.AutoSize = True
        Me.Chk_FuncEn3.Location = New System.Drawing.Point(175, 85)
        Me.Chk_FuncEn3.Name = "Chk_FuncEn3"
        Me.Chk_FuncEn3.Size = New System.Drawing.Size(15, 14)
        Me.Chk_FuncEn3.TabIndex = 52
        Me.Chk_FuncEn3.UseVisualStyleBackColor = True
        '
        'Chk_FuncEn2
        '
        Me.Chk_FuncEn2.AutoSize = True
        Me.Chk_FuncEn2.Location = New System.Drawing.Point(175, 62)
        Me.Chk_FuncEn2.Name = "Chk_FuncEn2"
        Me.Chk_FuncEn2.Size = New System.Drawing.Size(15, 14)
        Me.Chk_FuncEn2.TabIndex = 51
        Me.Chk_FuncEn2.UseVisualStyleBackColor = True
        '
        'Chk_FuncEn1
        '
        Me.Chk_FuncEn1.AutoSize = True
        Me.Chk_FuncEn1.Location = New System.Drawing.Point(175, 41)
        Me.Chk_FuncEn1.Name = "Chk_FuncEn1"
        Me.Chk_FuncEn1.Size = New System.Drawing.Size(15, 14)
        Me.Chk_FuncEn1.TabIndex = 50
        Me.Chk_FuncEn1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(685, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(379, 16)
        Me.Label5.TabIndex = 49
        Me.Label5.Text = "(Badge adminisztrátor általi nyomtatás -feltétel vizsgálat nélkül)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(685, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(187, 16)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "(Azonosítás - feltétel vizsgálat)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(685, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(308, 16)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "(Badge ügyfél általi nyomtatás -feltétel vizsgálattal)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(209, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 20)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "Link"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 20)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "Funkció neve"
        '
        'Txt_FuncName5
        '
        Me.Txt_FuncName5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_FuncName5.Location = New System.Drawing.Point(25, 130)
        Me.Txt_FuncName5.Name = "Txt_FuncName5"
        Me.Txt_FuncName5.Size = New System.Drawing.Size(144, 20)
        Me.Txt_FuncName5.TabIndex = 44
        '
        'Txt_FuncLink5
        '
        Me.Txt_FuncLink5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_FuncLink5.Location = New System.Drawing.Point(212, 130)
        Me.Txt_FuncLink5.Name = "Txt_FuncLink5"
        Me.Txt_FuncLink5.Size = New System.Drawing.Size(457, 20)
        Me.Txt_FuncLink5.TabIndex = 43
        '
        'Txt_FuncName4
        '
        Me.Txt_FuncName4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_FuncName4.Location = New System.Drawing.Point(25, 106)
        Me.Txt_FuncName4.Name = "Txt_FuncName4"
        Me.Txt_FuncName4.Size = New System.Drawing.Size(144, 20)
        Me.Txt_FuncName4.TabIndex = 42
        '
        'Txt_FuncLink4
        '
        Me.Txt_FuncLink4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_FuncLink4.Location = New System.Drawing.Point(212, 106)
        Me.Txt_FuncLink4.Name = "Txt_FuncLink4"
        Me.Txt_FuncLink4.Size = New System.Drawing.Size(457, 20)
        Me.Txt_FuncLink4.TabIndex = 41
        '
        'Txt_FuncName3
        '
        Me.Txt_FuncName3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_FuncName3.Location = New System.Drawing.Point(25, 83)
        Me.Txt_FuncName3.Name = "Txt_FuncName3"
        Me.Txt_FuncName3.Size = New System.Drawing.Size(144, 20)
        Me.Txt_FuncName3.TabIndex = 40
        '
        'Txt_FuncLink3
        '
        Me.Txt_FuncLink3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_FuncLink3.Location = New System.Drawing.Point(212, 83)
        Me.Txt_FuncLink3.Name = "Txt_FuncLink3"
        Me.Txt_FuncLink3.Size = New System.Drawing.Size(457, 20)
        Me.Txt_FuncLink3.TabIndex = 39
        '
        'Txt_FuncName2
        '
        Me.Txt_FuncName2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_FuncName2.Location = New System.Drawing.Point(25, 60)
        Me.Txt_FuncName2.Name = "Txt_FuncName2"
        Me.Txt_FuncName2.Size = New System.Drawing.Size(144, 20)
        Me.Txt_FuncName2.TabIndex = 38
        '
        'Txt_FuncLink2
        '
        Me.Txt_FuncLink2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_FuncLink2.Location = New System.Drawing.Point(212, 60)
        Me.Txt_FuncLink2.Name = "Txt_FuncLink2"
        Me.Txt_FuncLink2.Size = New System.Drawing.Size(457, 20)
        Me.Txt_FuncLink2.TabIndex = 37
        '
        'Txt_FuncName1
        '
        Me.Txt_FuncName1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_FuncName1.Location = New System.Drawing.Point(25, 38)
        Me.Txt_FuncName1.Name = "Txt_FuncName1"
        Me.Txt_FuncName1.Size = New System.Drawing.Size(144, 20)
        Me.Txt_FuncName1.TabIndex = 36
        '
        'Txt_FuncLink1
        '
        Me.Txt_FuncLink1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Txt_FuncLink1.Location = New System.Drawing.Point(212, 38)
        Me.Txt_FuncLink1.Name = "Txt_FuncLink1"
        Me.Txt_FuncLink1.Size = New System.Drawing.Size(457, 20)
        Me.Txt_FuncLink1.TabIndex = 35
        '
        'Tmr_nyomtatatKesl
        '
        Me.Tmr_nyomtatatKesl.Interval = 200
        '
        'Tmr_hookNewReadSafety
        '
        Me.Tmr_hookNewReadSafety.Interval = 3000
        '
        'Tmr_hookNewReadSafety2
        '
        Me.Tmr_hookNewReadSafety2.Interval = 1000
        '
        'Timer_pingMonitor
        '
        Me.Timer_pingMonitor.Interval = 15000
        '
        'Btn_Bck_colors
        '
        Me.Btn_Bck_colors.Location = New System.Drawing.Point(297, 180)
        Me.Btn_Bck_colors.Name = "Btn_Bck_colors"
        Me.Btn_Bck_colors.Size = New System.Drawing.Size(120, 41)
        Me.Btn_Bck_colors.TabIndex = 99
        Me.Btn_Bck_colors.Text = "Színek"
        Me.Btn_Bck_colors.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(1121, 529)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "QR Code management (EL)"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Grp_ScannerType.ResumeLayout(False)
        Me.Grp_ScannerType.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.QrCodeImgControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Txt_log As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Btn_setSave As System.Windows.Forms.Button
    Friend WithEvents Btn_SettingReset As System.Windows.Forms.Button
    Friend WithEvents Chk_printPreview As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_CamRead As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Tmr_webcamRead As System.Windows.Forms.Timer
    Friend WithEvents Lbl_version As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Cmb_mob_func1 As System.Windows.Forms.ComboBox
    Friend WithEvents Txt_mob_link1 As System.Windows.Forms.TextBox
    Friend WithEvents QrCodeImgControl1 As Gma.QrCodeNet.Encoding.Windows.Forms.QrCodeImgControl
    Friend WithEvents Btn_mob_func1 As System.Windows.Forms.Button
    Friend WithEvents Txt_mob_nev1 As System.Windows.Forms.TextBox
    Friend WithEvents Btn_mob_Save As System.Windows.Forms.Button
    Friend WithEvents Txt_mob_nev3 As System.Windows.Forms.TextBox
    Friend WithEvents Btn_mob_func3 As System.Windows.Forms.Button
    Friend WithEvents Cmb_mob_func3 As System.Windows.Forms.ComboBox
    Friend WithEvents Txt_mob_link3 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_mob_nev2 As System.Windows.Forms.TextBox
    Friend WithEvents Btn_mob_func2 As System.Windows.Forms.Button
    Friend WithEvents Cmb_mob_func2 As System.Windows.Forms.ComboBox
    Friend WithEvents Txt_mob_link2 As System.Windows.Forms.TextBox
    Friend WithEvents Btn_mobFuncPrint As System.Windows.Forms.Button
    Friend WithEvents Tmr_nyomtatatKesl As System.Windows.Forms.Timer
    Friend WithEvents lbl_mobFuncSelNev As System.Windows.Forms.Label
    Friend WithEvents Btn_KeyboardHookOFF As System.Windows.Forms.Button
    Friend WithEvents Btn_KeyboardHookON As System.Windows.Forms.Button
    Friend WithEvents Chk_A4BadgeWithTickets As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_TicketFolder As System.Windows.Forms.Button
    Friend WithEvents Lbl_TicketFolder As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Txt_ConfID As System.Windows.Forms.TextBox
    Friend WithEvents Btn_LoadQueriesList As System.Windows.Forms.Button
    Friend WithEvents Cmb_ListOfQueries As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_StartQueriesFunc As System.Windows.Forms.Button
    Friend WithEvents Btn_ReadFullParticipants As System.Windows.Forms.Button
    Friend WithEvents Chk_Full_list_keret As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Btn_Func8 As System.Windows.Forms.Button
    Friend WithEvents Btn_Func7 As System.Windows.Forms.Button
    Friend WithEvents Btn_Func6 As System.Windows.Forms.Button
    Friend WithEvents Btn_Func5 As System.Windows.Forms.Button
    Friend WithEvents Btn_Func4 As System.Windows.Forms.Button
    Friend WithEvents Btn_Func3 As System.Windows.Forms.Button
    Friend WithEvents Btn_Func2 As System.Windows.Forms.Button
    Friend WithEvents Btn_Func1 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Chk_FuncEn8 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_FuncEn7 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_FuncEn6 As System.Windows.Forms.CheckBox
    Friend WithEvents Txt_FuncName8 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_FuncLink8 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_FuncName7 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_FuncLink7 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_FuncName6 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_FuncLink6 As System.Windows.Forms.TextBox
    Friend WithEvents Chk_FuncEn5 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_FuncEn4 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_FuncEn3 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_FuncEn2 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_FuncEn1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txt_FuncName5 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_FuncLink5 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_FuncName4 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_FuncLink4 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_FuncName3 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_FuncLink3 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_FuncName2 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_FuncLink2 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_FuncName1 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_FuncLink1 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Chk_HostesView As System.Windows.Forms.CheckBox
    Friend WithEvents Txt_WinDevID As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Txt_Webserver_Link As System.Windows.Forms.TextBox
    Friend WithEvents Btn_LogRefresh As System.Windows.Forms.Button
    Friend WithEvents Btn_Save_LogToWeb As System.Windows.Forms.Button
    Friend WithEvents Btn_SendClientRequest As System.Windows.Forms.Button
    Friend WithEvents Txt_PrintOutID_forFullList As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Chk_FullList_WriteExist As System.Windows.Forms.CheckBox
    Friend WithEvents Grp_ScannerType As System.Windows.Forms.GroupBox
    Friend WithEvents Rb_Scanner_Datalogic As System.Windows.Forms.RadioButton
    Friend WithEvents Rb_Scanner_Honeywel As System.Windows.Forms.RadioButton
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Chk_SpecialQR As System.Windows.Forms.CheckBox
    Friend WithEvents Tmr_hookNewReadSafety As System.Windows.Forms.Timer
    Friend WithEvents Tmr_hookNewReadSafety2 As System.Windows.Forms.Timer
    Friend WithEvents Chk_StopBeforePrinting As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_ConfShortName As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker_Ping As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer_pingMonitor As System.Windows.Forms.Timer
    Friend WithEvents Lbl_PingMonitor As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Txt_WelcomeBoard_WelcomeFrom As System.Windows.Forms.TextBox
    Friend WithEvents Txt_WelcomeBoard_ListFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Txt_ConfPassw As System.Windows.Forms.TextBox
    Friend WithEvents Chk_loggingDisp As CheckBox
    Friend WithEvents Chk_logging As CheckBox
    Friend WithEvents Chk_gyorsOlvasasBeleptetesnel As System.Windows.Forms.CheckBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Txt_WinDevName As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Bck_colors As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
End Class
