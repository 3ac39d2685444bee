Imports FenvoVia.My

Public Class QRReaderTests
    ''' <summary>
    ''' Finds a participant's row in the data by code; Single fails the test if the code is missing
    ''' or appears twice.
    ''' </summary>
    Private Shared Function Participant(code As String) As DataRow
        Return Stand.Rows("Participant").Single(Function(p) p("Code").ToString() = code)
    End Function

    <Fact>
    Sub StartWithoutAChoiceSaysWrongConfigWhileTheReaderGoesOn()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Stand.EnableThisDevice()
                   ' This reader stays open for the rest of the test and must still serve scans
                   ' after the failed start below.
                   Dim reader = Desk.StartFunction(main, "Identification")
                   ' A closed hostess view shuts its HTML engine down.
                   MyProject.Forms.HostesView.Show()
                   MyProject.Forms.HostesView.Close()
                   ' After the reload no function is selected, so the start right after it gives
                   ' only the wrong-config message.
                   Desk.Click(main.Btn_LoadQueriesList)
                   Desk.Click(main.Btn_StartQueriesFunc)
                   Assert.Equal({"Hibás konfig! Válasszon a listából! / Wrong Config! Please select one from the list!"}, Ui.Messages)
                   ' The reader started before the failed start still reads codes and shows the
                   ' Identification answer.
                   Scanner.Scan(reader, "DEMO000001")
                   Scanner.Shows(reader, "Azonosítás / Identification", "Condition OK")
               End Sub)
    End Sub

    <Fact>
    Sub BadgeIsPrintedOnceThenRefusedThenPrintedByTheAdminKey()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Stand.EnableThisDevice()
                   Dim reader = Desk.StartFunction(main, "Badge print")
                   Dim before = Stand.Pdfs()
                   ' In the check-in server's reader, functions 1 and 2 send back the
                   ' participant's Printed value and stamp it when it is empty. This first read
                   ' therefore finds it empty and prints.
                   Scanner.Scan(reader, "DEMO000001")
                   Dim pdf = Stand.NextPdf(before)
                   Assert.NotNull(pdf)
                   Assert.Contains("Anna Kovacs", reader.Lbl_QRPrint_msg.Text)
                   ' The server has now written the print time, which it sends back on the next
                   ' read.
                   Assert.NotEqual("", Participant("DEMO000001")("Printed"))
                   ' The new PDF must carry exactly one QR code, the guest's own.
                   Assert.Equal({"DEMO000001"}, Stand.Codes(pdf))

                   Scanner.Scan(reader, "DEMO000001")
                   ' This time the server returns the stamped time, so the reader refuses and
                   ' paints Panel1 crimson.
                   Scanner.Shows(reader, "Figyelem / Attention", "Already printed!")
                   Assert.Equal(Color.Crimson, reader.Panel1.BackColor)

                   before = Stand.Pdfs()
                   ' The "#" key prints again although the badge was already printed; the new PDF
                   ' and the admin line in the desk log show it.
                   Scanner.Scan(reader, "#")
                   Assert.NotNull(Stand.NextPdf(before))
                   Assert.Contains("Admin nyomtatás. Már nyomtatva volt", main.Pubglb_log)
               End Sub)
    End Sub

    <Fact>
    Sub BadgesFollowTheDownloadedAndTheFoldedLayouts()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Stand.EnableThisDevice()
                   Dim reader = Desk.StartFunction(main, "Admin print")
                   ' Layout 7 writes the first name over one code; the folded layout adds a code to each half.
                   For Each guest In {"DEMO000002|Bela|1", "DEMO000003||3"}
                       Dim fields = guest.Split("|"c)
                       Dim before = Stand.Pdfs()
                       Scanner.Scan(reader, fields(0))
                       Dim pdf = Stand.NextPdf(before)
                       Assert.NotNull(pdf)
                       ' Given "-" as its output, pdftotext writes the PDF's text to standard
                       ' output, and the assertion searches that result.
                       Assert.Contains(fields(1), Stand.Tool("pdftotext", """" & pdf & """ -"))
                       ' Counting the entries equal to the guest's code gives 1 for layout 7 and 3
                       ' for the folded layout.
                       Assert.Equal(CInt(fields(2)), Stand.Codes(pdf).Count(Function(c) c = fields(0)))
                   Next
               End Sub)
    End Sub

    <Fact>
    Sub PrintOptionsPreviewStopAndHostessView()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Stand.EnableThisDevice()
                   ' Preview and stop are set before the reader starts. The hostess view is
                   ' checked only after the reader opened, and one scan then exercises all three.
                   main.Chk_printPreview.Checked = True
                   main.Chk_StopBeforePrinting.Checked = True
                   Dim reader = Desk.StartFunction(main, "Badge print")
                   main.Chk_HostesView.Checked = True
                   Scanner.Scan(reader, "DEMO000001")
                   ' Exactly one preview must be recorded for the one scan, and it must show the
                   ' reader's own print document.
                   Assert.True(Ui.WaitFor(Function() Ui.Previews.Count = 1))
                   Assert.Same(reader.glb_pd, Ui.Previews(0).Document)
                   ' With Chk_StopBeforePrinting set, the reader asks for approval before
                   ' printing, and that request reaches Ui.Messages.
                   Assert.Contains("Várakozás a nyomtatás jóváhagyására / Waiting for the print approval", Ui.Messages)
                   Assert.True(MyProject.Forms.HostesView.Visible)
                   ' The hostess view's title names the function that was started.
                   Assert.Equal("Hostes View - Badge print", MyProject.Forms.HostesView.Text)
                   ' The options and the hostess view are turned off before the test ends.
                   main.Chk_printPreview.Checked = False
                   main.Chk_StopBeforePrinting.Checked = False
                   main.Chk_HostesView.Checked = False
                   MyProject.Forms.HostesView.Close()
               End Sub)
    End Sub

    <Fact>
    Sub IdentificationShowsWhetherTheConditionHolds()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Stand.EnableThisDevice()
                   Dim reader = Desk.StartFunction(main, "Identification")
                   Scanner.Scan(reader, "DEMO000001")
                   ' Functions 3 and 4 of the server's reader send the participant's Condition
                   ' back; DEMO000001 is the guest whose condition holds.
                   Scanner.Shows(reader, "Azonosítás / Identification", "Feltétel teljesült / Condition OK")
                   Assert.True(reader.PictureBox2.Visible)
                   ' The request runs in the reader's worker, whose lines reach the desk's log too.
                   Assert.Matches("Új QR kód: DEMO000001[\s\S]*HTML kérés indítás", main.Pubglb_log)
                   ' SoundBytes is the size of the file named by FENVOVIA_SOUND, or 0 when that
                   ' file does not exist. It is read before the failing scan, so growth afterwards
                   ' shows that the error sound was played.
                   Dim sound = Scanner.SoundBytes()
                   Scanner.Scan(reader, "DEMO000002")
                   Scanner.Shows(reader, "Azonosítás / Identification", "Condition error!")
                   ' The failed condition paints Panel2 crimson.
                   Assert.Equal(Color.Crimson, reader.Panel2.BackColor)
                   Assert.True(Ui.WaitFor(Function() Scanner.SoundBytes() > sound))
               End Sub)
    End Sub

    <Fact>
    Sub ServerSideActionRecordsTheReadAndSaysJobDone()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Stand.EnableThisDevice()
                   Dim reader = Desk.StartFunction(main, "Lunch entry")
                   Scanner.Scan(reader, "DEMO000005")
                   Scanner.Shows(reader, "Feladat végrehajtva / Job done", "Arrived at Lunch entry")
                   Dim arrival = Stand.Rows("Arrival").Single()
                   ' The row records query 5 and the guest's code; Single also requires that the
                   ' read was recorded only once.
                   Assert.Equal({"5", "DEMO000005"}, {arrival("QueryID"), arrival("Code")})
               End Sub)
    End Sub

    <Fact>
    Sub DevicesAreListedEditedAndSentBack()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Stand.EnableThisDevice()
                   Dim reader = Desk.StartFunction(main, "Devices")
                   Scanner.Scan(reader, "DEMO000003")
                   ' Rows.Count is one more than the two devices checked below.
                   Assert.True(Ui.WaitFor(Function() MyProject.Forms.Devices.Visible AndAlso MyProject.Forms.Devices.DGV1.Rows.Count = 3))
                   Dim devices = MyProject.Forms.Devices
                   Assert.Equal({"Laptop", "Phone"}, {devices.DGV1.Rows(0).Cells(1).Value, devices.DGV1.Rows(1).Cells(1).Value})

                   ' Editing waits until the reader is back to waiting for a code, as Scan does.
                   Assert.True(Ui.WaitFor(Function() reader.glb_folyamatID = 1))
                   devices.DGV1.Rows.Add(Nothing, "Tablet")
                   ' OnCellContentClick is protected, so reflection raises a click on column 2 of
                   ' row 0; this removes Laptop, as the stored list below shows.
                   Dim deleteButton = GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   deleteButton.Invoke(devices.DGV1, {New DataGridViewCellEventArgs(2, 0)})
                   Desk.Click(devices.Btn_DevicesStore)
                   ' Function 11 of the server's reader writes UpdValue4 into the Devices column,
                   ' and "---" clears it. The stored list shows Laptop gone and Tablet added.
                   Assert.True(Ui.WaitFor(Function() Participant("DEMO000003")("Devices").ToString() = "Phone,Tablet"))
                   ' The devices window closes after a successful store.
                   Assert.True(Ui.WaitFor(Function() Not devices.Visible), "still open")

               End Sub)
    End Sub

    <Fact>
    Sub DevicesRefuseEntriesUnderTwoCharacters()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Stand.EnableThisDevice()
                   Dim reader = Desk.StartFunction(main, "Devices")
                   Scanner.Scan(reader, "DEMO000003")
                   Assert.True(Ui.WaitFor(Function() MyProject.Forms.Devices.Visible AndAlso reader.glb_folyamatID = 1))
                   Dim devices = MyProject.Forms.Devices
                   ' A one-character entry is under the two-character minimum.
                   devices.DGV1.Rows.Add(Nothing, "X")
                   Desk.Click(devices.Btn_DevicesStore)
                   Assert.Contains(Ui.Messages, Function(m) m.StartsWith("Minimum 2 karakternek"))
                   ' The refused store queues nothing for sending, so the value stays 0 and both
                   ' windows stay open.
                   Assert.Equal(0, reader.Glb_UpdValue4_sending)
                   Assert.True(devices.Visible AndAlso reader.Visible)
                   ' The window is closed by hand, since the refused store left it open.
                   devices.Close()
               End Sub)
    End Sub

    <Fact>
    Sub RedeemedTicketsReachTheServerAtOnce()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Stand.EnableThisDevice()
                   Dim reader = Desk.StartFunction(main, "Tickets")
                   Scanner.Scan(reader, "DEMO000003")
                   Assert.True(Ui.WaitFor(Function() MyProject.Forms.Tickets.Visible))
                   Dim tickets = MyProject.Forms.Tickets
                   ' The ticket buttons show the participant's counts before any change.
                   Assert.Equal({"Lunch: 3db", "Dinner: 1db"}, {tickets.Btn_Ticket1.Text, tickets.Btn_Ticket2.Text})
                   Assert.True(Ui.WaitFor(Function() reader.glb_folyamatID = 1))
                   Desk.Click(tickets.Btn_Ticket1)
                   Desk.Click(tickets.Btn_fel)
                   Desk.Click(tickets.Btn_fel)
                   Desk.Click(tickets.Btn_Felhasznal)
                   ' After the two Btn_fel clicks, Lunch goes from 3 to 1 in the stored value
                   ' while Dinner stays 1. Function 12 of the server's reader writes that value
                   ' into the Tickets column.
                   Assert.True(Ui.WaitFor(Function() Participant("DEMO000003")("Tickets").ToString() = "Lunch;1|Dinner;1|", 10))
               End Sub)
    End Sub

    <Fact>
    Sub ServerErrorsShowTheirMessagesAndPlayTheErrorSound()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   ' The device is not enabled yet, so the server's reader answers ERR-015 and the
                   ' reader shows the missing permission.
                   Dim reader = Desk.StartFunction(main, "Identification")
                   Dim sound = Scanner.SoundBytes()
                   Scanner.Scan(reader, "DEMO000001")
                   Scanner.Shows(reader, "HIBA / ERROR", "Device hasn't got permission")
                   Assert.True(Ui.WaitFor(Function() Scanner.SoundBytes() > sound))

                   ' Once the device is enabled, an unknown code makes the server answer ERR-001,
                   ' shown as a QR code error with the error sound.
                   Stand.EnableThisDevice()
                   sound = Scanner.SoundBytes()
                   Scanner.Scan(reader, "NOSUCHCODE")
                   Scanner.Shows(reader, "HIBA / ERROR", "QR code Error")
                   Assert.True(Ui.WaitFor(Function() Scanner.SoundBytes() > sound))

                   ' The server's reader accepts a query only with status 0 or 2. Setting status 1
                   ' on query 3, the Identification query here, gives ERR-002, shown as a query
                   ' error.
                   Stand.Edit(Sub(data) data.Tables("Query").Select("ID = '3'")(0)("Status") = "1")
                   Scanner.Scan(reader, "DEMO000001")
                   Scanner.Shows(reader, "HIBA / ERROR", "Query Error")
               End Sub)
    End Sub

    <Fact>
    Sub NoConnectionIsSaid()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   ' Query 3's Base points at port 1 on the local machine, where the read is
                   ' expected to fail to connect.
                   Stand.Edit(Sub(data) data.Tables("Query").Select("ID = '3'")(0)("Base") = "https://127.0.0.1:1/")
                   Dim reader = Desk.StartFunction(main, "Identification")
                   Scanner.Scan(reader, "DEMO000001")
                   Scanner.Shows(reader, "HIBA / ERROR", "Connection error")
               End Sub)
    End Sub

    <Fact>
    Sub ShortCodesAreNotSentAndDemoKeysSendTheDemoCodes()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Stand.EnableThisDevice()
                   Dim reader = Desk.StartFunction(main, "Badge print")
                   ' ABC12 has five characters, one fewer than six. It must be logged as a bad
                   ' code and never announced as a new code.
                   Scanner.Scan(reader, "ABC12")
                   Assert.True(Ui.WaitFor(Function() main.Pubglb_log.Contains("Hibás kód, kevesebb mint 6 karakter. Kód: ABC12")))
                   Assert.DoesNotContain("Új QR kód: ABC12", main.Pubglb_log)

                   ' Each entry is a demo key and the participant code it sends. The wait ends
                   ' when the server stamps that participant's Printed value.
                   For Each demo In {"?|XuSlgNlHu7SqIuxi", "_|TaHOjGLdhsttHjzV"}
                       Scanner.Scan(reader, demo.Split("|"c)(0))
                       Assert.True(Ui.WaitFor(Function() Participant(demo.Split("|"c)(1))("Printed").ToString() <> ""))
                   Next
               End Sub)
    End Sub

    <Fact>
    Sub TenthReadChecksTheListAgainAndUploadsALongLog()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Stand.EnableThisDevice()
                   Dim reader = Desk.StartFunction(main, "Identification")
                   ' The log is set to 200001 characters, one over 200000; the check after the
                   ' tenth read is expected to upload it and clear it.
                   main.Pubglb_log = New String("x"c, 200001)
                   ' The list is loaded at 0 reads and checked again when a read ends with 10 reads counted.
                   For i = 0 To 10
                       Scanner.Scan(reader, "DEMO000001")
                       Scanner.Shows(reader, "Azonosítás / Identification", "Condition OK")
                   Next
                   Assert.True(Ui.WaitFor(Function() main.Pubglb_log.Contains("Log automatikusan feltöltve és törölve")))
                   ' The uploaded text starts with the long log, and after clearing, the desk log
                   ' is under 200000 characters.
                   Assert.StartsWith(New String("x"c, 200001), Stand.Rows("Log").Single()("Text").ToString())
                   Assert.True(main.Pubglb_log.Length < 200000)
                   ' The device permission check ran before the upload, since its line is in the
                   ' uploaded text.
                   Assert.Contains("Készülék jogosultság automatikus ellenőrzése..", Stand.Rows("Log").Single()("Text").ToString())
               End Sub)
    End Sub

    <Fact>
    Sub TenthReadGoesOnWithLoggingOff()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Stand.EnableThisDevice()
                   ' Logging is turned off and saved, and the main window is closed and opened
                   ' again so that it starts from the saved setting.
                   main.Chk_logging.Checked = False
                   Desk.Click(main.Btn_setSave)
                   main.Close()
                   ' My.Forms gives a new Form1 once the old one has been closed and disposed.
                   main = MyProject.Forms.Form1
                   main.Show()
                   Dim reader = Desk.StartFunction(main, "Identification")
                   ' The eleventh read ends with 10 reads counted, and the next read waits for that check.
                   For i = 0 To 11
                       Scanner.Scan(reader, "DEMO000001")
                       Scanner.Shows(reader, "Azonosítás / Identification", "Condition OK")
                   Next
                   ' With logging off, nothing is written to the desk log across all twelve reads.
                   Assert.Equal("", main.Pubglb_log)
               End Sub)
    End Sub
End Class
