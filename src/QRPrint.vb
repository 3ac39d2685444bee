Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Forms
Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Threading
Imports System.Drawing.Printing
Imports System.Net.NetworkInformation
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Form that turns a scanned code into a web request and acts on the reply. Codes arrive in three
''' ways: typed into TextBox1 and read by Tmr_QRRead and Tmr_QRRead2, from Form1's webcam output, or
''' from Glb_TCPIP_QRCODE, and all of them are polled in Tmr_logolas_Tick. VanQRkod builds the
''' request URL, BackgroundWorker1 posts it through DataUpload, RunWorkerCompleted splits the reply,
''' and OnlineFeldolgozasa prints, identifies or shows lists depending on glb_FunkcioAzonosito.
''' Timers then start printing and, after a delay that depends on the outcome, Tmr_UjBeolvKesl_Tick
''' returns everything to the waiting state.
''' </summary>
Public Class QRPrint

    ''' <summary>
    ''' Code being processed. The input handlers fill it just before calling VanQRkod. It is cleared
    ''' once it has been copied into the request, and again by both reset timers, so a non-empty
    ''' value means a scan not yet sent.
    ''' </summary>
    Public glb_QRCode As String
    ''' <summary>
    ''' Copy of the code taken after the demo substitutions but before the ˝ replacement and the
    ''' special-QR trimming in VanQRkod.
    ''' </summary>
    Public glb_QRCode_elozo As String
    ''' <summary>
    ''' Stage of the scan cycle: 1 waiting for a code, 2 request running (set inside DoWork), 3
    ''' reply parsed (set just before OnlineFeldolgozasa), 4 reply handled. VanQRkod starts work
    ''' only at 1, and Tmr_logolas_Tick polls the inputs only at 1. RunWorkerCompleted acts only at
    ''' 2, and the branches of OnlineFeldolgozasa act only at 3, so a skipped step leaves the next
    ''' handler doing nothing.
    ''' </summary>
    Public glb_folyamatID As Integer
    ''' <summary>
    ''' Start of the request URL. VanQRkod appends a query string that begins with &amp; and also
    ''' derives from this value the host name it pings.
    ''' </summary>
    Public BadgeLink_Read As String
    ''' <summary>
    ''' Selects what OnlineFeldolgozasa does with a reply: 1 and 2 print (2 prints even when already
    ''' printed), 3 and 4 identify, 5 to 8 only show the returned text, 11 shows the device list and
    ''' 12 the ticket list. It also gives 3 and 4 the shorter 1-second error delay, and it decides
    ''' whether the reset clears the message.
    ''' </summary>
    Public glb_FunkcioAzonosito As Integer
    Public glb_FunkcioNeve As String
    Private printFont As Font
    ''' <summary>
    ''' Values the print page draws, indexed like the reply fields (0 to 25). Slot 1 is the text
    ''' encoded into the printed QR image, slot 14 picks the print template and slot 15 names ticket
    ''' image files. Slots that a branch does not copy keep the previous reply's values.
    ''' </summary>
    Public Kiirando_str(25) As String
    ''' <summary>
    ''' Set to 1 while Form1's whole participant list is printed. pd_PrintPage then reads each row
    ''' from Form1, saves badge images and pages through the list. Each VanQRkod run that passes the
    ''' reading gate sets it back to 0.
    ''' </summary>
    Public Glb_TeljesListaNyomtatas As Integer
    ''' <summary>
    ''' Print document for the current badge. OnlineFeldolgozasa builds it with pd_PrintPage as its
    ''' page handler, and Tmr_nyomtatatKesl_Tick later prints or previews it.
    ''' </summary>
    Public glb_pd As PrintDocument
    ''' <summary>
    ''' HostesView is shown only when this is 1, Form1.Chk_HostesView is checked and reply field 19
    ''' is not empty. Any processed reply that misses one of these closes it.
    ''' </summary>
    Public Pub_HostesView_enable As Integer
    ''' <summary>
    ''' Where the Devices and Tickets windows are placed. It is ignored while either coordinate is
    ''' 0, so a window saved at x 0 or y 0 is not restored.
    ''' </summary>
    Public GLB_DevicesFormPosition As Point

    Public Glb_TCP_QRCode As String

    ''' <summary>
    ''' Two-step flag for sending Glb_UpdValue4: 1 means append it to the next request, VanQRkod
    ''' then sets 2, and OnlineFeldolgozasa sets 0 at its end. While the flag is not 0, functions 11
    ''' and 12 close their list window instead of refreshing it.
    ''' </summary>
    Public Glb_UpdValue4_sending As Integer
    Public Glb_UpdValue4 As String
    Public Glb_QRforDevice As String

    ''' <summary>
    ''' Plain text that Tmr_logolas_Tick shows in Lbl_QRPrint_msg. glb_HTMLmsg below holds the same
    ''' message for WebBrowser1, which replaces the label when reply field 7 contains %HTML%.
    ''' </summary>
    Private glb_msg As String 'majd be kell tenni olvasas kezdésekor
    Private glb_HTMLmsg As String 'majd be kell tenni olvasas kezdésekor
    ''' <summary>
    ''' Header line copied to Lbl_QRPrint_msgHeader on every Tmr_logolas tick; each stage writes its
    ''' own bilingual header here.
    ''' </summary>
    Public glb_msgHeader As String

    ''' <summary>
    ''' Counts resets in Tmr_UjBeolvKesl_Tick. Nothing in this class lowers it, so from the tenth
    ''' reset on every reset reloads the queries from the web and checks the log size.
    ''' </summary>
    Public Pub_ED_Counter As Integer

    ''' <summary>
    ''' Carries the full request URL into BackgroundWorker1 as the RunWorkerAsync argument.
    ''' </summary>
    Public Class ArgumentType
        Public _link As String
    End Class

    ''' <summary>
    ''' Puts the form in the waiting stage: stage 1, scanning animation, text label visible and HTML
    ''' view hidden. Scanning.gif is loaded from the working folder; later picture changes go
    ''' through ShowPicture.
    ''' </summary>
    Private Sub QRPrint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        glb_msg = ""
        glb_msgHeader = ("Kérem a QR kódot / Please use your QR code")
        Me.PictureBox2.Visible = False
        Me.PictureBox1.Image = Image.FromFile("Scanning.gif")
        glb_folyamatID = 1

        Lbl_QRPrint_msg.Visible = True
        WebBrowser1.Visible = False
    End Sub

    Private Sub QRPrint_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
    End Sub
    ''' <summary>
    ''' Request timing. DataUpload sets the start and stop times on the worker thread and
    ''' RunWorkerCompleted logs the difference. On a failed request DataUpload returns before the
    ''' stop time is set, so the logged duration is the one left from the previous successful
    ''' request.
    ''' </summary>
    Dim ReqStart_time As Date
    Dim ReqStop_time As Date
    Dim ReqElapsed_time As System.TimeSpan

    ''' <summary>
    ''' One-shot flag: when it is 1, the next request carries ForcePrint=1. VanQRkod clears it
    ''' whether or not it was set.
    ''' </summary>
    Public Glb_ForcePrint As Integer

    ''' <summary>
    ''' Reply fields of a code that was already printed, kept so that scanning # can print it anyway
    ''' through function 2. It is cleared at each new scan and at the start of OnlineFeldolgozasa,
    ''' and set again only in that method's already-printed branch.
    ''' </summary>
    Public glb_OnlineErtekek_tarolo As String()
    ''' <summary>
    ''' Starts the processing of glb_QRCode. It normalizes the code, pings the server hosts for the
    ''' log, builds the query string and hands the URL to BackgroundWorker1, then returns at once.
    ''' Any exception is logged as Err01 and schedules a reset after 2 seconds; this includes
    ''' RunWorkerAsync failing because the worker is still busy.
    ''' </summary>
    Public Sub VanQRkod()
        Dim Send_Item As String
        Dim num As Integer
        Dim tomb As String()

        Try

            '----------------------------------------------------------------------------------------------------------------------------

            If glb_olvTiltasEszkozBeolvMiatt = 0 Then   'olvasás engedély állapot ellenőrzés

                ' Reading is allowed only while glb_olvTiltasEszkozBeolvMiatt is 0, and
                ' Tmr_olvTiltEng_Tick clears it. A normal scan leaves full-list mode here, so
                ' pd_PrintPage uses the reply values rather than Form1's list.
                Glb_TeljesListaNyomtatas = 0

                ' Only a cycle in the waiting stage is started; a code that arrives while a
                ' request or its result is in progress is dropped without a message.
                If glb_folyamatID = 1 Then


                    If Form1.glb_KeyboardHook_enabled = 1 Then
                    End If

                    Me.TextBox1.Text = ""

                    glb_msg = glb_QRCode

                    glb_msg = ""
                    ReDim tomb(11)
                    tomb(0) = "KAS6DA1VB"
                    tomb(1) = "2BA6C4H7D"
                    tomb(2) = "XM0HXMVH3"
                    tomb(3) = "8CHZMWJZ5"
                    tomb(4) = "T2RT6CC4B"
                    tomb(5) = "M66KJJ0VU"
                    tomb(6) = "M2L688VYY"
                    tomb(7) = "7CECK2KS8"
                    tomb(8) = "63KPHDT7N"
                    tomb(9) = "NFDSD002W"
                    tomb(10) = "J8M2581BX"
                    ' Rnd returns a value from 0 up to but not including 1. After CInt's rounding
                    ' num therefore lies between 0 and 10 and always names a filled entry of tomb.
                    num = CInt(Rnd(1) * 10)

                    Panel1.BackColor = SystemColors.ActiveBorder

                    ' A lone ? or _ is replaced with a fixed demo code. For ? the last of the
                    ' three assignments is the one that stays.
                    If glb_QRCode = "?" Then    'demo sor, a ? hatására teszteli az utolsó kutazo sort
                        glb_QRCode = tomb(num)
                        glb_QRCode = "oBdmSvbAPbeHH7AV"
                        glb_QRCode = "XuSlgNlHu7SqIuxi"
                    End If
                    If glb_QRCode = "_" Then
                        glb_QRCode = "TaHOjGLdhsttHjzV"
                    End If
                    glb_QRCode_elozo = glb_QRCode
                    ' Any ˝ character in the code is sent as _ instead.
                    glb_QRCode = glb_QRCode.Replace("˝", "_")

                    glb_OnlineErtekek_tarolo = Nothing

                    ' With special QR enabled, everything from the first ( on is dropped, so
                    ' ABC123(extra) becomes ABC123. A ( in the first position gives pos 0 and
                    ' leaves the code whole.
                    If Form1.Chk_SpecialQR.Checked Then  'speciális QR kódos adatok eltávolítása
                        Dim pos As Integer
                        pos = glb_QRCode.IndexOf("(")
                        If pos > 0 Then
                            glb_QRCode = glb_QRCode.Substring(0, pos) 'levágja a sort a ( karaktertől
                        End If
                    End If

                    Glb_QRforDevice = glb_QRCode
                    ' An empty code sends nothing and leaves glb_folyamatID at 1, so the next poll
                    ' can take a new code.
                    If glb_QRCode.Length > 0 Then

                        Try

                            Dim linkrow As String

                            linkrow = BadgeLink_Read
                            If linkrow.Contains("/") Then
                                Dim pos As Integer = linkrow.LastIndexOf("/")
                                linkrow = linkrow.Substring(0, pos)

                                pos = linkrow.LastIndexOf("/") + 1
                                linkrow = linkrow.Substring(pos)
                            End If

                            Logolas("Ping: " & pingeles(linkrow))


                            ' The second ping is made only when Form1's webserver link does not
                            ' contain the first host. In that case the text after the link's last
                            ' / is pinged.
                            If Form1.Txt_Webserver_Link.Text.Contains(linkrow) Then

                            Else
                                linkrow = Form1.Txt_Webserver_Link.Text
                                If linkrow.Contains("/") Then
                                    Dim pos As Integer = linkrow.LastIndexOf("/") + 1
                                    linkrow = linkrow.Substring(pos, linkrow.Length - pos)
                                End If
                                Logolas("Ping: " & pingeles(linkrow))
                            End If


                        Catch ex As Exception
                            ' Ping problems are only logged; the request is still sent.
                            Logolas("Ping hiba: " & ex.Message)
                        End Try


                        Logolas("Pings: " & Form1.Glb_Ping_status)
                        Logolas(" ---------------------------------------------------------------------------------------------------------")
                        Logolas("Funkció: " & glb_FunkcioNeve & "; Funkció azonosító: " & glb_FunkcioAzonosito)
                        Logolas("2 - Új QR kód: " & glb_QRCode)


                        Dim Token As String
                        Token = "123"

                        'STR txt ClientID, Token, ConfID, rc = qr kód

                        Send_Item = "ClientID=" + Form1.Txt_WinDevID.Text + "&Token=" + Token + "&ConfID=" + Form1.Txt_ConfID.Text + "&rc=" + glb_QRCode

                        ' The query string actually sent. Only the code goes through
                        ' Uri.EscapeDataString, so an & or = inside it stays part of the code
                        ' value. The other values are inserted as they stand, and LogPings carries
                        ' the ping log together with the last request time.
                        Send_Item = "&code=" + Uri.EscapeDataString(glb_QRCode) + "&Conf_ID=" + Form1.Txt_ConfID.Text + "&Query_ID=" + Form1.GLB_Query_ID + "&DevID=" + Form1.Txt_WinDevName.Text + "_" + Form1.Txt_WinDevID.Text + "&LogPings=" + Form1.Glb_Ping_status + " ;  Last request time:" + Form1.Glb_lastQuerytime

                        If Glb_ForcePrint = 1 Then  '7-es funkció üzenet
                            Glb_ForcePrint = 0
                            Send_Item = Send_Item + "&ForcePrint=1"
                        End If

                        Glb_ForcePrint = 0

                        ' Glb_UpdValue4 is sent with one request only. The flag moves from 1 to 2
                        ' here, so later requests do not repeat the value, and OnlineFeldolgozasa
                        ' then clears it to 0.
                        If Glb_UpdValue4_sending = 1 Then
                            Send_Item = Send_Item + "&UpdValue4=" + Glb_UpdValue4    '&Parameterek=UpdValue4
                            Glb_UpdValue4_sending = 2
                        End If

                        '-------- webkérés indíása varakozás nélkül -----------

                        Tmr_keresidotullepes.Enabled = True

                        ' The code has already been copied into Send_Item, so it is cleared here.
                        ' Tmr_keresidotullepes, started just above, resets the cycle if no reply
                        ' arrives in time.
                        glb_QRCode = ""

                        Dim args As ArgumentType = New ArgumentType
                        ' Send_Item begins with &, so it is appended directly to whatever
                        ' BadgeLink_Read ends with.
                        args._link = BadgeLink_Read & Send_Item

                        glb_msgHeader = ("Adatlekérés... / Communication...")

                        ' Runs DoWork on a pool thread with the URL. glb_folyamatID becomes 2 only
                        ' when DoWork's Invoke runs, and the reply is handled later in
                        ' RunWorkerCompleted on the UI thread.
                        BackgroundWorker1.RunWorkerAsync(args)
                    End If
                End If
            Else
                Logolas("Olvasás tiltva van Eszköz olvasás miatt. ")
            End If
        Catch ex As Exception
            ' Err01 covers any failure above. The cycle is reset after 2 seconds so that scanning
            ' resumes.
            Logolas("Err01: " & ex.Message)
            Logolas("Új beolvasás kezdeményezése...")
            Tmr_UjBeolvKesl.Interval = 2000
            Tmr_UjBeolvKesl.Enabled = True   'újra olvasás engedélyezése
        End Try
    End Sub

    ''' <summary>
    ''' Worker-thread half of the request. Through Invoke it marks stage 2 and shows the connecting
    ''' picture, then it blocks in DataUpload. The result goes to RunWorkerCompleted as e.Result:
    ''' the full reply on success, otherwise a short status string.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim args As ArgumentType = CType(e.Argument, ArgumentType)
        ' The worker runs off the UI thread: the form is changed on its own thread.
        Invoke(Sub()
                   glb_folyamatID = 2
                   ShowPicture(PictureBox1, "Connecting.gif")
               End Sub)

        e.Result = DataUpload(args._link)  'adat beülővel indítás
    End Sub

    ''' <summary>
    ''' Posts an empty body to the URL in data and reduces the reply to a status. A failed post is
    ''' retried once, and two failures give KeresHiba. A reply containing SUCCESS is returned whole.
    ''' Otherwise the first match among ERR-001, ERR-002, ERR-101 and ERR-015 is returned, and
    ''' anything else gives Hiba. The method runs on the worker thread, so its Logolas calls are
    ''' marshalled to the UI thread.
    ''' </summary>
    Public Function DataUpload(ByVal data As String) As String
        Dim clt As WebClient
        Dim result As String

        clt = New WebClient

        Logolas("HTML kérés indítás: ")

        ' ServicePointManager settings apply to the whole process, so every later WebClient or
        ' HttpWebRequest connection uses TLS 1.2 and this certificate callback.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 'SSL
        ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateCertificateCallback 'SSL
        clt.Credentials = New CredentialCache

        ReqStart_time = DateAndTime.Now
        clt.Encoding = Encoding.UTF8

        Try
            ' UploadString without a method name sends a POST whose body is the empty string; the
            ' data travels only in the URL's query string.
            result = clt.UploadString(data, "")
        Catch ex As Exception
            Try
                Logolas("Hiba volt, Ismételt HTML kérés")
                result = clt.UploadString(data, "")
            Catch ex2 As Exception
                Logolas("Megint hiba volt, HTML kérés 2x sem sikerült.")
                Return "KeresHiba"
            End Try

        End Try

        ReqStop_time = DateAndTime.Now

        ReqElapsed_time = ReqStop_time.Subtract(ReqStart_time)


        ' IndexOf must be greater than 0, so a marker at the very first character of the reply
        ' does not count. SUCCESS is tested first, so a reply that contains both SUCCESS and an
        ' error code is treated as a success.
        If result.IndexOf("SUCCESS") > 0 Then
            Logolas("HTML válasz: SUCCESS ")
            Return result
        Else
            If result.IndexOf("ERR-001") > 0 Then
                Logolas("HTML válasz: ERROR - Sikertelen - ERR-01")
                Return "ERR-001"
            Else
                If result.IndexOf("ERR-002") > 0 Then
                    Logolas("HTML válasz: ERROR - Sikertelen - ERR-02")
                    Return "ERR-002"
                Else
                    If result.IndexOf("ERR-101") > 0 Then
                        Logolas("HTML válasz: ERROR - Hibás Token a Webszerver felé - ERR-101")
                        Return "ERR-101"
                    Else
                        If result.IndexOf("ERR-015") > 0 Then
                            Logolas("HTML válasz: Nem engedélyezett az eszköz - ERR-15")
                            Return "ERR-015"
                        Else
                            Logolas("HTML válasz: ERROR - Sikertelen ")
                            Return "Hiba"
                        End If
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Accepts a server certificate only when the platform reports no policy error: the certificate
    ''' is present, its name matches and its chain builds.
    ''' </summary>
    Private Shared Function ValidateCertificateCallback(sender As Object, cert As System.Security.Cryptography.X509Certificates.X509Certificate, chain As System.Security.Cryptography.X509Certificates.X509Chain, errors As System.Net.Security.SslPolicyErrors) As Boolean
        Return errors = System.Net.Security.SslPolicyErrors.None
    End Function


    ''' <summary>
    ''' Reports whether a fixed host answers a ping. Any exception, such as having no network, gives
    ''' False instead of being raised.
    ''' </summary>
    Public Function nettest() As Boolean
        ' Adott IP hálózati elérés teszt  (INTERNET hír)
        Try

            Return My.Computer.Network.Ping("qr.registration.example")

        Catch
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Reading gate checked by VanQRkod. Any value other than 0 blocks new scans until
    ''' Tmr_olvTiltEng_Tick sets it back to 0.
    ''' </summary>
    Public glb_olvTiltasEszkozBeolvMiatt As Integer = 0


    ''' <summary>
    ''' Runs on the UI thread after DataUpload returns. In every case it stops the timeout timer and
    ''' logs the timing. It parses the reply only while glb_folyamatID is 2; after a timeout reset
    ''' the stage is 1 and a late reply is ignored.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        Dim tomb As String()

        Tmr_keresidotullepes.Enabled = False

        Logolas("3 - Html válasz OK. :) ----- glb_folyamatID=" & glb_folyamatID)
        Logolas("WebServer read time: " & ReqElapsed_time.TotalSeconds.ToString("0.000000") & "s")
        Form1.Glb_lastQuerytime = DateTime.Now & " - " & ReqElapsed_time.TotalSeconds.ToString("0.000000") & "s"

        If glb_folyamatID = 2 Then

            Dim result As String
            Dim start_pos As Integer
            Dim end_pos As Integer

            Dim Valasz_mezok As String

            result = e.Result.ToString
            ' #SUCCESS must appear after the first character. The text kept runs from the first #
            ' up to the next #, including the leading #. For xx#SUCCESS÷A÷B#yy, start_pos is 2,
            ' end_pos is 14 and the kept text is #SUCCESS÷A÷B.
            If result.IndexOf("#SUCCESS") > 0 Then
                glb_msgHeader = ("Feldolgozás... / Processing...")

                start_pos = result.IndexOf("#")
                end_pos = result.IndexOf("#", start_pos + 1)

                If start_pos > 0 And end_pos > 0 And end_pos > start_pos Then

                    result = result.Substring(start_pos, end_pos - start_pos)

                    Logolas("HTML válasz: " & result)

                    ' Fields are separated by ÷. The padding makes the split produce far more than
                    ' 21 entries, so indexes up to 20 always exist and a field the server did not
                    ' send reads as an empty string. In the example, tomb(0) is #SUCCESS, tomb(1)
                    ' is A, tomb(2) is B and the rest are empty.
                    result = result & "÷÷÷÷÷÷÷÷÷÷÷÷÷÷÷÷÷÷÷÷÷÷÷÷÷÷÷÷÷÷÷"
                    tomb = result.Split("÷")

                    Dim c As Integer = 0
                    ' Logs fields 0 to 20 in the form index(index+1):value, so field 1 holding A
                    ' appears as 1(2):A;
                    Do Until c > 20
                        Valasz_mezok = Valasz_mezok & c & "(" & c + 1 & "):" & tomb(c) & "; "

                        c = c + 1
                    Loop

                    Logolas(Valasz_mezok)

                    ' Stage 3 must be set before OnlineFeldolgozasa is called, because its
                    ' branches act only at stage 3.
                    glb_folyamatID = 3
                    OnlineFeldolgozasa(tomb)
                End If
            Else
                ' Error path. KeresHiba means both posts failed and gets the connection picture.
                ' Every other status gets QRerror.jpg, a sound and the generic message, which the
                ' ERR checks below replace with a specific text; Hiba keeps the generic one.
                PictureBox2.Visible = False
                If result.IndexOf("KeresHiba") > -1 Then
                    glb_msgHeader = ("HIBA / ERROR")
                    glb_msg = "Sikertelen lekérdezés" & Environment.NewLine & "Próbálja újra vagy kérjen segítséget" & Environment.NewLine & Environment.NewLine & "Connection error" & Environment.NewLine & "Please tray again or ask assistance"
                    glb_HTMLmsg = "Sikertelen lekérdezés </BR> </BR> Próbálja újra vagy kérjen segítséget </BR></BR> Connection error </BR> Please tray again or ask assistance"

                    Logolas("HTML lekérdezés sikertelen (internet hiba, stb.")

                    ShowPicture(PictureBox1, "ConnectError.jpg")
                Else
                    glb_msgHeader = ("HIBA / ERROR")
                    glb_msg = "Hibás (egyéb)" & Environment.NewLine & "Próbálja újra vagy kérjen segítséget" & Environment.NewLine & Environment.NewLine & "Error" & Environment.NewLine & "Please ask assistance"
                    glb_HTMLmsg = "Hiba (egyéb) </BR> Próbálja újra vagy kérjen segítséget </BR></BR> Error</BR> Please ask assistance"
                    If result = "ERR-001" Then
                        glb_msg = "Hibás QR kód" & Environment.NewLine & "Próbálja újra vagy kérjen segítséget" & Environment.NewLine & Environment.NewLine & "QR code Error" & Environment.NewLine & "Please ask assistance"
                        glb_HTMLmsg = "Hibás QR kód </BR></BR> Próbálja újra vagy kérjen segítséget </BR></BR> QR code Error </BR>Please ask assistance"
                        Logolas("!! Hibás QR kód ERR-01")
                    End If
                    If result = "ERR-002" Then
                        glb_msg = "Hibás Query" & Environment.NewLine & "Próbálja újra vagy kérjen segítséget" & Environment.NewLine & Environment.NewLine & "Query Error" & Environment.NewLine & "Please ask assistance"
                        glb_HTMLmsg = "Hibás Query </BR></BR> Próbálja újra vagy kérjen segítséget </BR></BR> Query Error </BR> Please ask assistance"
                        Logolas("Hibás vagy nem engedélyezett Query ERR-02")
                    End If
                    If result = "ERR-101" Then
                        glb_msg = "Token hiba" & Environment.NewLine & "Próbálja újra vagy kérjen segítséget" & Environment.NewLine & Environment.NewLine & "Token Error" & Environment.NewLine & "Please ask assistance"
                        glb_HTMLmsg = "Token hiba </BR></BR> Próbálja újra vagy kérjen segítséget </BR></BR> Token Error </BR> Please ask assistance"
                        Logolas("HIBA - Webszerver felé hibás Token ment ERR-101")
                    End If

                    If result = "ERR-015" Then
                        glb_msg = "Eszköz nem engedélyezett" & Environment.NewLine & "Próbálja újra vagy kérjen segítséget" & Environment.NewLine & Environment.NewLine & "Device hasn't got permission" & Environment.NewLine & "Please ask assistance"
                        glb_HTMLmsg = "Eszköz nem engedélyezett </BR></BR> Próbálja újra vagy kérjen segítséget </BR></BR> Device hasn't got permission </BR> Please ask assistance"
                        Logolas("HIBA - Eszköz nem engedélyezett ERR-015")
                    End If

                    ShowPicture(PictureBox1, "QRerror.jpg")
                    Try
                        My.Computer.Audio.Play(My.Resources.WrongQR, AudioPlayMode.Background)
                    Catch ex As Exception
                    End Try
                End If


                ' Error messages stay 1 second for the identification functions and 3 seconds for
                ' the others before the reset timer rearms reading.
                If glb_FunkcioAzonosito = 3 Or glb_FunkcioAzonosito = 4 Then    'Azonosítónál rövidebb bent idejű hibaüzenet
                    Tmr_UjBeolvKesl.Interval = 1000
                Else
                    Tmr_UjBeolvKesl.Interval = 3000
                End If

                Logolas("Új beolvasás kezdeményezése...")
                Tmr_UjBeolvKesl.Enabled = True   'újra olvasás engedélyezése
            End If

        End If

    End Sub

    ''' <summary>
    ''' Acts on the split reply fields. Fields 7 and 12 set the display and colors for every
    ''' function, field 19 feeds HostesView, and then the block for glb_FunkcioAzonosito runs. Field
    ''' 9 empty means not yet printed or condition met, 10 and 11 replace the default failure and
    ''' success texts, and 8 is the HTML message. It is also called from the # handler with the
    ''' stored fields.
    ''' </summary>
    Public Sub OnlineFeldolgozasa(OnlineErtekek As String())

        Logolas("Online adatok feldolgozása:  glb_FunkcioAzonosito: " & glb_FunkcioAzonosito & "  glb_folyamatID:" & glb_folyamatID)

        glb_OnlineErtekek_tarolo = Nothing

        ' When field 7 carries %HTML%, WebBrowser1 takes the label's place and size, and
        ' Tmr_logolas_Tick fills it from glb_HTMLmsg.
        If OnlineErtekek(7).Contains("%HTML%") Then
            Lbl_QRPrint_msg.Visible = False
            WebBrowser1.Visible = True
            WebBrowser1.Size = Lbl_QRPrint_msg.Size
            WebBrowser1.Location = Lbl_QRPrint_msg.Location
        Else
            Lbl_QRPrint_msg.Visible = True
            WebBrowser1.Visible = False
        End If

        If OnlineErtekek(12) = "" Then
            Panel1.BackColor = SystemColors.ActiveBorder
            Panel1.BackColor = Color.Transparent
            Panel2.BackColor = SystemColors.ActiveBorder
        Else
            ' Each keyword is tested with Contains in turn, and a later match overrides the colors
            ' of an earlier one. notpaid also contains paid, so it ends Khaki. A field holding
            ' both red and green ends green, and each matching keyword that has a sound starts it.
            If OnlineErtekek(12).Contains("paid") Then
                Panel1.BackColor = System.Drawing.Color.MediumSeaGreen
                Panel2.BackColor = System.Drawing.Color.MediumSeaGreen
            End If
            If OnlineErtekek(12).Contains("notpaid") Then
                Panel1.BackColor = System.Drawing.Color.Khaki
                Panel2.BackColor = System.Drawing.Color.Khaki
            End If
            If OnlineErtekek(12).Contains("printed") Then
                Panel1.BackColor = System.Drawing.Color.Crimson
                Panel2.BackColor = System.Drawing.Color.Crimson
            End If
            If OnlineErtekek(12).Contains("red") Then
                Panel1.BackColor = System.Drawing.Color.Crimson
                Panel2.BackColor = System.Drawing.Color.Crimson

                Try
                    My.Computer.Audio.Play(My.Resources.FeltNO, AudioPlayMode.Background)
                Catch ex As Exception
                End Try
            End If
            If OnlineErtekek(12).Contains("green") Then
                Panel1.BackColor = System.Drawing.Color.MediumSeaGreen
                Panel2.BackColor = System.Drawing.Color.MediumSeaGreen

                Try
                    My.Computer.Audio.Play(My.Resources.OKQR, AudioPlayMode.Background)
                Catch ex As Exception
                End Try
            End If
            If OnlineErtekek(12).Contains("yellow") Then
                Panel1.BackColor = System.Drawing.Color.Khaki
                Panel2.BackColor = System.Drawing.Color.Khaki
                Try
                    My.Computer.Audio.Play(My.Resources.Gray, AudioPlayMode.Background)
                Catch ex As Exception
                End Try
            End If
            If OnlineErtekek(12).Contains("gray") Then
                Panel1.BackColor = System.Drawing.Color.Gainsboro
                Panel2.BackColor = System.Drawing.Color.Gainsboro
                Try
                    My.Computer.Audio.Play(My.Resources.FeltOK, AudioPlayMode.Background)
                Catch ex As Exception
                End Try
            End If
            If OnlineErtekek(12).Contains("blue") Then
                Panel1.BackColor = System.Drawing.Color.Blue
                Panel2.BackColor = System.Drawing.Color.Blue
                Try
                    My.Computer.Audio.Play(My.Resources.FeltOK, AudioPlayMode.Background)
                Catch ex As Exception
                End Try
            End If
        End If


        ' HostesView is shown with field 19 as its page only when all three conditions hold.
        If OnlineErtekek(19) <> "" And Form1.Chk_HostesView.Checked = True And Pub_HostesView_enable = 1 Then
            HostesView.Show()
            HostesView.WebBrowser1.DocumentText = OnlineErtekek(19)
        Else
            HostesView.Close()
        End If

        If glb_FunkcioAzonosito = 1 Or glb_FunkcioAzonosito = 2 Then 'Nyomtatás + admin nyomtatás funkciók

            ' Stage 4 is set before printing, so a second call with the same reply does nothing.
            If glb_folyamatID = 3 Then
                ShowPicture(PictureBox1, "Printing.gif")
                glb_folyamatID = 4
                Logolas("Nyomtatáshoz feldolgozás")

                ' Fields 12 and 13 are not copied, so Kiirando_str keeps older values in those
                ' slots.
                Kiirando_str(1) = OnlineErtekek(1)
                Kiirando_str(2) = OnlineErtekek(2)
                Kiirando_str(3) = OnlineErtekek(3)
                Kiirando_str(4) = OnlineErtekek(4)
                Kiirando_str(5) = OnlineErtekek(5)
                Kiirando_str(6) = OnlineErtekek(6)
                Kiirando_str(7) = OnlineErtekek(7)
                Kiirando_str(8) = OnlineErtekek(8)
                Kiirando_str(9) = OnlineErtekek(9)
                Kiirando_str(10) = OnlineErtekek(10)
                Kiirando_str(11) = OnlineErtekek(11)
                Kiirando_str(14) = OnlineErtekek(14)   'nyomtató azonosító
                Kiirando_str(15) = OnlineErtekek(15)   'pdf file jelenleg
                Kiirando_str(16) = OnlineErtekek(16)
                Kiirando_str(17) = OnlineErtekek(17)
                Kiirando_str(18) = OnlineErtekek(18)
                Kiirando_str(19) = OnlineErtekek(19)
                Kiirando_str(20) = OnlineErtekek(20)

                ' Printing happens when field 9 is empty (not printed before) or when function 2
                ' prints regardless; otherwise the already-printed branch below runs. Under
                ' function 1 the panels turn green, and under function 2 they turn red when field
                ' 9 shows an earlier print. HTML replies keep the colors set from field 12.
                If OnlineErtekek(9) = "" Or glb_FunkcioAzonosito = 2 Then


                    If glb_FunkcioAzonosito = 1 Then
                        Logolas("Még nem volt nyomtatva")

                        If OnlineErtekek(7).Contains("%HTML%") = False Then
                            Panel1.BackColor = System.Drawing.Color.MediumSeaGreen
                            Panel2.BackColor = System.Drawing.Color.MediumSeaGreen
                        End If
                    Else
                        'admin nyomtatás: ha nyomtatva volt
                        If OnlineErtekek(9) <> "" Then
                            Logolas("Admin nyomtatás. Már nyomtatva volt: " + OnlineErtekek(9))

                            If OnlineErtekek(7).Contains("%HTML%") = False Then
                                Panel1.BackColor = System.Drawing.Color.Crimson
                                Panel2.BackColor = System.Drawing.Color.Crimson
                            End If

                        Else
                            Logolas("Admin nyomtatás. Még nem volt nyomtatva")
                        End If

                    End If

                    If OnlineErtekek(11) = "" Then
                        glb_msg = "Nyomtatás.. / Printing..." & Environment.NewLine & Environment.NewLine & Kiirando_str(2) & Environment.NewLine & Environment.NewLine & Kiirando_str(3) & Environment.NewLine & Environment.NewLine & Kiirando_str(4) & Environment.NewLine & Environment.NewLine & Kiirando_str(5)
                        glb_HTMLmsg = "<font size='4' color='black' > <b>Nyomtatás.. / Printing...</b></font></BR> </BR>" & Kiirando_str(8)
                    Else
                        glb_msg = Kiirando_str(11) & Environment.NewLine & Environment.NewLine & Kiirando_str(2) & Environment.NewLine & Environment.NewLine & Kiirando_str(3) & Environment.NewLine & Environment.NewLine & Kiirando_str(4) & Environment.NewLine & Environment.NewLine & Kiirando_str(5)
                        glb_HTMLmsg = Kiirando_str(8)
                    End If

                    '------------------------- NYOMTATÁS ---------------------------
                    Try

                        If Form1.Chk_StopBeforePrinting.Checked Then
                            Logolas("Várokozás nyomtatás előtt... ")
                            ' Runs before the print document is created and before the print timer
                            ' is started.
                            HostesView.StopBeforePrinting()
                            Logolas("Nyomtatás jóváhagyva ")
                        End If

                        printFont = New Font("Arial", 15)
                        ' A new PrintDocument is created for each badge and pd_PrintPage is
                        ' attached to it, but nothing prints here. Tmr_nyomtatatKesl_Tick prints
                        ' when it fires, and the reset follows 8 seconds after this point.
                        glb_pd = New PrintDocument()
                        AddHandler glb_pd.PrintPage, AddressOf Me.pd_PrintPage

                        Tmr_nyomtatatKesl.Enabled = True
                        Tmr_UjBeolvKesl.Interval = 8000
                        Tmr_UjBeolvKesl.Enabled = True   'új olvasás engedélyezése
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                Else

                    Logolas("Már nyomtatva volt")
                    ' Keeping the fields lets a following # scan reprint this code through
                    ' function 2 without another request.
                    glb_OnlineErtekek_tarolo = OnlineErtekek

                    glb_msgHeader = ("Figyelem / Attention")

                    If OnlineErtekek(10) = "" Then
                        glb_msg = "Már nyomtatva volt, még egyszer nem lehetséges! " & Environment.NewLine & "Already printed!" & Environment.NewLine & Environment.NewLine & Kiirando_str(2) & Environment.NewLine & Environment.NewLine & Kiirando_str(3) & Environment.NewLine & Environment.NewLine & Kiirando_str(4) & Environment.NewLine & Environment.NewLine & Kiirando_str(5)
                        glb_HTMLmsg = Kiirando_str(8)
                    Else
                        glb_msg = Kiirando_str(10) & Environment.NewLine & Environment.NewLine & Kiirando_str(2) & Environment.NewLine & Environment.NewLine & Kiirando_str(3) & Environment.NewLine & Environment.NewLine & Kiirando_str(4) & Environment.NewLine & Environment.NewLine & Kiirando_str(5)
                        glb_HTMLmsg = Kiirando_str(8)
                    End If

                    If OnlineErtekek(7).Contains("%HTML%") = False Then
                        Panel1.BackColor = System.Drawing.Color.Crimson
                        Panel2.BackColor = System.Drawing.Color.Crimson
                    End If

                    ShowPicture(PictureBox1, "NoPrinting.jpg")

                    ' The already-printed notice stays on screen for 3 seconds before the reset.
                    Tmr_UjBeolvKesl.Interval = 3000
                    Tmr_UjBeolvKesl.Enabled = True   'új olvasás engedélyezése
                End If

            End If

        End If

        ' Identification: an empty field 9 means the condition is met and shows CondOK.jpg,
        ' otherwise CondError.jpg is shown. Fields 14 and 15 are not copied because nothing is
        ' printed. The result stays 1 second; if the stage is not 3, the cycle still resets after
        ' 3 seconds.
        If glb_FunkcioAzonosito = 3 Or glb_FunkcioAzonosito = 4 Then 'Azonosítás funkciók
            Logolas("Azonosítás funkció")

            If glb_folyamatID = 3 Then
                glb_folyamatID = 4
                Logolas("Azonosítás funkció2 ")
                Kiirando_str(1) = OnlineErtekek(1)
                Kiirando_str(2) = OnlineErtekek(2)
                Kiirando_str(3) = OnlineErtekek(3)
                Kiirando_str(4) = OnlineErtekek(4)
                Kiirando_str(5) = OnlineErtekek(5)
                Kiirando_str(6) = OnlineErtekek(6)
                Kiirando_str(7) = OnlineErtekek(7)
                Kiirando_str(8) = OnlineErtekek(8)
                Kiirando_str(9) = OnlineErtekek(9)
                Kiirando_str(10) = OnlineErtekek(10)
                Kiirando_str(11) = OnlineErtekek(11)
                Kiirando_str(16) = OnlineErtekek(16)
                Kiirando_str(17) = OnlineErtekek(17)
                Kiirando_str(18) = OnlineErtekek(18)
                Kiirando_str(19) = OnlineErtekek(19)
                Kiirando_str(20) = OnlineErtekek(20)

                glb_msgHeader = ("Azonosítás / Identification")
                If OnlineErtekek(9) = "" Then
                    Logolas("Feltétel teljesült")
                    Me.PictureBox2.Visible = True
                    ShowPicture(PictureBox2, "CondOK.jpg")
                    If OnlineErtekek(11) = "" Then
                        glb_msg = "Feltétel teljesült / Condition OK" & Environment.NewLine & Environment.NewLine & Kiirando_str(2) & Environment.NewLine & Environment.NewLine & Kiirando_str(3) & Environment.NewLine & Environment.NewLine & Kiirando_str(4) & Environment.NewLine & Environment.NewLine & Kiirando_str(5) & Environment.NewLine & Environment.NewLine & Kiirando_str(6) & Environment.NewLine & Environment.NewLine & Kiirando_str(7) & Environment.NewLine & Environment.NewLine & Kiirando_str(8)
                        glb_HTMLmsg = "Feltétel teljesült / Condition OK</BR> </BR>" & Kiirando_str(8)
                    Else
                        glb_msg = Kiirando_str(11) & Environment.NewLine & Environment.NewLine & Kiirando_str(2) & Environment.NewLine & Environment.NewLine & Kiirando_str(3) & Environment.NewLine & Environment.NewLine & Kiirando_str(4) & Environment.NewLine & Environment.NewLine & Kiirando_str(5) & Environment.NewLine & Environment.NewLine & Kiirando_str(6) & Environment.NewLine & Environment.NewLine & Kiirando_str(7) & Environment.NewLine & Environment.NewLine & Kiirando_str(8)
                        glb_HTMLmsg = Kiirando_str(8)
                    End If
                Else
                    Logolas("Feltétel nem teljesült")
                    If OnlineErtekek(10) = "" Then
                        glb_msg = "Feltétel nem teljesült! " & Environment.NewLine & "Condition error!" & Environment.NewLine & Environment.NewLine & Kiirando_str(2) & Environment.NewLine & Environment.NewLine & Kiirando_str(3) & Environment.NewLine & Environment.NewLine & Kiirando_str(4) & Environment.NewLine & Environment.NewLine & Kiirando_str(5) & Environment.NewLine & Environment.NewLine & Kiirando_str(6) & Environment.NewLine & Environment.NewLine & Kiirando_str(7) & Environment.NewLine & Environment.NewLine & Kiirando_str(8)
                        glb_HTMLmsg = "Feltétel nem teljesült!t / Condition error!</BR> </BR>" & Kiirando_str(8)
                    Else
                        glb_msg = Kiirando_str(10) & Environment.NewLine & Environment.NewLine & Environment.NewLine & Kiirando_str(2) & Environment.NewLine & Environment.NewLine & Kiirando_str(3) & Environment.NewLine & Environment.NewLine & Kiirando_str(4) & Environment.NewLine & Environment.NewLine & Kiirando_str(5) & Environment.NewLine & Environment.NewLine & Kiirando_str(6) & Environment.NewLine & Environment.NewLine & Kiirando_str(7) & Environment.NewLine & Environment.NewLine & Kiirando_str(8)
                        glb_HTMLmsg = Kiirando_str(8)
                    End If

                    Me.PictureBox2.Visible = True
                    ShowPicture(PictureBox2, "CondError.jpg")
                End If

                Tmr_UjBeolvKesl.Interval = 1000
                Tmr_UjBeolvKesl.Enabled = True   'új olvasás engedélyezése
            Else
                Logolas("Hibásan ért végett a HTML adatolvasás")
                Tmr_UjBeolvKesl.Interval = 3000
                Tmr_UjBeolvKesl.Enabled = True   'új olvasás engedélyezése
            End If

        End If

        ' Functions 5 to 8 only show reply fields 2 to 8 as the result. When the stage is not 3,
        ' no reset timer is started here.
        If glb_FunkcioAzonosito = 5 Or glb_FunkcioAzonosito = 6 Or glb_FunkcioAzonosito = 7 Or glb_FunkcioAzonosito = 8 Then 'php kód végrehajtás)

            Kiirando_str(16) = OnlineErtekek(16)
            Kiirando_str(17) = OnlineErtekek(17)
            Kiirando_str(18) = OnlineErtekek(18)
            Kiirando_str(19) = OnlineErtekek(19)
            Kiirando_str(20) = OnlineErtekek(20)

            Me.PictureBox2.Visible = False
            Logolas("PHP kód végrehajtás elkezdése..")

            If glb_folyamatID = 3 Then

                Logolas("Sikeres kód végrehajtás")
                glb_msgHeader = ("Feladat végrehajtva / Job done")

                glb_msg = OnlineErtekek(2) & Environment.NewLine & Environment.NewLine & OnlineErtekek(3) & Environment.NewLine & Environment.NewLine & OnlineErtekek(4) & Environment.NewLine & Environment.NewLine & OnlineErtekek(5) & Environment.NewLine & Environment.NewLine & OnlineErtekek(6) & Environment.NewLine & Environment.NewLine & OnlineErtekek(7) & Environment.NewLine & Environment.NewLine & OnlineErtekek(8)
                glb_HTMLmsg = OnlineErtekek(8)

                Tmr_UjBeolvKesl.Interval = 1000
                Tmr_UjBeolvKesl.Enabled = True   'új olvasás engedélyezése

            End If
        End If

        If glb_FunkcioAzonosito = 11 Then  'eszköz lista

            Kiirando_str(16) = OnlineErtekek(16)
            Kiirando_str(17) = OnlineErtekek(17)
            Kiirando_str(18) = OnlineErtekek(18)
            Kiirando_str(19) = OnlineErtekek(19)
            Kiirando_str(20) = OnlineErtekek(20)

            Me.PictureBox2.Visible = False
            Logolas("11 funkció PHP kód végrehajtás elkezdése..")

            If glb_folyamatID = 3 Then

                Logolas("Sikeres kód végrehajtás")
                glb_msgHeader = ("Feladat végrehajtva / Job done")

                glb_msg = OnlineErtekek(2) & Environment.NewLine & Environment.NewLine & OnlineErtekek(3) & Environment.NewLine & Environment.NewLine & OnlineErtekek(4) & Environment.NewLine & Environment.NewLine & OnlineErtekek(5) & Environment.NewLine & Environment.NewLine & OnlineErtekek(6) & Environment.NewLine & Environment.NewLine & OnlineErtekek(7) & Environment.NewLine & Environment.NewLine & OnlineErtekek(8)
                glb_HTMLmsg = OnlineErtekek(8)

                Tmr_UjBeolvKesl.Interval = 1000
                Tmr_UjBeolvKesl.Enabled = True   'új olvasás engedélyezése

            End If

            ' Devices is closed and reopened so that it shows field 16 afresh. A nonzero
            ' Glb_UpdValue4_sending here means this reply answered a request that carried
            ' UpdValue4, and the window is closed instead.
            If Glb_UpdValue4_sending = 0 Then
                Devices.Close()
                Devices.GLB_DevicesTExt = OnlineErtekek(16)
                Devices.Show()

                ' The saved position is applied after Show and only when both coordinates are
                ' nonzero.
                If GLB_DevicesFormPosition.X <> 0 And GLB_DevicesFormPosition.Y <> 0 Then
                    Devices.Location = GLB_DevicesFormPosition
                End If

                Devices.Text_devices.Text = OnlineErtekek(16)
            Else
                Devices.Close()
            End If
        End If


        ' Ticket list: same flow as function 11, with field 16 going to Tickets, which uses the
        ' same saved position.
        If glb_FunkcioAzonosito = 12 Then  'jegy lista

            Kiirando_str(16) = OnlineErtekek(16)
            Kiirando_str(17) = OnlineErtekek(17)
            Kiirando_str(18) = OnlineErtekek(18)
            Kiirando_str(19) = OnlineErtekek(19)
            Kiirando_str(20) = OnlineErtekek(20)

            Me.PictureBox2.Visible = False
            Logolas("11 funkció PHP kód végrehajtás elkezdése..")

            If glb_folyamatID = 3 Then

                Logolas("Sikeres kód végrehajtás")
                glb_msgHeader = ("Feladat végrehajtva / Job done")

                glb_msg = OnlineErtekek(2) & Environment.NewLine & Environment.NewLine & OnlineErtekek(3) & Environment.NewLine & Environment.NewLine & OnlineErtekek(4) & Environment.NewLine & Environment.NewLine & OnlineErtekek(5) & Environment.NewLine & Environment.NewLine & OnlineErtekek(6) & Environment.NewLine & Environment.NewLine & OnlineErtekek(7) & Environment.NewLine & Environment.NewLine & OnlineErtekek(8)
                glb_HTMLmsg = OnlineErtekek(8)

                Tmr_UjBeolvKesl.Interval = 1000
                Tmr_UjBeolvKesl.Enabled = True   'új olvasás engedélyezése

            End If

            If Glb_UpdValue4_sending = 0 Then
                Tickets.Close()
                Tickets.GLB_TicketsTExt = OnlineErtekek(16)
                Tickets.Show()

                If GLB_DevicesFormPosition.X <> 0 And GLB_DevicesFormPosition.Y <> 0 Then
                    Tickets.Location = GLB_DevicesFormPosition
                End If
            Else
                Tickets.Close()
            End If
        End If

        ' Cleared after every reply, so UpdValue4 is sent only with the one request that followed
        ' setting the flag to 1.
        Glb_UpdValue4_sending = 0

    End Sub


    ''' <summary>
    ''' Page handler of glb_pd, which takes its layout from Kiirando_str(14). A matching row in
    ''' Form1.Glb_PrintOuts_Tomb selects the text template (sablon_azon 10), and no match gives the
    ''' fixed badge layout (sablon_azon 0). ID 100 also draws the rotated double badge. In full-list
    ''' mode the handler reads each page's data from Form1's participant list, saves badge images
    ''' and asks for more pages until the list ends.
    ''' </summary>
    Public Sub pd_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim rajzol_e As Brush

        ' Frame rectangles are drawn with this brush, so they show only when Chk_Full_list_keret
        ' is checked and are transparent otherwise.
        If Form1.Chk_Full_list_keret.Checked Then
            rajzol_e = Brushes.DeepSkyBlue
        Else
            rajzol_e = Brushes.Transparent
        End If

        If Glb_TeljesListaNyomtatas = 1 Then        'TELJES LISTA NYOMTATÁS

            ' GLB_Full_Partic_AktPrint selects the row for this page; it is advanced at the end of
            ' the handler.
            Kiirando_str(1) = Form1.Glb_Full_ParticipantsList(Form1.GLB_Full_Partic_AktPrint, 1) 'badge identifier
            Kiirando_str(2) = Form1.Glb_Full_ParticipantsList(Form1.GLB_Full_Partic_AktPrint, 2) 'neve1
            Kiirando_str(3) = Form1.Glb_Full_ParticipantsList(Form1.GLB_Full_Partic_AktPrint, 3) 'neve2
            Kiirando_str(4) = Form1.Glb_Full_ParticipantsList(Form1.GLB_Full_Partic_AktPrint, 4) 'funkció
            Kiirando_str(14) = Form1.Glb_Full_ParticipantsList(Form1.GLB_Full_Partic_AktPrint, 14) 'Printout ID


            ' A numeric printout ID typed for the full list overrides every row's own ID, so one
            ' template prints the whole list.
            If IsNumeric(Form1.Txt_PrintOutID_forFullList.Text) Then 'ha a full lista nyomtatásban a printout id meg van adva
                Kiirando_str(14) = Form1.Txt_PrintOutID_forFullList.Text
            End If

            ' The QR image drawn below is taken from QrCodeImgControl1, so its text is set to the
            ' row's badge identifier before anything is drawn.
            QrCodeImgControl1.Text = Kiirando_str(1)

        End If


        ' sablon_azon stays 0 unless a template row matches. The first row whose column 0 equals
        ' Kiirando_str(14) wins, and its column 1 is the template text parsed further down.
        Dim sablon_azon As Integer = 0
        Dim sablon_szov As String

        Dim i As Integer
        For i = 0 To Form1.Glb_Printouts_Konfigszam - 1
            If Form1.Glb_PrintOuts_Tomb(i, 0) = Kiirando_str(14) Then
                sablon_szov = Form1.Glb_PrintOuts_Tomb(i, 1)

                '------- AZONOSÍTÓ KIOLVASÁSA -------
                sablon_azon = 10

                Exit For
            End If
        Next i

        '--------------------- nyomtatási sablon ------------------

        Dim keret_toll = New Pen(rajzol_e)  'nyomtatási penna definíciók
        ' Width 8 applies to every frame drawn with this pen.
        keret_toll.Width = 8

        Dim seged_sor As Single = 0
        Dim vcounter As Integer = 0
        ' Text rows are placed at layout_top plus vcounter line heights of defaultFont1, so
        ' vcounter counts lines, not pixels.
        Dim layout_right As Single = ev.MarginBounds.Right
        Dim layout_top As Single = ev.MarginBounds.Top
        Dim textbox_cont As String = Nothing
        Dim defaultFont1 As New Font("Arial", 18, FontStyle.Bold)
        Dim defaultFont2 As New Font("Arial", 20, FontStyle.Bold)
        Dim defaultFont4 As New Font("Arial", 12, FontStyle.Regular)

        'AZONOSÍTÓ SZERINTI FOTÓ

        If sablon_azon = 0 Then        'hagyományos badge nyomtatás 1

            '-------------------- horizontal print 0 -------------------
            Dim centeralign As New StringFormat
            centeralign.Alignment = StringAlignment.Center
            centeralign.LineAlignment = StringAlignment.Center
            layout_right = layout_right - 15

            Logolas("Nyomtatás előkészítése...")

            textbox_cont = Kiirando_str(4)
            seged_sor = layout_top + vcounter * defaultFont1.GetHeight(ev.Graphics)
            ' Fixed layout: every text box starts at x 210 and is layout_right - 340 wide. With
            ' MarginBounds.Right at 750, layout_right becomes 735 and the column spans 210 to 605.
            ' The top box is pinned at y -8 rather than at layout_top.
            Dim myrectangle As Rectangle = New Rectangle(210, -8, CInt(layout_right - 340), 50)
            ev.Graphics.DrawString(textbox_cont, defaultFont1, Brushes.Black, myrectangle, centeralign)
            vcounter = vcounter + 2

            textbox_cont = Kiirando_str(2)
            ' With layout_top at 100 and a line height of 28, vcounter values 2, 4 and 6 place the
            ' name, field 5 and field 3 at y 156, 212 and 268.
            seged_sor = layout_top + vcounter * defaultFont1.GetHeight(ev.Graphics)
            Dim myrectangle2 As Rectangle = New Rectangle(210, CInt(seged_sor), CInt(layout_right - 340), 140)
            ev.Graphics.DrawString(textbox_cont, defaultFont2, Brushes.Black, myrectangle2, centeralign)
            vcounter = vcounter + 2

            textbox_cont = Kiirando_str(5)
            seged_sor = layout_top + vcounter * defaultFont1.GetHeight(ev.Graphics)
            Dim myrectangle3 As Rectangle = New Rectangle(210, CInt(seged_sor), CInt(layout_right - 340), 140)
            ev.Graphics.DrawString(textbox_cont, defaultFont4, Brushes.Black, myrectangle3, centeralign)
            vcounter = vcounter + 2

            textbox_cont = Kiirando_str(3)
            seged_sor = layout_top + vcounter * defaultFont1.GetHeight(ev.Graphics)
            Dim myrectangle4 As Rectangle = New Rectangle(210, CInt(seged_sor), CInt(layout_right - 340), 140)
            ev.Graphics.DrawString(textbox_cont, defaultFont4, Brushes.Black, myrectangle4, centeralign)
            vcounter = vcounter + 1

            seged_sor = layout_top + vcounter * defaultFont1.GetHeight(ev.Graphics)
            '---------- QR kód nyomtatása
            ev.Graphics.DrawImage(QrCodeImgControl1.Image, 340, 350)

            vcounter = vcounter + 1

        End If


        '-------------------- TICKET PRINT -------------------

        If sablon_azon = 1 Then        'hagyományos badge nyomtatás 1

            Dim centeralign As New StringFormat
            centeralign.Alignment = StringAlignment.Center
            centeralign.LineAlignment = StringAlignment.Center


            Logolas("Nyomtatás előkészítése...")

            '-------------------  ticket print  ----------------------

            Dim marginkoz As Integer = 0
            ' Ticket layout is a two-column grid of 390 × 275 cells. The left column at x 0 holds
            ' the heading, the name lines and the QR at the top. Ticket images fill x 395 at y 10
            ' and 295, then x 0 at y 580 and 865, then x 395 at y 580 and 865.
            Dim marginhosz As Integer = 395
            Dim feherhosz As Integer = 390
            Dim feherkoz As Integer = 275
            textbox_cont = Kiirando_str(4)
            Dim myrectangle As Rectangle = New Rectangle(marginkoz, 2, feherhosz, 50)
            ev.Graphics.DrawString(textbox_cont, defaultFont1, Brushes.Black, myrectangle, centeralign)

            'nyomtatási sablon txt-k hagyományos nyomtatási sablonból
            Logolas("Jegyek képekkönyvtár: " + Form1.Lbl_TicketFolder.Text)
            Dim TicketFilenev1 As String
            Dim TicketFilenev2 As String
            Dim TicketFilenev3 As String
            Dim TicketFilenev4 As String
            Dim TicketFilenev5 As String
            Dim TicketFilenev6 As String
            If System.IO.Directory.Exists(Form1.Lbl_TicketFolder.Text) Then

                TicketFilenev1 = ""
                TicketFilenev2 = ""
                TicketFilenev3 = ""
                TicketFilenev4 = ""
                TicketFilenev5 = ""
                TicketFilenev6 = ""

                ' Field 15 lists up to six image names separated by |, and names beyond the sixth
                ' are ignored. A value without | is a single name, and a value of 5 characters or
                ' fewer prints no ticket.
                If Kiirando_str(15).Length > 5 Then
                    If Kiirando_str(15).Contains("|") Then
                        Dim tomb As String()
                        tomb = Kiirando_str(15).Split("|")
                        If tomb.Length > 0 Then
                            TicketFilenev1 = Form1.Lbl_TicketFolder.Text + "\" + tomb(0)
                        End If
                        If tomb.Length > 1 Then
                            TicketFilenev2 = Form1.Lbl_TicketFolder.Text + "\" + tomb(1)
                        End If
                        If tomb.Length > 2 Then
                            TicketFilenev3 = Form1.Lbl_TicketFolder.Text + "\" + tomb(2)
                        End If
                        If tomb.Length > 3 Then
                            TicketFilenev4 = Form1.Lbl_TicketFolder.Text + "\" + tomb(3)
                        End If
                        If tomb.Length > 4 Then
                            TicketFilenev5 = Form1.Lbl_TicketFolder.Text + "\" + tomb(4)
                        End If
                        If tomb.Length > 5 Then
                            TicketFilenev6 = Form1.Lbl_TicketFolder.Text + "\" + tomb(5)
                        End If
                    Else
                        TicketFilenev1 = Form1.Lbl_TicketFolder.Text + "\" + Kiirando_str(15)
                    End If
                End If

            Else
                TicketFilenev1 = ""
                TicketFilenev2 = ""
                TicketFilenev3 = ""
                TicketFilenev4 = ""
                TicketFilenev5 = ""
                TicketFilenev6 = ""
                Logolas("Hiányzik a Ticket képek könyvtár")
                ' MsgBox is modal, so rendering of the page pauses until it is dismissed.
                MsgBox("Hiányzik a Jegy képekhez tartozó könyvtár / Missing folder for tickets")
            End If


            Dim myrectangleTicket1 As Rectangle = New Rectangle(marginhosz, 10, feherhosz, feherkoz)  'Ticket 1 rajzolás
            Dim myrectangleTicket2 As Rectangle = New Rectangle(marginhosz, 20 + feherkoz, feherhosz, feherkoz)  'Ticket 2 rajzolás
            Dim myrectangleTicket3 As Rectangle = New Rectangle(marginhosz, 580, feherhosz, feherkoz)  'Ticket 3 rajzolás
            Dim myrectangleTicket4 As Rectangle = New Rectangle(marginhosz, 590 + feherkoz, feherhosz, feherkoz)  'Ticket 4 rajzolás
            Dim myrectangleTicket5 As Rectangle = New Rectangle(marginkoz, 580, feherhosz, feherkoz)  'Ticket 5 rajzolás
            Dim myrectangleTicket6 As Rectangle = New Rectangle(marginkoz, 590 + feherkoz, feherhosz, feherkoz)  'Ticket 6 rajzolás

            If TicketFilenev1.Length > 5 Then
                If File.Exists(TicketFilenev1) Then
                    ' Using disposes the image right after drawing, so the file is not held open.
                    Using TicketImage = Image.FromFile(TicketFilenev1)
                        ev.Graphics.DrawImage(TicketImage, myrectangleTicket1)
                    End Using
                    ' The 60 × 60 QR sits 65 from the ticket's right edge and 78 from its bottom,
                    ' so for ticket 1 at (395, 10) it is drawn at (720, 207).
                    Dim myrectangleQR1 As Rectangle = New Rectangle(myrectangleTicket1.X + myrectangleTicket1.Width - 65, myrectangleTicket1.Y + myrectangleTicket1.Height - 78, 60, 60)  'QR code a kép jobalsó sarkában
                    ev.Graphics.DrawImage(QrCodeImgControl1.Image, myrectangleQR1)
                Else
                    Logolas("Hiányzó jegy kép / Missing ticket :" & TicketFilenev1)
                    MsgBox("Hiányzó jegy / Missing ticket :" & TicketFilenev1)
                End If
            End If
            'ticket2
            If TicketFilenev2.Length > 5 Then
                If File.Exists(TicketFilenev2) Then
                    Using TicketImage = Image.FromFile(TicketFilenev2)
                        ev.Graphics.DrawImage(TicketImage, myrectangleTicket2)
                    End Using
                    Dim myrectangleQR2 As Rectangle = New Rectangle(myrectangleTicket2.X + myrectangleTicket2.Width - 65, myrectangleTicket2.Y + myrectangleTicket2.Height - 78, 60, 60)  'QR code a kép jobalsó sarkában
                    ev.Graphics.DrawImage(QrCodeImgControl1.Image, myrectangleQR2)
                Else
                    Logolas("Hiányzó jegy kép / Missing ticket :" & TicketFilenev2)
                    MsgBox("Hiányzó jegy / Missing ticket :" & TicketFilenev2)
                End If
            End If
            'ticket3
            If TicketFilenev3.Length > 5 Then
                If File.Exists(TicketFilenev3) Then
                    Using TicketImage = Image.FromFile(TicketFilenev3)
                        ' Ticket 3 goes into the left-column slot myrectangleTicket5. Tickets 4, 5
                        ' and 6 likewise use rectangles 6, 3 and 4, filling the grid in the order
                        ' given above.
                        ev.Graphics.DrawImage(TicketImage, myrectangleTicket5)
                    End Using
                    Dim myrectangleQR3 As Rectangle = New Rectangle(myrectangleTicket5.X + myrectangleTicket5.Width - 65, myrectangleTicket5.Y + myrectangleTicket5.Height - 78, 60, 60)  'QR code a kép jobalsó sarkában
                    ev.Graphics.DrawImage(QrCodeImgControl1.Image, myrectangleQR3)
                Else
                    Logolas("Hiányzó jegy kép / Missing ticket :" & TicketFilenev3)
                    MsgBox("Hiányzó jegy / Missing ticket :" & TicketFilenev3)
                End If
            End If
            'ticket4
            If TicketFilenev4.Length > 5 Then
                If File.Exists(TicketFilenev4) Then
                    Using TicketImage = Image.FromFile(TicketFilenev4)
                        ev.Graphics.DrawImage(TicketImage, myrectangleTicket6)
                    End Using
                    Dim myrectangleQR4 As Rectangle = New Rectangle(myrectangleTicket6.X + myrectangleTicket6.Width - 65, myrectangleTicket6.Y + myrectangleTicket6.Height - 78, 60, 60)  'QR code a kép jobalsó sarkában
                    ev.Graphics.DrawImage(QrCodeImgControl1.Image, myrectangleQR4)
                Else
                    Logolas("Hiányzó jegy kép / Missing ticket :" & TicketFilenev4)
                    MsgBox("Hiányzó jegy / Missing ticket :" & TicketFilenev4)
                End If
            End If
            'ticket5
            If TicketFilenev5.Length > 5 Then
                If File.Exists(TicketFilenev5) Then
                    Using TicketImage = Image.FromFile(TicketFilenev5)
                        ev.Graphics.DrawImage(TicketImage, myrectangleTicket3)
                    End Using
                    Dim myrectangleQR5 As Rectangle = New Rectangle(myrectangleTicket3.X + myrectangleTicket3.Width - 65, myrectangleTicket3.Y + myrectangleTicket3.Height - 78, 60, 60)  'QR code a kép jobalsó sarkában
                    ev.Graphics.DrawImage(QrCodeImgControl1.Image, myrectangleQR5)
                Else
                    Logolas("Hiányzó jegy kép / Missing ticket :" & TicketFilenev5)
                    MsgBox("Hiányzó jegy / Missing ticket :" & TicketFilenev5)
                End If
            End If
            'ticket6
            If TicketFilenev6.Length > 5 Then
                If File.Exists(TicketFilenev6) Then
                    Using TicketImage = Image.FromFile(TicketFilenev6)
                        ev.Graphics.DrawImage(TicketImage, myrectangleTicket4)
                    End Using
                    Dim myrectangleQR6 As Rectangle = New Rectangle(myrectangleTicket4.X + myrectangleTicket4.Width - 65, myrectangleTicket4.Y + myrectangleTicket4.Height - 78, 60, 60)  'QR code a kép jobalsó sarkában
                    ev.Graphics.DrawImage(QrCodeImgControl1.Image, myrectangleQR6)
                Else
                    Logolas("Hiányzó jegy kép / Missing ticket :" & TicketFilenev6)
                    MsgBox("Hiányzó jegy / Missing ticket :" & TicketFilenev6)
                End If
            End If

            vcounter = vcounter + 2

            '-------- név1 -------
            textbox_cont = Kiirando_str(2)
            ' Name lines here sit at x 25 in a 372-wide box, 10 units lower than the line count
            ' alone would place them.
            seged_sor = layout_top + vcounter * defaultFont1.GetHeight(ev.Graphics)
            seged_sor = seged_sor + 10
            Dim myrectangle331 As Rectangle = New Rectangle(25, CInt(seged_sor), 372, 140)  'badge identity2
            ev.Graphics.DrawString(textbox_cont, defaultFont2, Brushes.Black, myrectangle331, centeralign)
            vcounter = vcounter + 2

            '------ funkció --------
            textbox_cont = Kiirando_str(5)
            seged_sor = layout_top + vcounter * defaultFont1.GetHeight(ev.Graphics)
            Dim myrectangle31 As Rectangle = New Rectangle(25, CInt(seged_sor), 372, 140)  'badge identity2
            ev.Graphics.DrawString(textbox_cont, defaultFont4, Brushes.Black, myrectangle31, centeralign)
            vcounter = vcounter + 2

            '-------- név2 -------
            textbox_cont = Kiirando_str(3)
            seged_sor = layout_top + vcounter * defaultFont1.GetHeight(ev.Graphics)
            Dim myrectangle32 As Rectangle = New Rectangle(25, CInt(seged_sor), 372, 140)  'badge identity2
            ev.Graphics.DrawString(textbox_cont, defaultFont4, Brushes.Black, myrectangle32, centeralign)
            vcounter = vcounter + 1

            seged_sor = layout_top + vcounter * defaultFont1.GetHeight(ev.Graphics)
            '---------- QR kód nyomtatása
            ev.Graphics.DrawImage(QrCodeImgControl1.Image, 145, 350)

            vcounter = vcounter + 1

        End If


        'ferfihajto nyomtatás

        If Kiirando_str(14) = "100" Then


            ' Printout ID 100 draws two identical badges side by side, rotated 90 degrees on the
            ' page. This is done in addition to whatever layout sablon_azon chose above.
            Dim centeralign As New StringFormat
            centeralign.Alignment = StringAlignment.Center
            centeralign.LineAlignment = StringAlignment.Center

            Dim centeralign_hatul As New StringFormat
            centeralign_hatul.Alignment = StringAlignment.Center
            centeralign_hatul.LineAlignment = StringAlignment.Near

            Dim centeralign_elol As New StringFormat
            centeralign_elol.Alignment = StringAlignment.Center
            centeralign_elol.LineAlignment = StringAlignment.Far


            Logolas("Nyomtatás előkészítése...")

            Dim szeles As Integer
            Dim magas As Integer
            Dim fehermag As Integer
            Dim margin As Integer
            Dim fejlec As Integer

            szeles = 412
            magas = 236
            fehermag = 392
            margin = 20
            fejlec = 0

            ' With these two calls, a drawing point (x, y) lands on the page at (600 - y, x -
            ' 153): drawing x runs down the page and drawing y runs from right to left. The
            ' transform is not undone, so any later drawing on this page is rotated too.
            ev.Graphics.TranslateTransform(600, -153)
            ev.Graphics.RotateTransform(90)

            keret_toll.LineJoin = Drawing2D.LineJoin.Bevel

            'baloldal, és jogosultságok csoportjai

            'Body
            Dim rectbody As New Rectangle(szeles - magas - margin * 1, fejlec, magas, fehermag) '392 mag
            ev.Graphics.DrawRectangle(keret_toll, rectbody)

            Dim rectcsopnev As New Rectangle(szeles - magas - margin * 1, fejlec + 120, magas, 50)
            ev.Graphics.DrawRectangle(keret_toll, rectcsopnev)

            Dim rectEvent As New Rectangle(szeles - magas - margin * 1, fejlec + 180, magas, 50)
            ev.Graphics.DrawRectangle(keret_toll, rectEvent)

            ' magas / 2 is 118, so the 60-wide QR starts at 244 and is centered on the left badge,
            ' whose middle is at 274. The right QR at 520 is centered on 550.
            Dim rectQR As New Rectangle(szeles - margin - magas / 2 - 30, fejlec + 240, 60, 60)
            ev.Graphics.DrawImage(QrCodeImgControl1.Image, rectQR)         'teszt

            Dim rectlabel1 As New Rectangle(szeles - magas - margin * 1, fejlec + 300, magas, 20)
            ev.Graphics.DrawRectangle(keret_toll, rectlabel1)

            Dim rectlabel2 As New Rectangle(szeles - magas - margin * 1, fejlec + 375, magas, 20)
            ev.Graphics.DrawRectangle(keret_toll, rectlabel2)

            '0 = név
            '1 = csopnev
            '2 = event
            '3 = kód (badge identifier)
            '4 = event kód
            '5 - jogosultságok


            Dim defaultFont4b As New Font("Arial", 10, FontStyle.Regular)

            textbox_cont = Kiirando_str(2)

            ' The name font starts at 16 points and shrinks until the text fits the 236 × 50 box.
            ' The same font objects are reused on the right badge so both halves match.
            Dim nevopt As Single = GetMaxFontSize(ev.Graphics, textbox_cont, "Arial", FontStyle.Bold, 16, rectcsopnev)
            Dim defaultFont2b_new As New Font("Arial", nevopt, FontStyle.Bold)
            ev.Graphics.DrawString(textbox_cont, defaultFont2b_new, Brushes.Black, rectcsopnev, centeralign_elol)

            textbox_cont = Kiirando_str(3)

            Dim csopopt As Single = GetMaxFontSize(ev.Graphics, textbox_cont, "Arial", FontStyle.Regular, 14, rectEvent)
            Dim defaultFont3b_new As New Font("Arial", csopopt, FontStyle.Regular)
            ev.Graphics.DrawString(textbox_cont, defaultFont3b_new, Brushes.Black, rectEvent, centeralign_hatul)


            textbox_cont = Kiirando_str(1)	'regisztracios kod szovegkent kiírva						
            ev.Graphics.DrawString(textbox_cont, defaultFont4b, Brushes.Black, rectlabel1, centeralign_hatul)


            textbox_cont = Kiirando_str(4)
            ev.Graphics.DrawString(textbox_cont, defaultFont4b, Brushes.Black, rectlabel2, centeralign_hatul)
            'jogosultsagok == kimarad


            '_________________________________________ JOBB OLDAL

            Dim rectbody2 As New Rectangle(szeles + margin, fejlec, magas, fehermag) '392 mag
            ev.Graphics.DrawRectangle(keret_toll, rectbody2)

            Dim rectcsopnev2 As New Rectangle(szeles + margin, fejlec + 120, magas, 50)
            ev.Graphics.DrawRectangle(keret_toll, rectcsopnev2)

            Dim rectEvent2 As New Rectangle(szeles + margin, fejlec + 180, magas, 50)
            ev.Graphics.DrawRectangle(keret_toll, rectEvent2)

            Dim rectQR2 As New Rectangle(szeles + margin + magas / 2 - 30, fejlec + 240, 60, 60)
            ev.Graphics.DrawImage(QrCodeImgControl1.Image, rectQR2)         'teszt

            Dim rectlabel3 As New Rectangle(szeles + margin, fejlec + 300, magas, 20)
            ev.Graphics.DrawRectangle(keret_toll, rectlabel3)

            Dim rectlabel4 As New Rectangle(szeles + margin, fejlec + 375, magas, 20)
            ev.Graphics.DrawRectangle(keret_toll, rectlabel4)

            textbox_cont = Kiirando_str(2)
            ev.Graphics.DrawString(textbox_cont, defaultFont2b_new, Brushes.Black, rectcsopnev2, centeralign_elol)


            textbox_cont = Kiirando_str(3)
            ev.Graphics.DrawString(textbox_cont, defaultFont3b_new, Brushes.Black, rectEvent2, centeralign_hatul)


            textbox_cont = Kiirando_str(1)										'regisztracios kod szovegkent kiírva
            ev.Graphics.DrawString(textbox_cont, defaultFont4b, Brushes.Black, rectlabel3, centeralign_hatul)


            textbox_cont = Kiirando_str(4)
            ev.Graphics.DrawString(textbox_cont, defaultFont4b, Brushes.Black, rectlabel4, centeralign_hatul)

            '-----------------------------------------

            '*************************** custom print cim ***********

            If Glb_TeljesListaNyomtatas = 1 Then
                ' In full-list mode the left badge is also rendered into a 256 × 370 white bitmap.
                ' It is saved as a PNG named after the badge identifier in a fixed folder on drive
                ' C.
                Dim bmp As New Bitmap(10 + magas + 10, 370)
                Dim G As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmp)
                G.Clear(System.Drawing.Color.White)


                Dim defaultFont1c As New Font("Arial", 11, FontStyle.Bold)
                Dim myrectanglec41 As New Rectangle(10, 5, magas, 20)  'Event megnevezés
                G.DrawString("ANNUAL CONFERENCE", defaultFont1c, Brushes.Black, myrectanglec41, centeralign_elol)

                Dim myrectanglec1 As New Rectangle(10, 70, magas, 50)  'név1
                G.DrawString(Kiirando_str(2), defaultFont2b_new, Brushes.Black, myrectanglec1, centeralign_elol)

                Dim myrectanglec2 As New Rectangle(10, 125, magas, 50)  'név2
                G.DrawString(Kiirando_str(3), defaultFont3b_new, Brushes.Black, myrectanglec2, centeralign_hatul)

                ' The 120-unit QR starts at 10 + 118 - 60 = 68, which centers it in the 236-wide
                ' column that starts at 10.
                Dim myrectanglec3 As New Rectangle(10 + magas / 2 - 60, 180, 120, 120)  'QR kód
                G.DrawImage(QrCodeImgControl1.Image, myrectanglec3)

                Dim myrectanglec4 As New Rectangle(10, 300, magas, 20)  'regisztrációs kód
                G.DrawString(Kiirando_str(1), defaultFont4b, Brushes.Black, myrectanglec4, centeralign_hatul)

                Dim myrectanglec5 As New Rectangle(10, 335, magas, 20)  'regidzittra kodsztring
                G.DrawString(Kiirando_str(4), defaultFont4b, Brushes.Black, myrectanglec5, centeralign_hatul)

                G.Dispose()
                ' The target folder must already exist, because Save does not create it.
                bmp.Save("C:\tmp\" & Kiirando_str(1) & ".png", System.Drawing.Imaging.ImageFormat.Png)
                bmp.Dispose()
            End If


        End If


        ' Only full-list mode can turn this off. When the badge's PNG already exists in the
        ' ActBadges folder and overwriting is not checked, template drawing is skipped for this
        ' page, which still counts toward the list.
        Dim nyomtatasEngedely As Integer = 1

        If Glb_TeljesListaNyomtatas = 1 Then

            If IO.File.Exists("C:\tmp\ActBadges\" & Kiirando_str(1) & ".png") Then 'ha már legyárartt, akkor nyomtatási engedély beállítása
                nyomtatasEngedely = 0
                If Form1.Chk_FullList_WriteExist.Checked Then
                    nyomtatasEngedely = 1
                End If
            Else
                nyomtatasEngedely = 1
            End If

        End If

        ' Text template layout. Its first line is count;rotated;left;top, followed by count rows
        ' of ;-separated fields. The first row describes the background: width in field 4, height
        ' in 5, and 102 in field 10 with an image name in 14. Each later row is one element: 0
        ' control type, 1 name, 2 to 5 position and size, 6 and 10 data index, 11 fit-to-box, 12
        ' and 13 alignment, 14 literal text or file, 15 to 17 font, 18 rotate 180.
        If sablon_azon = 10 And nyomtatasEngedely = 1 Then        'Teljes lista nyomtatása saját

            Dim centeralign As New StringFormat
            centeralign.Alignment = StringAlignment.Center
            centeralign.LineAlignment = StringAlignment.Center

            Dim centeralign_hatul As New StringFormat
            centeralign_hatul.Alignment = StringAlignment.Center
            centeralign_hatul.LineAlignment = StringAlignment.Near

            Dim centeralign_elol As New StringFormat
            centeralign_elol.Alignment = StringAlignment.Center
            centeralign_elol.LineAlignment = StringAlignment.Far


            Logolas("Nyomtatás előkészítése...")

            ' Room for 101 rows of 21 columns. Only columns 0 to 19 are filled, and every template
            ' row must have at least 20 fields.
            Dim nyomtatas(100, 20) As String

            Dim sor As System.IO.StringReader
            sor = New System.IO.StringReader(sablon_szov)

            Dim txtsor As String
            txtsor = sor.ReadLine()

            Dim fejlec() As String
            fejlec = txtsor.Split(";")

            Dim fejlec_forgatott As String
            Dim fejlec_left As Integer
            Dim fejlec_top As Integer

            fejlec_forgatott = fejlec(1)
            fejlec_left = CInt(fejlec(2)) 'left value
            fejlec_top = CInt(fejlec(3))

            ' The whole template is shifted by the header's left and top values and, when the
            ' header says True, turned 90 degrees; these transforms stay for the rest of the page.
            ev.Graphics.TranslateTransform(fejlec_left, fejlec_top)

            If fejlec_forgatott = "True" Then
                ev.Graphics.RotateTransform(90)
            End If

            Dim maxlines As Integer
            ' Row count including the background row: a header of 5;False;10;20 reads five rows,
            ' draws one background and four elements, and shifts everything by (10, 20).
            maxlines = fejlec(0) '5x7

            '100 azonosító = QR kód
            '102 azonosító = TICKET1
            '104 azonosító = FILE NEV TICKET

            Dim i3 As Integer
            For i3 = 0 To maxlines - 1 Step 1  'oszlop feltöltés
                txtsor = sor.ReadLine()
                Dim tomb As String()
                tomb = txtsor.Split(";")
                Dim oszlop As Integer
                For oszlop = 0 To 19 Step 1
                    nyomtatas(i3, oszlop) = tomb(oszlop)
                Next
            Next

            sor.Close()
            sor.Dispose()

            Dim left_mm As Integer = 0
            Dim up_mm As Integer = 0
            Dim panel_width As Integer 'mm
            Dim panel_height As Integer 'mm

            'MÉRETEZÉS
            panel_width = nyomtatas(0, 4)
            ' Template fields are strings that convert to Integer implicitly; a non-numeric value
            ' in one of these fields throws.
            panel_height = nyomtatas(0, 5)

            Dim Azonositover_szel As Integer
            Azonositover_szel = panel_width
            Dim myrectangle_teljes As Rectangle = New Rectangle(left_mm, up_mm, panel_width, panel_height)
            ev.Graphics.DrawRectangle(keret_toll, myrectangle_teljes)

            'ticket kép rárajzolása oszlop = 10
            If Not nyomtatas(0, 10) = "" And Not nyomtatas(0, 14) = "" Then
                ' The ticket background is drawn only when field 10 of the first row equals 102
                ' and field 14 names an existing file in the ticket folder.
                If nyomtatas(0, 10) = 102 Then
                    textbox_cont = nyomtatas(0, 14)
                    Dim TicketFilenev As String
                    TicketFilenev = Form1.Lbl_TicketFolder.Text + "\" + textbox_cont
                    If File.Exists(TicketFilenev) Then
                        Using TicketImage = Image.FromFile(TicketFilenev)
                            ev.Graphics.DrawImage(TicketImage, myrectangle_teljes)
                        End Using
                    End If
                End If
            End If

            ' Elements are rows 1 to count - 1, because row 0 was the background.
            For i3 = 0 To maxlines - 2 Step 1

                left_mm = nyomtatas(i3 + 1, 2)
                up_mm = nyomtatas(i3 + 1, 3)
                panel_width = nyomtatas(i3 + 1, 4)
                panel_height = nyomtatas(i3 + 1, 5)

                '------default font--------
                Dim defaultFont As Font

                Dim Tsablon_kitoltes_szov As String
                Dim Tsablon_kitoltes_merete As Integer
                Dim Tsablon_kitoltes_stilusa As FontStyle

                '-----Textbox-------------------
                If nyomtatas(i3 + 1, 0) = "System.Windows.Forms.Label" Then

                    Tsablon_kitoltes_szov = nyomtatas(i3 + 1, 15)
                    Tsablon_kitoltes_merete = CInt(nyomtatas(i3 + 1, 16)) 'nyomtatási sablon ticket felirata nagysága
                    If nyomtatas(i3 + 1, 17) = "Bold" Then
                        Tsablon_kitoltes_stilusa = FontStyle.Bold
                    Else
                        Tsablon_kitoltes_stilusa = FontStyle.Regular
                    End If
                    ' Only label rows get a font here; picture and panel rows leave defaultFont
                    ' unset.
                    defaultFont = New Font(Tsablon_kitoltes_szov, Tsablon_kitoltes_merete, Tsablon_kitoltes_stilusa)
                End If

                Dim kiirando_szoveg As String

                Dim kiirando_adatsorszam As Integer

                kiirando_szoveg = nyomtatas(i3 + 1, 6)
                ' The data index is taken only when field 6 is numeric. kiirando_adatsorszam is
                ' declared inside the loop without an initializer, and VB keeps such a variable's
                ' value from one pass to the next. A row with a non-numeric field 6 therefore
                ' reuses the previous row's index, or 0 on the first pass.
                If IsNumeric(kiirando_szoveg) Then
                    If IsNumeric(nyomtatas(i3 + 1, 10)) Then
                        kiirando_adatsorszam = CInt(nyomtatas(i3 + 1, 10)) 'nyomtatási sablon  adat sorszám	- de lehet textbox is!!!			
                    Else
                        kiirando_adatsorszam = 0
                    End If
                End If

                '-------autorotate-------
                If nyomtatas(i3 + 1, 18) = "True" Then 'forgatás?
                    ' Auto-rotate moves x left by the background width and mirrors y about the
                    ' header top, and the 180-degree rotation below then negates both. Take a
                    ' 400-wide background and an element at x 50 that is 100 wide: it gets x -350
                    ' and is drawn over 250 to 350, the mirror image of 50 to 150.
                    left_mm = left_mm - Azonositover_szel
                    up_mm = -1 * up_mm + 2 * fejlec_top
                End If

                Dim Tsablon_kitoltes_x_mm As Integer = left_mm
                Dim Tsablon_kitoltes_y_mm As Integer = up_mm

                Dim myrectangle_akt2 As Rectangle = New Rectangle(Tsablon_kitoltes_x_mm, Tsablon_kitoltes_y_mm, panel_width, panel_height)
                ev.Graphics.DrawRectangle(keret_toll, myrectangle_akt2)

                If nyomtatas(i3 + 1, 0) = "System.Windows.Forms.Label" Then

                    Dim Tsablon_kitoltes_igazit As New StringFormat
                    ' Fields 12 and 13 hold the numeric values of StringAlignment: 0 Near, 1
                    ' Center, 2 Far.
                    Tsablon_kitoltes_igazit.Alignment = CType(nyomtatas(i3 + 1, 12), StringAlignment)
                    Tsablon_kitoltes_igazit.LineAlignment = CType(nyomtatas(i3 + 1, 13), StringAlignment)

                    ' Index 101 prints the literal text from field 14, and any index below 100
                    ' prints Kiirando_str of that index. For other values textbox_cont keeps
                    ' whatever was last written to it.
                    If kiirando_adatsorszam = 101 Then 'hozzáfűzött szöveg kezelés
                        textbox_cont = nyomtatas(i3 + 1, 14)
                    End If
                    If kiirando_adatsorszam < 100 Then
                        textbox_cont = Kiirando_str(kiirando_adatsorszam)
                    End If

                    'szöveg behúzása
                    'FONT max behúzása

                    Dim nevopt2 As Single = GetMaxFontSize(ev.Graphics, textbox_cont, Tsablon_kitoltes_szov, Tsablon_kitoltes_stilusa, Tsablon_kitoltes_merete, myrectangle_akt2)
                    Dim Tsablon_kitoltes_illesztett As New Font(Tsablon_kitoltes_szov, nevopt2, Tsablon_kitoltes_stilusa)

                    If nyomtatas(i3 + 1, 11) = "True" Then
                        defaultFont = Tsablon_kitoltes_illesztett
                    End If

                    '----autorotate----
                    If nyomtatas(i3 + 1, 18) = "True" Then 'forgatás?
                        ' Each 180-degree turn is paired with a second one after drawing, so the
                        ' transform is back in the template's orientation for the next element.
                        ev.Graphics.RotateTransform(180)
                    End If
                    ev.Graphics.DrawString(textbox_cont, defaultFont, Brushes.Black, myrectangle_akt2, Tsablon_kitoltes_igazit)
                    If nyomtatas(i3 + 1, 18) = "True" Then 'forgatás?
                        ev.Graphics.RotateTransform(180)
                    End If
                End If


                'képek

                If (nyomtatas(i3 + 1, 0) = "System.Windows.Forms.PictureBox" Or nyomtatas(i3 + 1, 0) = "System.Windows.Forms.Panel") And Not nyomtatas(i3 + 1, 1).Contains("Segedvonal") Then


                    ' Picture and panel rows draw according to their index: 100 the QR image, 102
                    ' the file named in field 14, 104 the file named in Kiirando_str(15), each
                    ' stretched to the element box. Rows whose name contains Segedvonal are
                    ' skipped.
                    If kiirando_adatsorszam = 100 Then 'QR CODE
                        '----autorotate----
                        If nyomtatas(i3 + 1, 18) = "True" Then 'forgatás?
                            ev.Graphics.RotateTransform(180)
                        End If
                        ev.Graphics.DrawImage(QrCodeImgControl1.Image, myrectangle_akt2)
                        If nyomtatas(i3 + 1, 18) = "True" Then 'forgatás?
                            ev.Graphics.RotateTransform(180)
                        End If
                    End If

                    If kiirando_adatsorszam = 102 Then 'Ticket kép nyomtatás
                        textbox_cont = nyomtatas(i3 + 1, 14)
                        Dim TicketFilenev As String
                        TicketFilenev = Form1.Lbl_TicketFolder.Text + "\" + textbox_cont
                        If File.Exists(TicketFilenev) Then
                            '----autorotate----
                            If nyomtatas(i3 + 1, 18) = "True" Then 'forgatás?
                                ev.Graphics.RotateTransform(180)
                            End If
                            Using TicketImage = Image.FromFile(TicketFilenev)
                                ev.Graphics.DrawImage(TicketImage, myrectangle_akt2)
                            End Using
                            If nyomtatas(i3 + 1, 18) = "True" Then 'forgatás?
                                ev.Graphics.RotateTransform(180)
                            End If
                        End If
                    End If

                    If kiirando_adatsorszam = 104 Then 'badge kép nyomtatás
                        textbox_cont = Kiirando_str(15)
                        Dim TicketFilenev As String
                        TicketFilenev = Form1.Lbl_TicketFolder.Text + "\" + textbox_cont
                        If File.Exists(TicketFilenev) Then
                            '----autorotate----
                            If nyomtatas(i3 + 1, 18) = "True" Then 'forgatás?
                                ev.Graphics.RotateTransform(180)
                            End If
                            Using TicketImage = Image.FromFile(TicketFilenev)
                                ev.Graphics.DrawImage(TicketImage, myrectangle_akt2)
                            End Using
                            If nyomtatas(i3 + 1, 18) = "True" Then 'forgatás?
                                ev.Graphics.RotateTransform(180)
                            End If
                        End If
                    End If


                End If

            Next

            ' In full-list mode the same elements are drawn again into a bitmap the size of the
            ' background. They sit at their template positions without the header shift, the
            ' header rotation or the per-element auto-rotate, and the bitmap is saved as the
            ' badge's PNG.
            If Glb_TeljesListaNyomtatas = 1 Then


                panel_width = nyomtatas(0, 4)
                panel_height = nyomtatas(0, 5)
                Dim bmp As New Bitmap(panel_width, panel_height)
                Dim G As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmp)
                G.Clear(System.Drawing.Color.White)


                Dim myrectangle_teljes2 As Rectangle = New Rectangle(0, 0, panel_width, panel_height)
                G.DrawRectangle(keret_toll, myrectangle_teljes2)


                'ticket kép rárajzolása oszlop = 10
                If Not nyomtatas(0, 10) = "" And Not nyomtatas(0, 14) = "" Then
                    If nyomtatas(0, 10) = 102 Then
                        textbox_cont = nyomtatas(0, 14)
                        Dim TicketFilenev As String
                        TicketFilenev = Form1.Lbl_TicketFolder.Text + "\" + textbox_cont
                        If File.Exists(TicketFilenev) Then
                            Using TicketImage = Image.FromFile(TicketFilenev)
                                ' myrectangle_teljes lies at (0, 0) with the background's size,
                                ' the same area as myrectangle_teljes2.
                                G.DrawImage(TicketImage, myrectangle_teljes)
                            End Using
                        End If
                    End If
                End If


                For i3 = 0 To maxlines - 2 Step 1

                    left_mm = nyomtatas(i3 + 1, 2)
                    up_mm = nyomtatas(i3 + 1, 3)
                    panel_width = nyomtatas(i3 + 1, 4)
                    panel_height = nyomtatas(i3 + 1, 5)

                    '------default font--------
                    Dim defaultFont As Font

                    Dim Tsablon_kitoltes_szov As String
                    Dim Tsablon_kitoltes_merete As Integer
                    Dim Tsablon_kitoltes_stilusa As FontStyle

                    '-----Textbox-------------------
                    If nyomtatas(i3 + 1, 0) = "System.Windows.Forms.Label" Then

                        Tsablon_kitoltes_szov = nyomtatas(i3 + 1, 15)
                        Tsablon_kitoltes_merete = CInt(nyomtatas(i3 + 1, 16)) 'nyomtatási sablon ticket felirata nagysága
                        If nyomtatas(i3 + 1, 17) = "Bold" Then
                            Tsablon_kitoltes_stilusa = FontStyle.Bold
                        Else
                            Tsablon_kitoltes_stilusa = FontStyle.Regular
                        End If
                        defaultFont = New Font(Tsablon_kitoltes_szov, Tsablon_kitoltes_merete, Tsablon_kitoltes_stilusa)
                    End If

                    Dim kiirando_szoveg As String
                    ' Same carry-over as in the page loop: a row with a non-numeric field 6 keeps
                    ' the previous row's index.
                    Dim kiirando_adatsorszam As Integer

                    kiirando_szoveg = nyomtatas(i3 + 1, 6)
                    If IsNumeric(kiirando_szoveg) Then
                        If IsNumeric(nyomtatas(i3 + 1, 10)) Then
                            kiirando_adatsorszam = CInt(nyomtatas(i3 + 1, 10)) 'nyomtatási sablon  adat sorszám	- de lehet textbox is!!!			
                        Else
                            kiirando_adatsorszam = 0
                        End If
                    End If

                    Dim Tsablon_kitoltes_x_mm As Integer = left_mm
                    Dim Tsablon_kitoltes_y_mm As Integer = up_mm

                    Dim myrectangle_akt3 As Rectangle = New Rectangle(Tsablon_kitoltes_x_mm, Tsablon_kitoltes_y_mm, panel_width, panel_height)
                    G.DrawRectangle(keret_toll, myrectangle_akt3)

                    If nyomtatas(i3 + 1, 0) = "System.Windows.Forms.Label" Then

                        Dim Tsablon_kitoltes_igazit As New StringFormat
                        Tsablon_kitoltes_igazit.Alignment = CType(nyomtatas(i3 + 1, 12), StringAlignment)
                        Tsablon_kitoltes_igazit.LineAlignment = CType(nyomtatas(i3 + 1, 13), StringAlignment)

                        If kiirando_adatsorszam = 101 Then 'hozzáfűzött szöveg kezelés
                            textbox_cont = nyomtatas(i3 + 1, 14)
                        End If
                        If kiirando_adatsorszam < 100 Then
                            textbox_cont = Kiirando_str(kiirando_adatsorszam)
                        End If

                        'szöveg behúzása
                        'FONT max behúzása

                        Dim nevopt2 As Single = GetMaxFontSize(G, textbox_cont, Tsablon_kitoltes_szov, Tsablon_kitoltes_stilusa, Tsablon_kitoltes_merete, myrectangle_akt3)
                        Dim Tsablon_kitoltes_illesztett As New Font(Tsablon_kitoltes_szov, nevopt2, Tsablon_kitoltes_stilusa)

                        If nyomtatas(i3 + 1, 11) = "True" Then
                            defaultFont = Tsablon_kitoltes_illesztett
                        End If

                        G.DrawString(textbox_cont, defaultFont, Brushes.Black, myrectangle_akt3, Tsablon_kitoltes_igazit)
                    End If

                    'képek

                    If (nyomtatas(i3 + 1, 0) = "System.Windows.Forms.PictureBox" Or nyomtatas(i3 + 1, 0) = "System.Windows.Forms.Panel") And Not nyomtatas(i3 + 1, 1).Contains("Segedvonal") Then


                        If kiirando_adatsorszam = 100 Then 'QR CODE
                            G.DrawImage(QrCodeImgControl1.Image, myrectangle_akt3)

                        End If

                        If kiirando_adatsorszam = 102 Then 'Ticket kép nyomtatás
                            textbox_cont = nyomtatas(i3 + 1, 14)
                            Dim TicketFilenev As String
                            TicketFilenev = Form1.Lbl_TicketFolder.Text + "\" + textbox_cont
                            If File.Exists(TicketFilenev) Then
                                Using TicketImage = Image.FromFile(TicketFilenev)
                                    G.DrawImage(TicketImage, myrectangle_akt3)
                                End Using
                            End If
                        End If


                    End If

                Next

                G.Dispose()

                ' Same overwrite rule as the nyomtatasEngedely check above.
                If IO.File.Exists("C:\tmp\ActBadges\" & Kiirando_str(1) & ".png") Then 'ha már legyártva akkor kell e újra?
                    If Form1.Chk_FullList_WriteExist.Checked Then
                        bmp.Save("C:\tmp\ActBadges\" & Kiirando_str(1) & ".png", System.Drawing.Imaging.ImageFormat.Png)
                    End If
                Else
                    bmp.Save("C:\tmp\ActBadges\" & Kiirando_str(1) & ".png", System.Drawing.Imaging.ImageFormat.Png)
                End If

                G = Nothing
                bmp.Dispose()
                bmp = Nothing

            End If

        End If


        If Glb_TeljesListaNyomtatas = 1 Then

            ' Pages run from the starting row through GLB_Full_Partic_Szama inclusive. Starting at
            ' 1 with 3 rows, rows 1, 2 and 3 print; after row 3 the index becomes 4 and printing
            ' stops.
            Form1.GLB_Full_Partic_AktPrint = Form1.GLB_Full_Partic_AktPrint + 1

            If Form1.GLB_Full_Partic_AktPrint <= Form1.GLB_Full_Partic_Szama Then
                ev.HasMorePages = True
            Else
                ev.HasMorePages = False
            End If


        End If

    End Sub

    ''' <summary>
    ''' Returns the largest whole point size, starting at OrigFontSize and going down 1 point at a
    ''' time, at which sText fits the box less 5 units of width and 1 unit of height. The text is
    ''' measured wrapped to the box width, so a width overflow comes mostly from words too long to
    ''' wrap. Text that already fits at the start size keeps it; the size is never increased.
    ''' </summary>
    Private Function GetMaxFontSize(g As Graphics, sText As String, fontName As String, FontStyle As FontStyle, OrigFontSize As Integer, detailTextLayout As RectangleF) As Single

        Try

            Dim stringFormat As New StringFormat(StringFormatFlags.LineLimit)
            Dim textwidth As Single = 0
            Dim textHeight As Single = 0
            Dim FontSize As Single = OrigFontSize
            Dim FontNew As New Font(New FontFamily(fontName), FontSize, FontStyle)
            stringFormat.Trimming = StringTrimming.None
            ' Clearing the flags removes the LineLimit given to the constructor, so a partly
            ' visible last line still counts in the measured height.
            stringFormat.FormatFlags = 0
            Dim linesFilled As Integer
            Dim charsFitted As Integer

            Dim mesr0 = g.MeasureString(sText, FontNew, detailTextLayout.Size, stringFormat, charsFitted, linesFilled)
            textwidth = mesr0.Width
            textHeight = mesr0.Height

            ' Take a 236 × 50 box, which allows up to 231 × 49: text measuring 60 high at 16
            ' points is retried at 15, 14 and so on until its height is 49 or less. If nothing
            ' fits even at 1 point, the next step asks for a 0-point Font, which throws, and the
            ' exception is passed on to the caller.
            While textwidth > detailTextLayout.Width - 5 Or textHeight > detailTextLayout.Height - 1
                FontSize -= 1
                FontNew.Dispose()
                FontNew = New Font(New FontFamily(fontName), FontSize, FontStyle)

                stringFormat.Trimming = StringTrimming.None
                stringFormat.FormatFlags = 0

                Dim mesr = g.MeasureString(sText, FontNew, detailTextLayout.Size, stringFormat, charsFitted, linesFilled)
                textwidth = mesr.Width
                textHeight = mesr.Height

            End While

            Return FontSize
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Fires when no reply arrived in time. It does not stop the worker; it returns the stage to 1,
    ''' so a reply that comes later fails RunWorkerCompleted's stage check and is ignored. Reading
    ''' resumes after 4 seconds.
    ''' </summary>
    Private Sub Tmr_keresidotullepes_Tick(sender As Object, e As EventArgs) Handles Tmr_keresidotullepes.Tick
        Tmr_keresidotullepes.Enabled = False
        glb_QRCode = ""
        glb_folyamatID = 1

        Logolas("!! Err-03 Nem érkezett időben válasz a HTML kérésre")


        glb_msgHeader = ("Hiba / Error")
        glb_msg = "Hibás kommunikáció, próbálja újra! Kis türelmet... / No connection, try again. Please wait.."
        glb_HTMLmsg = "Hibás kommunikáció, próbálja újra! Kis türelmet... / No connection, try again. Please wait.."

        Logolas("Új olvasás kezdeményezése...")
        Tmr_UjBeolvKesl.Interval = 4000
        Tmr_UjBeolvKesl.Enabled = True   'újra olvasás engedélyezése
    End Sub

    ' Shows the picture file in the box and releases the picture that it replaces.
    Private Sub ShowPicture(box As PictureBox, fileName As String)
        ' The new picture is put in the box before the old one is disposed, so the box is not left
        ' holding a disposed image. Image.FromFile keeps its file open until that image is
        ' disposed, which happens on the next swap.
        Dim OldPicture = box.Image
        box.Image = Image.FromFile(fileName)
        OldPicture?.Dispose()
    End Sub

    ''' <summary>
    ''' Appends a timestamped line to Form1.Pubglb_log when logging is on. Tmr_logolas_Tick shows
    ''' the log, and Tmr_UjBeolvKesl_Tick uploads and clears it once it passes 200000 characters.
    ''' </summary>
    Sub Logolas(text As String)
        ' Off the UI thread (DataUpload in the worker) Form1 would name another thread's instance.
        If InvokeRequired Then
            Invoke(Sub() Logolas(text))
        ElseIf Form1.Chk_logging.Checked Then
            Form1.Pubglb_log = Form1.Pubglb_log & Environment.NewLine & Date.Now & " - " & text
        End If
    End Sub

    ''' <summary>
    ''' Ends a cycle and rearms reading. It fires once because it disables itself, then restores the
    ''' colors, closes the print preview, clears the code and returns the stage to 1. Messages are
    ''' cleared only for the print functions, so identification and list results stay on screen
    ''' until the next scan replaces them.
    ''' </summary>
    Private Sub Tmr_UjBeolvKesl_Tick(sender As Object, e As EventArgs) Handles Tmr_UjBeolvKesl.Tick

        Logolas("Tmr_UjBeolvKesl_Tick. Interval: " & Tmr_UjBeolvKesl.Interval)

        Tmr_setFocus.Enabled = True

        Tmr_UjBeolvKesl.Enabled = False

        QrCodeImgControl1.Visible = False

        Panel1.BackColor = SystemColors.ActiveBorder
        Panel1.BackColor = Color.Transparent
        Panel2.BackColor = SystemColors.ActiveBorder

        If Form1.Chk_printPreview.Checked Then
            Logolas("Print preview ablak bezárása")
            Try
                PrintPreviewDialog1.Close()
                PrintPreviewDialog1.Dispose()
            Catch ex As Exception
            End Try
        End If

        glb_QRCode = ""
        glb_folyamatID = 1

        If glb_FunkcioAzonosito = 1 Or glb_FunkcioAzonosito = 2 Then
            'csak akkor törli ki, ha azonosító !!!
            glb_msgHeader = ("Kérem a QR kódot / Please use your QR code")
            glb_msg = ""
            glb_HTMLmsg = ""
            Me.PictureBox2.Visible = False    'PICTURE END
        End If


        Try
            ' CancelAsync throws when the worker does not support cancellation, and the Try
            ' reduces such a failure to a log line.
            If BackgroundWorker1.IsBusy Then
                BackgroundWorker1.CancelAsync()
                Logolas("Backround még fut")
            End If
        Catch
            Logolas("sikertelen backround megállítás")
        End Try

        Try
            If True Then
                BackgroundWorker1.Dispose()
                Logolas("Backround felszabadítás")
            End If
        Catch
            Logolas("sikertelen backround megállítás2")
        End Try

        Logolas("Várakozás az új beolvasásra....")


        ShowPicture(PictureBox1, "Scanning.gif")

        ' Without the keyboard hook, the form takes focus so that scanner keystrokes reach
        ' TextBox1. With the hook, Form1's hook state is cleared for the next code.
        If Form1.glb_KeyboardHook_enabled = 0 Then
            Me.Select()
        End If

        If Form1.glb_KeyboardHook_enabled = 1 Then
            Form1.glb_hookReading_enabled = 1
            Form1.glb_HookCodeStarted = 0
            Form1.glb_Hook_Code = ""
        End If

        ' From the tenth reset on, device permission is rechecked through
        ' Form1.LoadQueriesFromWeb, and the log is uploaded and emptied once it exceeds 200000
        ' characters.
        If Pub_ED_Counter >= 10 Then

            Logolas("Készülék jogosultság automatikus ellenőrzése..")
            Form1.LoadQueriesFromWeb()

            'logok kiírása / részleges feltöltése
            Dim loghossz As Integer = Form1.Pubglb_log.Length
            If loghossz > 200000 Then
                Logolas("Log automatikus feltöltés mert hosszabb mint 200.000 karakter")
                Form1.LogSaving()
                Form1.Pubglb_log = ""
                Logolas("Log automatikusan feltöltve és törölve")

            End If
        End If
        Pub_ED_Counter = Pub_ED_Counter + 1
    End Sub

    ''' <summary>
    ''' Fired once by the timer enabled in OnlineFeldolgozasa. It first sets the QR control's text
    ''' to Kiirando_str(1), so pd_PrintPage draws the code just received. It then either shows a
    ''' modal 600 × 600 preview of glb_pd or sends the document straight to its printer. Errors are
    ''' shown in a message box.
    ''' </summary>
    Private Sub Tmr_nyomtatatKesl_Tick(sender As Object, e As EventArgs) Handles Tmr_nyomtatatKesl.Tick

        ' Focus grabbing stops while printing; the reset timer turns it back on.
        Tmr_setFocus.Enabled = False
        Logolas("Nyomtatás elkezdése...")
        Tmr_nyomtatatKesl.Enabled = False

        QrCodeImgControl1.Text = Kiirando_str(1)
        QrCodeImgControl1.Visible = True

        glb_msgHeader = ("Nyomtatás / Printing")
        glb_msg = glb_msg & Environment.NewLine & Environment.NewLine & "Printer started"

        'NYOMTATÁS
        Try

            PrintPreviewDialog1.Dispose()

        Catch ex As Exception
            MsgBox("nem törölhető / Can not be deleted: " & ex.Message)
        End Try

        Try
            If Form1.Chk_printPreview.Checked Then
                Dim PPD As New PrintPreviewDialog
                PPD.WindowState = FormWindowState.Normal
                PPD.StartPosition = FormStartPosition.CenterScreen
                PPD.ClientSize = New System.Drawing.Size(600, 600)
                PPD.Document = glb_pd
                ' ShowDialog blocks this handler until the preview is closed; PPD is disposed
                ' afterwards.
                PPD.ShowDialog()
                PPD.Dispose()

            Else
                glb_pd.Print()
            End If

        Catch ex As Exception
            MsgBox("Hiba / Error: " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Periodic UI pump. It copies the log and the messages to the screen and keeps focus on
    ''' TextBox1 when the hook is off. Only at stage 1 does it take a code from the webcam, from
    ''' Glb_TCPIP_QRCODE or from TextBox1. At any other stage TextBox1 is emptied, so keystrokes
    ''' that arrive during a cycle are discarded.
    ''' </summary>
    Private Sub Tmr_logolas_Tick(sender As Object, e As EventArgs) Handles Tmr_logolas.Tick

        If Form1.Chk_loggingDisp.Checked Then
            Form1.Txt_log.Text = Form1.Pubglb_log
        End If


        Lbl_QRPrint_msg.Text = glb_msg
        Lbl_QRPrint_msgHeader.Text = glb_msgHeader

        If WebBrowser1.Visible = True Then
            ' The HTML message is appended after a fixed light-gray page, and the whole text
            ' replaces the browser's document on every tick.
            WebBrowser1.DocumentText = "<html><body style='background-color:lightgray'></body></html>" & glb_HTMLmsg
        End If

        If Form1.glb_KeyboardHook_enabled = 0 Then
            Me.TextBox1.Select()  'focus beállítás
        End If

        If glb_folyamatID = 1 Then  'Várakozik új kód beolvasásra

            ' Webcam output has the form prefix:code, and the text after the first colon is the
            ' code. Without a colon, IndexOf gives -1 and Substring(0) takes the whole text. The
            ' output is cleared so that the same code is not read twice.
            If Form1.glb_WebcamStarted = 1 And Not Form1.glb_sOutput = "" Then
                Dim pos As Integer
                pos = Form1.glb_sOutput.IndexOf(":")

                glb_QRCode = Form1.glb_sOutput.Substring(pos + 1)

                Form1.glb_sOutput = ""
                Logolas("")
                Logolas("Érzékelt Webcam QR kód: " & glb_QRCode)
                VanQRkod()
            End If

            ' A code placed in Glb_TCPIP_QRCODE is taken once and then cleared.
            If Not Glb_TCPIP_QRCODE = "" Then
                glb_QRCode = Glb_TCPIP_QRCODE
                Glb_TCPIP_QRCODE = ""

                Logolas("")
                Logolas("Érzékelt TCPIP QR kód: " & glb_QRCode)
                VanQRkod()

            End If

            ' TextBox1 is not read here; Tmr_QRRead waits until it holds more than two characters.
            If Me.TextBox1.Text.Length > 0 And Form1.glb_KeyboardHook_enabled = 0 Then
                Tmr_QRRead.Enabled = True
            End If

        Else
            Me.TextBox1.Text = ""
        End If

    End Sub

    Private Sub QRPrint_KeyUp(sender As Object, e As KeyEventArgs)
    End Sub

    ''' <summary>
    ''' Keeps the form focused so that keyboard-style scanner input lands in it, but only while the
    ''' keyboard hook is off.
    ''' </summary>
    Private Sub Tmr_setFocus_Tick(sender As Object, e As EventArgs) Handles Tmr_setFocus.Tick

        If Not Me.Focused And Form1.glb_KeyboardHook_enabled = 0 Then
            Me.Select()
        End If

    End Sub

    ''' <summary>
    ''' Second stage of keyboard input, fired once by Tmr_QRRead. A code needs at least 6
    ''' characters, and one leading # is removed, so #ABC123 is sent as ABC123. Shorter text other
    ''' than ? or _ is logged and discarded, and the box is cleared in every case.
    ''' </summary>
    Private Sub Tmr_QRRead2_Tick(sender As Object, e As EventArgs) Handles Tmr_QRRead2.Tick
        'QR kód beolvasás eltolt firssítés

        Tmr_QRRead2.Enabled = False

        If Me.TextBox1.Text.Length > 5 Then
            glb_QRCode = Me.TextBox1.Text

            If glb_QRCode.StartsWith("#") Then
                glb_QRCode = glb_QRCode.Substring(1)
            End If

            Logolas("")
            Logolas("Érzékelt QR kód: " & glb_QRCode)
            VanQRkod()

        Else
            If Me.TextBox1.Text <> "?" And Me.TextBox1.Text <> "_" Then
                Logolas("")
                Logolas("Hibás kód, kevesebb mint 6 karakter. Kód: " & Me.TextBox1.Text)
            End If
        End If

        If Me.TextBox1.Text = "?" Or Me.TextBox1.Text = "_" Then
            glb_QRCode = Me.TextBox1.Text
            Logolas("")
            Logolas("Demo mód, érzékelt QR kód: " & glb_QRCode)
            VanQRkod()
        End If

        glb_QRCode = ""
        Me.TextBox1.Text = ""

    End Sub

    ''' <summary>
    ''' First stage of keyboard input. Once more than two characters have arrived, it stops itself
    ''' and starts Tmr_QRRead2, which reads the whole box later. A lone ? or _ starts a demo scan at
    ''' once, and a lone # reprints the last already-printed code.
    ''' </summary>
    Private Sub Tmr_QRRead_Tick(sender As Object, e As EventArgs) Handles Tmr_QRRead.Tick

        If Me.TextBox1.Text.Length > 2 Then   'Nincs szükség teljes megismétlésre  a text 1 csekkolására

            Tmr_QRRead.Enabled = False

            Tmr_QRRead2.Enabled = True
        Else

        End If

        If Me.TextBox1.Text = "?" Or Me.TextBox1.Text = "_" Then
            glb_QRCode = Me.TextBox1.Text
            Logolas("")
            Logolas("Demo mód, érzékelt QR kód: " & glb_QRCode)
            VanQRkod()

            glb_QRCode = ""
            Me.TextBox1.Text = ""
        End If

        If Me.TextBox1.Text = "#" Then
            Logolas("")
            Logolas("Kényszerített nyomtatás # gombra")
            ' The # reprint works only after an already-printed reply under function 1. It runs
            ' the stored fields once as function 2 at stage 3 and then restores function 1.
            If Not glb_OnlineErtekek_tarolo Is Nothing And glb_FunkcioAzonosito = 1 Then
                Logolas("glb_OnlineErtekek_tarolo van érték és glb_FunkcioAzonosito=1 ")
                glb_FunkcioAzonosito = 2
                glb_folyamatID = 3
                OnlineFeldolgozasa(glb_OnlineErtekek_tarolo)
                glb_FunkcioAzonosito = 1
            End If

            glb_QRCode = ""
            Me.TextBox1.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Lifts the reading gate once and stops itself.
    ''' </summary>
    Private Sub Tmr_olvTiltEng_Tick(sender As Object, e As EventArgs) Handles Tmr_olvTiltEng.Tick
        glb_olvTiltasEszkozBeolvMiatt = 0
        Tmr_olvTiltEng.Enabled = False
        Logolas("Automatikus feloldás: Olvasás tiltva van Eszköz olvasás miatt. ISmét engedélyezve")
    End Sub

    ''' <summary>
    ''' Pings the host part of v_IPaddr with a 600 ms timeout. It returns host - time ms on success
    ''' and host - Timeout for any other status. The path trimming matches VanQRkod's, so a name
    ''' without / is pinged as given. On an exception it logs and returns Nothing, which the
    ''' callers' string concatenation treats as empty.
    ''' </summary>
    Function pingeles(v_IPaddr As String)
        Try
            If v_IPaddr.Contains("/") Then
                Dim pos As Integer = v_IPaddr.LastIndexOf("/")
                v_IPaddr = v_IPaddr.Substring(0, pos)

                pos = v_IPaddr.LastIndexOf("/") + 1
                v_IPaddr = v_IPaddr.Substring(pos)
            End If

            Dim ping As New System.Net.NetworkInformation.Ping
            Dim pingresult As System.Net.NetworkInformation.PingReply
            pingresult = ping.Send(v_IPaddr, 600)
            If pingresult.Status = System.Net.NetworkInformation.IPStatus.Success Then
                Return v_IPaddr & " - " & pingresult.RoundtripTime & "ms"
            Else
                Return v_IPaddr & " - Timeout"
            End If
        Catch ex As Exception
            Logolas("Ping hiba: " & v_IPaddr & " - " & ex.Message)
        End Try
    End Function
End Class
