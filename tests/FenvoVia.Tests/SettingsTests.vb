Imports FenvoVia.My

''' <summary>
''' Checks four things on the main window. Settings and mobile-link rows survive a close and reopen.
''' The settings reset clears most fields but keeps the device id and the mobile rows. A mobile row
''' can be shown as a QR code and printed to a PDF. F12 toggles a set of service controls. Each test
''' runs its body through Ui.Run on the form Desk.Open returns. Reopen closes that form and takes a
''' fresh one from MyProject.Forms, so the assertions see only what the new form loads when it
''' starts, not the edited controls.
''' </summary>
Public Class SettingsTests
    ''' <summary>
    ''' Closing the shown form disposes it, so the next read of the default instance builds a new
    ''' Form1 rather than returning the edited one.
    ''' </summary>
    Private Shared Function Reopen() As FenvoVia.Form1
        MyProject.Forms.Form1.Close()
        Dim main = MyProject.Forms.Form1
        main.Show()
        Return main
    End Function

    <Fact>
    Sub SavedSettingsComeBackAndResetKeepsTheDeviceId()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Dim deviceId = main.Txt_WinDevID.Text
                   main.Txt_WinDevName.Text = "Desk-9"
                   main.Lbl_TicketFolder.Text = "/tmp/tickets"
                   main.Txt_PrintOutID_forFullList.Text = "7"
                   main.Chk_logging.Checked = False
                   main.Chk_StopBeforePrinting.Checked = True
                   ' Btn_setSave stores the settings tab only, while the mobile rows below are
                   ' stored by their own button, so both clicks are needed before reopening.
                   Desk.Click(main.Btn_setSave)
                   main.Txt_mob_link2.Text = "https://checkin.example/m/2"
                   main.Txt_mob_nev2.Text = "Lunch"
                   Desk.Click(main.Btn_mob_Save)

                   main = Reopen()
                   ' Conference id, password and server link are not set in this test, so their
                   ' expected values are those already in place, and the device id must come back
                   ' unchanged.
                   Assert.Equal({"1", "demo", "https://checkin.example", "Desk-9", "/tmp/tickets", "7", deviceId},
                                {main.Txt_ConfID.Text, main.Txt_ConfPassw.Text, main.Txt_Webserver_Link.Text, main.Txt_WinDevName.Text,
                                 main.Lbl_TicketFolder.Text, main.Txt_PrintOutID_forFullList.Text, main.Txt_WinDevID.Text})
                   Assert.False(main.Chk_logging.Checked)
                   Assert.True(main.Chk_StopBeforePrinting.Checked)
                   Assert.Equal({"https://checkin.example/m/2", "Lunch"}, {main.Txt_mob_link2.Text, main.Txt_mob_nev2.Text})

                   ' The reset is checked after another reopen, so the assertions cover what the
                   ' reset saved, not just what it wrote into the controls.
                   Desk.Click(main.Btn_SettingReset)
                   main = Reopen()
                   ' Conference id and device name go empty, and the ticket folder label falls
                   ' back to its default text, while the device id read at the start stays.
                   Assert.Equal({"", "", "Jegyek képkönyvtára", deviceId}, {main.Txt_ConfID.Text, main.Txt_WinDevName.Text, main.Lbl_TicketFolder.Text, main.Txt_WinDevID.Text})
                   Assert.True(main.Chk_logging.Checked)
                   Assert.False(main.Chk_StopBeforePrinting.Checked)
                   ' The device id is kept in the stored settings too, not only in the text box.
                   Assert.Equal(deviceId, MySettings.Default.WinDevID)
                   ' The mobile row saved before the reset outlives it.
                   Assert.Equal("Lunch", main.Txt_mob_nev2.Text)
               End Sub)
    End Sub

    <Fact>
    Sub MobilRowIsShownAsACodeAndPrintedCentredOnAnA6Badge()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   main.Txt_mob_link3.Text = "https://checkin.example/mobile?f=3"
                   main.Txt_mob_nev3.Text = "Room B"
                   ' The row's own button shows its link as a QR code and its name as the selected
                   ' function's label.
                   Desk.Click(main.Btn_mob_func3)
                   Assert.True(main.QrCodeImgControl1.Visible)
                   Assert.Equal("Room B", main.lbl_mobFuncSelNev.Text)
                   ' The PDF list is taken before printing so NextPdf can pick out only the file
                   ' this print creates.
                   Dim before = Stand.Pdfs()
                   Desk.Click(main.Btn_mobFuncPrint)
                   Dim pdf = Stand.NextPdf(before)
                   Assert.NotNull(pdf)
                   ' 297 x 419 points is the A6 size, since 105 mm and 148 mm at 72 points per
                   ' inch give 297.6 and 419.5, and pdfinfo prints it in this exact form.
                   Assert.Contains("Page size:       297 x 419 pts", Stand.Tool("pdfinfo", """" & pdf & """"))
                   ' Exactly one QR code is read from the first page, and it must carry the link
                   ' unchanged.
                   Assert.Equal({"https://checkin.example/mobile?f=3"}, Stand.Codes(pdf))
                   Assert.Contains("Room B", Stand.Tool("pdftotext", """" & pdf & """ -"))
               End Sub)
    End Sub

    <Fact>
    Sub F12ShowsAndHidesTheServiceControls()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Dim service As Control() = {main.Button3, main.Button4, main.Button6, main.Btn_CamRead, main.Btn_ReadFullParticipants, main.Chk_Full_list_keret,
                                               main.Label17, main.Txt_PrintOutID_forFullList, main.Chk_FullList_WriteExist, main.Chk_A4BadgeWithTickets}
                   ' The service controls sit on this tab, and a control on an unselected tab page
                   ' reports Visible as False whatever F12 does, so the tab is chosen first.
                   main.TabControl1.SelectedTab = main.TabPage2
                   Desk.Press(main, Keys.F12)
                   ' Each control's name is the failure message, so a failing run names the
                   ' control that did not change.
                   Assert.All(service, Sub(c) Assert.True(c.Visible, c.Name))
                   Desk.Press(main, Keys.F12)
                   Assert.All(service, Sub(c) Assert.False(c.Visible, c.Name))
               End Sub)
    End Sub
End Class
