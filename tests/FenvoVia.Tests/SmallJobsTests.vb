Imports FenvoVia.My

''' <summary>
''' Exercises the smaller features reached from the main window: the TCP client window and the port
''' 8087 listener feeding codes to the reader, the ping monitor, the ticket counting window, the
''' sound test, the device-name check, the ticket folder choice and the hostess window's remembered
''' placement. Each test runs on the UI thread through Ui.Run and gets the main form from Desk.Open.
''' Where the program works in the background, the tests wait with Ui.WaitFor, so timers and workers
''' get their messages pumped. Message boxes are answered by Ui's timer, and their texts are
''' gathered in Ui.Messages for the assertions.
''' </summary>
Public Class SmallJobsTests
    <Fact>
    Sub TcpClientsCodeReachesTheReader()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   ' The device row is added to the server data before the reader starts, so later
                   ' code lookups see this device as enabled.
                   Stand.EnableThisDevice()
                   Dim reader = Desk.StartFunction(main, "Identification")
                   ' F12 shows the service controls just long enough to click Button4; the TCP
                   ' client window is then taken from MyProject.Forms.
                   Desk.Press(main, Keys.F12)
                   Desk.Click(main.Button4)
                   Desk.Press(main, Keys.F12)
                   Dim tcp = MyProject.Forms.TCPconnection
                   ' The print server listens on the address of this machine's name, so the setting names this
                   ' machine (the start command does so in the build output's config).
                   MySettings.Default("TCPServerAddress") = Net.Dns.GetHostName()
                   Assert.Equal(Net.Dns.GetHostName(), MySettings.Default.TCPServerAddress)
                   Desk.Click(tcp.Button3)
                   Desk.Click(tcp.Button2)
                   ' Button2 connects, and the label shows the program's connected status.
                   Assert.Equal("Client Socket Program - Server Connected ...", tcp.Label1.Text)
                   Desk.Click(tcp.Button1)
                   ' Button1 sends the client's message, and the server's reply is written into
                   ' TextBox1.
                   Assert.Contains("Data from Server : PrintCommand_received", tcp.TextBox1.Text)
                   ' The client's message is no guest code, so the reader shows its error screen,
                   ' while the log records it as a TCP code.
                   Scanner.Shows(reader, "HIBA / ERROR", "QR code Error")
                   Assert.Contains("Érzékelt TCPIP QR kód: Message from Client", main.Pubglb_log)

                   ' A second connection on port 8087 plays the phone's part, sending a code that
                   ' ends with "$".
                   Using android As New Net.Sockets.TcpClient(Net.Dns.GetHostName(), 8087)
                       ' The code arrives in two pieces, as a slow network may bring it.
                       For Each piece In {"DEMO0", "00001$"}
                           ' The code is complete only once the second piece with its "$" arrives;
                           ' the 300 ms pauses keep the pieces apart.
                           Dim code = Text.Encoding.ASCII.GetBytes(piece)
                           android.GetStream().Write(code, 0, code.Length)
                           Threading.Thread.Sleep(300)
                       Next
                       ' The joined pieces reach the reader as one code and identify the guest.
                       Scanner.Shows(reader, "Azonosítás / Identification", "Anna Kovacs")
                   End Using
                   ' A client that goes before its "$": the server closes its side too, and does not wait on it.
                   Using dropped As New Net.Sockets.TcpClient(Net.Dns.GetHostName(), 8087) With {.ReceiveTimeout = 5000}
                       dropped.GetStream().Write(Text.Encoding.ASCII.GetBytes("DEMO0"), 0, 5)
                       dropped.Client.Shutdown(Net.Sockets.SocketShutdown.Send)
                       ' A read of 0 bytes means the server closed its side; the 5 second timeout
                       ' makes the test fail rather than hang if it does not.
                       Assert.Equal(0, dropped.GetStream().Read(New Byte(9) {}, 0, 10))
                   End Using
                   ' Button4 disconnects the client window and sets the closed status.
                   Desk.Click(tcp.Button4)
                   Assert.Equal("Client Socket Program - Server close", tcp.Label1.Text)
                   ' Disconnect once more, with nothing connected: the error is shown and the program goes on.
                   Ui.Messages.Clear()
                   Desk.Click(tcp.Button4)
                   ' Exactly one message box appears, and the label keeps the closed status.
                   Assert.Single(Ui.Messages)
                   Assert.Equal("Client Socket Program - Server close", tcp.Label1.Text)
               End Sub)
    End Sub

    <Fact>
    Sub NetworkMonitorColoursTheStatusByThePings()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Desk.Press(main, Keys.F12)
                   Desk.Click(main.Button6)
                   ' The first round, against the server link from the settings, must show 10 of
                   ' 10 successes within 40 seconds; the label text is the failure message.
                   Assert.True(Ui.WaitFor(Function() main.Lbl_PingMonitor.Text.Contains("Success: 10/10"), 40), main.Lbl_PingMonitor.Text)
                   ' All pings answered leaves the status black.
                   Assert.Equal(Color.Black, main.Lbl_PingMonitor.ForeColor)

                   ' A link with a "0" in it is pinged by its own host name.
                   main.Txt_Webserver_Link.Text = "https://unreachable0.invalid"
                   ' The current round must end before Button6 starts another with the changed
                   ' link.
                   Assert.True(Ui.WaitFor(Function() Not main.BackgroundWorker_Ping.IsBusy, 30))
                   Desk.Click(main.Button6)
                   Assert.True(Ui.WaitFor(Function() main.Lbl_PingMonitor.Text.Contains("Network Error"), 40), main.Lbl_PingMonitor.Text)
                   ' Failed pings turn the status red.
                   Assert.Equal(Color.Red, main.Lbl_PingMonitor.ForeColor)
                   Desk.Press(main, Keys.F12)
                   ' F12 hides the service controls again and the ping timer is stopped, so no
                   ' further rounds run during later tests on the same UI thread.
                   main.Timer_pingMonitor.Enabled = False
               End Sub)
    End Sub

    <Fact>
    Sub TicketsDemoCountsOnTheWindow()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   ' Button5 opens the ticket window with its demo counts of 3 and 6.
                   Desk.Click(main.Button5)
                   Dim tickets = MyProject.Forms.Tickets
                   Assert.Equal({"Étel: 3db", "Ital: 6db"}, {tickets.Btn_Ticket1.Text, tickets.Btn_Ticket2.Text})
                   Desk.Click(tickets.Btn_Ticket2)
                   ' Five ups and one down leave 4 chosen of the 6 Ital tickets.
                   For Each button In {tickets.Btn_fel, tickets.Btn_fel, tickets.Btn_fel, tickets.Btn_fel, tickets.Btn_fel, tickets.Btn_Le}
                       Desk.Click(button)
                   Next
                   Assert.Equal("4", tickets.Lbl_felhasznalandoJegy.Text)
                   ' Another ticket type starts from none chosen, so no more than its own count is redeemed.
                   Desk.Click(tickets.Btn_Ticket1)
                   Assert.Equal("0", tickets.Lbl_felhasznalandoJegy.Text)
                   Desk.Click(tickets.Btn_fel)
                   ' Redeeming one Étel takes its count from 3 to 2, and Ital stays at 6 because
                   ' its 4 were never redeemed. TextBox1 lists each type as name;count followed by
                   ' "|".
                   Desk.Click(tickets.Btn_Felhasznal)
                   Assert.Equal("Étel;2|Ital;6|", tickets.TextBox1.Text)
                   Assert.Equal("Étel: 2db", tickets.Btn_Ticket1.Text)
               End Sub)
    End Sub

    <Fact>
    Sub SoundTestPlaysIntoTheSoundCard()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Dim sound = Scanner.SoundBytes()
                   ' Button8 plays the test sound, and the byte count from Scanner.SoundBytes must
                   ' rise above the one read before, within WaitFor's default 20 seconds.
                   Desk.Click(main.Button8)
                   Assert.True(Ui.WaitFor(Function() Scanner.SoundBytes() > sound))
               End Sub)
    End Sub

    <Fact>
    Sub DeviceNameOfOtherCharactersIsRefused()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   ' A space is not a letter, digit or hyphen, so setting the text alone brings up
                   ' the refusal.
                   main.Txt_WinDevName.Text = "Desk 1"
                   ' Exactly one message box, with this text, is expected.
                   Assert.Equal({"Eszköznév betű és szám lehet és - jel"}, Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Sub ChosenTicketFolderIsShown()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   ' The trailing slash is trimmed, and the label must show the path in that same
                   ' form; Ui's timer answers the folder dialog with OK.
                   main.FolderBrowserDialog1.SelectedPath = IO.Path.GetTempPath().TrimEnd("/"c)
                   Desk.Click(main.Btn_TicketFolder)
                   Assert.Equal(IO.Path.GetTempPath().TrimEnd("/"c), main.Lbl_TicketFolder.Text)
               End Sub)
    End Sub

    <Fact>
    Sub HostessViewKeepsItsPlaceAndComesBackOnScreen()
        Ui.Run(Sub()
                   Desk.Open()
                   Dim hostess = MyProject.Forms.HostesView
                   hostess.Show()
                   ' The location and size set before Close are what the next default instance
                   ' must start with.
                   hostess.Location = New Point(120, 140)
                   hostess.Size = New Size(500, 250)
                   hostess.Close()
                   hostess = MyProject.Forms.HostesView
                   hostess.Show()
                   Assert.Equal(New Point(120, 140), hostess.Location)
                   Assert.Equal(New Size(500, 250), hostess.Size)
                   ' A location far off every screen is not restored; the window comes back at
                   ' 10,10.
                   hostess.Location = New Point(20000, 20000)
                   hostess.Close()
                   hostess = MyProject.Forms.HostesView
                   hostess.Show()
                   Assert.Equal(New Point(10, 10), hostess.Location)
                   ' The window is closed so later tests start without it.
                   hostess.Close()
               End Sub)
    End Sub
End Class
