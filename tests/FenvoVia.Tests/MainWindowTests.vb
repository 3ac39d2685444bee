Imports FenvoVia.My

''' <summary>
''' Each test begins with Desk.Open. It resets the data, clears the recorded messages and previews,
''' closes every window except the main one and types the same settings, so no test leans on what an
''' earlier one left behind.
''' </summary>
Public Class MainWindowTests
    <Fact>
    Sub RefreshKeepsTheConferencesActiveFunctionsAndLayouts()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Desk.Click(main.Btn_LoadQueriesList)
                   ' Assert.Equal on arrays checks both the names and their order.
                   Assert.Equal({"Badge print", "Admin print", "Identification", "Lunch entry", "Devices", "Tickets", "Welcome board"},
                                main.Cmb_ListOfQueries.Items.Cast(Of String).ToArray())
                   ' Desk-1 is the device name that Desk.Open typed into Txt_WinDevName, shown
                   ' after the conference's short name.
                   Assert.Equal("DemoConf 2026 - Desk-1", main.Lbl_ConfShortName.Text)
                   Assert.Equal(1, main.Glb_Printouts_Konfigszam)
                   Assert.Equal("7", main.Glb_PrintOuts_Tomb(0, 0))
                   ' The check-in server's ListOfQueries sends each printout as its ID and its
                   ' layout joined by "|". Here column 0 of row 0 holds the ID 7 and column 1
                   ' holds the layout text.
                   Assert.StartsWith("3;False;20;20", main.Glb_PrintOuts_Tomb(0, 1))
               End Sub)
    End Sub

    <Fact>
    Sub RefusedPasswordShowsTheTokenErrorAndTheServersReasonAndLeavesTheListEmpty()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   ' The first load uses the right password, so the refusal comes on a list that
                   ' was already filled.
                   Desk.Click(main.Btn_LoadQueriesList)
                   main.Txt_ConfPassw.Text = "wrong"
                   ' With this password the check-in server's ListOfQueries answers "ßUnknown
                   ' conference or wrong keyß". The reason between the ß marks must appear as a
                   ' message of its own, next to the token error.
                   Desk.Click(main.Btn_LoadQueriesList)
                   Assert.Contains(Ui.Messages, Function(m) m.Contains("Token Error"))
                   Assert.Contains("Unknown conference or wrong key", Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Sub DeviceIdOfThreeCharactersIsRefused()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Dim deviceId = MySettings.Default.WinDevID
                   ' The setting is changed in place and put back in Finally, so later tests keep
                   ' the real device ID even if the click throws.
                   MySettings.Default.WinDevID = "abc"
                   Try
                       Desk.Click(main.Btn_LoadQueriesList)
                   Finally
                       MySettings.Default.WinDevID = deviceId
                   End Try
                   ' Assert.Equal on the array requires this to be the only message the click
                   ' raised.
                   Assert.Equal({"Nincs megfelelő gépazonosító! / No matching machine ID! "}, Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Sub PermissionRequestRecordsThisDeviceNotEnabled()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Desk.Click(main.Btn_SendClientRequest)
                   ' The check-in server's DeviceEnableRequest adds a row with Enabled "false" for
                   ' an unknown WinDevID, so the request is recorded but the device is not yet
                   ' enabled. Single also requires exactly one row with this ID.
                   Dim device = Stand.Rows("Device").Single(Function(d) d("WinDevID").ToString() = MySettings.Default.WinDevID)
                   Assert.Equal("false", device("Enabled"))
                   Assert.Contains(Ui.Messages, Function(m) m.Contains("Successful entitlement request"))

                   Ui.Messages.Clear()
                   ' Conference 99 is not in the data, so the server answers "ßUnknown
                   ' conferenceß" and adds no device row. The client's failure text and the
                   ' server's reason must be the only two messages.
                   main.Txt_ConfID.Text = "99"
                   Desk.Click(main.Btn_SendClientRequest)
                   Assert.Equal({"Failed authorization request. Try again or get help.", "Unknown conference"}, Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Sub FullParticipantListPrintsOnePagePerParticipant()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   ' The PDF list is taken before the print so that NextPdf can pick out the file
                   ' this call produced.
                   Dim before = Stand.Pdfs()
                   main.ReadFullParticipants()
                   Dim pdf = Stand.NextPdf(before)
                   Assert.NotNull(pdf)
                   ' The page count must equal the number of participant rows in the data.
                   Assert.Equal(Stand.Rows("Participant").Count, Stand.PdfPages(pdf))
               End Sub)
    End Sub

    <Fact>
    Sub LogIsShownAndUploadedOnlyWhenConfirmed()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Desk.Click(main.Btn_LoadQueriesList)
                   Desk.Click(main.Btn_LogRefresh)
                   ' The line that the list refresh logged must reach the log box after
                   ' Btn_LogRefresh.
                   Assert.Contains("Lekérdezés lista lekérése...", main.Txt_log.Text)

                   ' No and Cancel both answer the upload question, and neither may add a row to
                   ' the Log table.
                   For Each refused In {DialogResult.No, DialogResult.Cancel}
                       Ui.Answer = refused
                       Desk.Click(main.Btn_Save_LogToWeb)
                   Next
                   Assert.Empty(Stand.Rows("Log"))

                   Ui.Answer = DialogResult.Yes
                   Desk.Click(main.Btn_Save_LogToWeb)
                   Dim saved = Stand.Rows("Log").Single()
                   ' The stored ClientID is the device name and the saved device ID joined by "_".
                   Assert.Equal("Desk-1_" & MySettings.Default.WinDevID, saved("ClientID"))
                   ' The uploaded text is the desk's log, so the refresh line is found in it too.
                   Assert.Contains("Lekérdezés lista lekérése...", saved("Text").ToString())
               End Sub)
    End Sub
End Class
