' Acts as the settings and launcher screen of a QR check-in station. It keeps a device ID and the
' settings and Mobil tab inputs in My.Settings, and prints A6 QR sheets from the Mobil tab. It
' fetches from the web server the queries this device may run and starts the chosen one on another
' form. ProgramDownload posts to a URL and retries once; LoadQueriesFromWeb parses its reply into
' Glb_Quieries_lists and Glb_PrintOuts_Tomb, which Btn_StartQueriesFunc_Click reads by combo
' index, so the list must be loaded first. A background worker pings the server host and passes
' its result to the UI thread through Glb_Ping_status and GLB_PingUzenet.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Sockets
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography
Imports System.Runtime.CompilerServices
Imports System.Deployment.Application

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Untyped two-dimensional array with one row per accepted query and columns 0 to 9 taken from
    ''' the server's fields. Rows are filled in the same loop that adds combo items, so a row index
    ''' equals its Cmb_ListOfQueries index. Rows past the accepted count stay Nothing.
    ''' </summary>
    Dim Glb_Quieries_lists(,) 'Indexelt lekérdezésnlista tömbje, A frissítési idejében kapja az értékeit egyszerre, illetve a selected események figyelik és a ReadqueryData kitölti máskor csak olvasással súlyozzak!!! 

    Public GLB_Query_ID As String
    Public Glb_Full_ParticipantsList(,) As Object
    ''' <summary>
    ''' Set by ReadFullParticipants to the last filled row index (j - 1), not to the number of rows.
    ''' </summary>
    Public GLB_Full_Partic_Szama As Integer
    ''' <summary>
    ''' Reset to 0 by ReadFullParticipants before each full-list print is handed over.
    ''' </summary>
    Public GLB_Full_Partic_AktPrint As Integer
    ''' <summary>
    ''' Shown by Btn_LogRefresh_Click and uploaded as-is by LogSaving.
    ''' </summary>
    Public Pubglb_log As String = ""

    ''' <summary>
    ''' Column 0 holds a configuration ID and column 1 a printout string. Glb_Printouts_Konfigszam
    ''' counts the filled rows, which can be fewer than the array's rows.
    ''' </summary>
    Public Glb_PrintOuts_Tomb(,) As String
    Public Glb_Printouts_Konfigszam As Integer

    Public Glb_ConfShortName As String
    Public Glb_DeviceName As String

    ''' <summary>
    ''' Written by PingMonitor on the worker thread and read on the UI thread. StartPingMonitor sets
    ''' it to "" before enabling the timer, so the tick's Contains calls get a string.
    ''' </summary>
    Public Glb_Ping_status As String
    Public Glb_lastQuerytime As String

    Public glb_WebcamStarted As Integer
    ''' <summary>
    ''' Holds only the latest line read from zbarcam; each new line overwrites the previous one.
    ''' </summary>
    Public glb_sOutput As String

    ''' <summary>
    ''' Copied from Txt_Webserver_Link on the UI thread; PingMonitor reads this field, not the text
    ''' box.
    ''' </summary>
    Private GLB_WebserverLinkPinghez As String
    ''' <summary>
    ''' Error text from PingMonitor; the timer tick logs it on the UI thread and clears it, so each
    ''' message is logged once.
    ''' </summary>
    Private GLB_PingUzenet As String


    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Eight random bytes become 16 hex characters once the dashes from BitConverter.ToString
        ' are removed. That length passes the "more than 3" checks in LoadQueriesFromWeb and
        ' Btn_SendClientRequest_Click.
        If My.Settings.WinDevID = "" Then 'Első indításkor véletlen eszköz azonosító készül és megmarad
            Dim veletlen(7) As Byte
            RandomNumberGenerator.Create().GetBytes(veletlen)
            My.Settings.WinDevID = BitConverter.ToString(veletlen).Replace("-", "")
            My.Settings.Save()
        End If
        Txt_WinDevID.Text = My.Settings.WinDevID

        ' Each control's Name must exist as a user setting, because My.Settings throws for an
        ' unknown property name. Checkboxes take a Boolean; every other control takes the value as
        ' text.
        For Each mezo In BeallitasMezok().Concat(MobilMezok())
            If TypeOf mezo Is CheckBox Then
                CType(mezo, CheckBox).Checked = My.Settings(mezo.Name)
            Else
                mezo.Text = My.Settings(mezo.Name)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The settings tab's inputs that the program reads; each is kept in the setting of its own name.
    ''' </summary>
    Private Function BeallitasMezok() As Control()
        Return {Txt_ConfID, Txt_ConfPassw, Txt_Webserver_Link, Txt_WinDevName, Lbl_TicketFolder, Txt_PrintOutID_forFullList,
                Chk_logging, Chk_loggingDisp, Chk_printPreview, Chk_HostesView, Chk_StopBeforePrinting, Chk_SpecialQR,
                Chk_Full_list_keret, Chk_FullList_WriteExist}
    End Function

    ''' <summary>The Mobil tab's three rows: function, link and name.</summary>
    Private Function MobilMezok() As Control()
        Return {Cmb_mob_func1, Txt_mob_link1, Txt_mob_nev1, Cmb_mob_func2, Txt_mob_link2, Txt_mob_nev2, Cmb_mob_func3, Txt_mob_link3, Txt_mob_nev3}
    End Function

    ''' <summary>
    ''' Writes each control back under its own name and saves once after the loop. Both save buttons
    ''' and the reset button use it.
    ''' </summary>
    Private Sub MezokMentese(mezok As Control())
        For Each mezo In mezok
            If TypeOf mezo Is CheckBox Then
                My.Settings(mezo.Name) = CType(mezo, CheckBox).Checked
            Else
                My.Settings(mezo.Name) = mezo.Text
            End If
        Next
        My.Settings.Save()
    End Sub

    Private Sub Btn_setSave_Click(sender As Object, e As EventArgs) Handles Btn_setSave.Click
        MezokMentese(BeallitasMezok())
    End Sub

    Private Sub Btn_SettingReset_Click(sender As Object, e As EventArgs) Handles Btn_SettingReset.Click
        'Alaphelyzet: a beállítások alapértékei, az eszköz azonosító marad
        For Each mezo In BeallitasMezok()
            ' DefaultValue is the serialized default text, so CBool turns "True" or "False" into
            ' the checkbox state.
            Dim alapertek As String = My.Settings.Properties(mezo.Name).DefaultValue
            If TypeOf mezo Is CheckBox Then
                CType(mezo, CheckBox).Checked = CBool(alapertek)
            Else
                mezo.Text = alapertek
            End If
        Next
        ' Saving right after the reset makes the defaults persist without a separate Save click.
        MezokMentese(BeallitasMezok())
    End Sub

    Private Sub Btn_mob_func_Click(sender As Object, e As EventArgs) Handles Btn_mob_func1.Click, Btn_mob_func2.Click, Btn_mob_func3.Click
        'A sor linkje QR kódként, alatta a sor neve
        Dim sor As String = CType(sender, Button).Name.Substring("Btn_mob_func".Length)
        QrCodeImgControl1.Text = TabPage4.Controls("Txt_mob_link" & sor).Text
        QrCodeImgControl1.Visible = True
        lbl_mobFuncSelNev.Text = TabPage4.Controls("Txt_mob_nev" & sor).Text
        Btn_mobFuncPrint.Visible = True
    End Sub

    Private Sub Btn_mob_Save_Click(sender As Object, e As EventArgs) Handles Btn_mob_Save.Click
        MezokMentese(MobilMezok())
    End Sub

    Private glb_MobilNyomtatvany As PrintDocument

    ''' <summary>
    ''' Button3 prints the same sheet. A new PrintDocument is made on each click, so PrintPage
    ''' handlers never pile up on an old one. Printing itself waits for the Tmr_nyomtatatKesl tick.
    ''' </summary>
    Private Sub Btn_mobFuncPrint_Click(sender As Object, e As EventArgs) Handles Btn_mobFuncPrint.Click, Button3.Click
        'A6 badge, a QR kód és alatta a név középre
        glb_MobilNyomtatvany = New PrintDocument
        ' PaperSize is in hundredths of an inch: 413 x 583 is 4.13 x 5.83 inches, about 105 x 148
        ' mm.
        glb_MobilNyomtatvany.DefaultPageSettings.PaperSize = New PaperSize("A6", 413, 583)
        AddHandler glb_MobilNyomtatvany.PrintPage, AddressOf MobilNyomtatas
        Tmr_nyomtatatKesl.Enabled = True
    End Sub

    Private Sub MobilNyomtatas(sender As Object, ev As PrintPageEventArgs)
        Dim lap As Rectangle = ev.PageBounds
        Dim kep As Image = QrCodeImgControl1.Image
        ' Centres the image and lifts it 40 units. With a 413 x 583 page and a 200 x 200 image, x
        ' = 106 and y = (583 - 200) \ 2 - 40 = 151.
        Dim kepHelye As New Rectangle((lap.Width - kep.Width) \ 2, (lap.Height - kep.Height) \ 2 - 40, kep.Width, kep.Height)
        ev.Graphics.DrawImage(kep, kepHelye)
        Dim nevSzelesseg As Single = ev.Graphics.MeasureString(lbl_mobFuncSelNev.Text, lbl_mobFuncSelNev.Font).Width
        ' The name is centred using its measured width and drawn 10 units below the image.
        ' HasMorePages is left False, so one page prints.
        ev.Graphics.DrawString(lbl_mobFuncSelNev.Text, lbl_mobFuncSelNev.Font, Brushes.Black, (lap.Width - nevSzelesseg) / 2, kepHelye.Bottom + 10)
    End Sub

    Private Sub Tmr_nyomtatatKesl_Tick(sender As Object, e As EventArgs) Handles Tmr_nyomtatatKesl.Tick
        ' Disabling the timer first makes each enable give exactly one print or preview.
        Tmr_nyomtatatKesl.Enabled = False
        Try
            If Chk_printPreview.Checked Then
                PrintPreviewDialog1.Document = glb_MobilNyomtatvany
                PrintPreviewDialog1.ShowDialog()
            Else
                ' Print errors, such as no usable printer, are caught and shown rather than ending
                ' the tick handler.
                glb_MobilNyomtatvany.Print()
            End If
        Catch ex As Exception
            MsgBox("Hiba / Error: " & ex.Message)
        End Try
    End Sub

    Private Sub TabControl1_KeyDown(sender As Object, e As KeyEventArgs) Handles TabControl1.KeyDown
        'F12: szerviz vezérlők mutatása / elrejtése
        If e.KeyCode = Keys.F12 Then
            ' Button4's current visibility is used as the reference, so every listed service
            ' control flips together to the same state.
            Dim lathato As Boolean = Not Button4.Visible
            For Each vezerlo As Control In {Button3, Button4, Button6, Btn_CamRead, Btn_ReadFullParticipants, Chk_Full_list_keret, Label17,
                                            Txt_PrintOutID_forFullList, Chk_FullList_WriteExist, Chk_A4BadgeWithTickets}
                vezerlo.Visible = lathato
            Next
        End If
    End Sub

    Private Sub Btn_TicketFolder_Click(sender As Object, e As EventArgs) Handles Btn_TicketFolder.Click
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Lbl_TicketFolder.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Btn_LoadQueriesList_Click(sender As Object, e As EventArgs) Handles Btn_LoadQueriesList.Click
        'Eszközhöz kilistázza az eléréseket.
        LoadQueriesFromWeb()
        ' Clears the combo text so no earlier selection shows after the list is reloaded.
        Cmb_ListOfQueries.Text = ""
    End Sub

    Public Sub LoadQueriesFromWeb()

        Dim szoveg As String 'HTML válasz változó
        Dim WinDevID As String

        WinDevID = My.Settings.WinDevID 'Eszköz azonosító lekérése, erre alapozódik minden lekérdezés

        QRPrint.Logolas("Lekérdezés lista lekérése...")

        QRPrint.Logolas(text:="WindevID:" & WinDevID)

        Dim darab As Integer
        Dim PingEredmeny As String
        ' No request is made for a short ID; szoveg then stays Nothing, which the "ß" check below
        ' allows for.
        If WinDevID.Length > 3 Then 'Ha az eszköz azonosító hossza nagyobb min. 3 akkor mehet a lekérdezés




            Try
                'Pingeles
                Dim AdatmostLink As String = QRPrint.BadgeLink_Read
                If AdatmostLink <> Nothing Then
                    If AdatmostLink.Contains("/") Then
                        Dim pos As Integer = AdatmostLink.LastIndexOf("/")
                        AdatmostLink = AdatmostLink.Substring(startIndex:=0, length:=pos)
                        pos = AdatmostLink.LastIndexOf("/") + 1
                        AdatmostLink = AdatmostLink.Substring(startIndex:=pos)
                    End If

                    PingEredmeny = "Ping: " & QRPrint.pingeles(AdatmostLink)
                Else
                    ' With no badge link, "!" is used, so the check below normally falls through
                    ' to pinging the webserver link.
                    AdatmostLink = "!"
                End If
                If (Txt_Webserver_Link.Text).Contains(AdatmostLink) Then
                Else
                    AdatmostLink = Txt_Webserver_Link.Text
                    If AdatmostLink.Contains("/") Then
                        Dim pos As Integer = AdatmostLink.LastIndexOf("/") + 1
                        AdatmostLink = AdatmostLink.Substring(startIndex:=pos, length:=AdatmostLink.Length - pos)
                    End If

                    PingEredmeny = "Ping: " & QRPrint.pingeles(AdatmostLink)
                End If

            Catch ex As Exception
                QRPrint.Logolas("Ping hiba: " & ex.Message)
            End Try

            QRPrint.Logolas(text:="Pings: " & Glb_Ping_status)
            PingEredmeny = PingEredmeny & " ;    " & Glb_Ping_status

            Dim Kezdeti_ido As Date
            Dim befejezesiido As Date
            Dim lefutasiido As TimeSpan
            ' Times only the query-list request; the log shows seconds to six decimals.
            Kezdeti_ido = Now
            szoveg = ProgramDownload("" & Txt_Webserver_Link.Text & "/QR_ListOfQueries.php?Conf_ID=" & Txt_ConfID.Text & "&Conf_PassW=" & Txt_ConfPassw.Text & "")
            befejezesiido = Now
            lefutasiido = befejezesiido.Subtract(Kezdeti_ido)
            QRPrint.Logolas(text:="QuerylistTime: " & lefutasiido.TotalSeconds.ToString("0.000000") & "s")

            Try
                Dim JogosultsagSikeres As String
                Dim JogosultsagVizsgalat As Integer = 0
                ' The device counts as authorised only if the reply splits on "¤" into exactly
                ' three parts and the middle part is "345".
                If szoveg.Contains("¤") Then 'cECKSUM_SPLITJEL
                    Dim result As String() = szoveg.Split("¤"c) 'Formatum küldésnél az ezt az elejére kell tenni, melyben lesz egy kulcs "ABC" és kell valami hossz is
                    If result.Length = 3 Then
                        JogosultsagSikeres = result(1)
                        If JogosultsagSikeres = "345" Then
                            JogosultsagVizsgalat = 1
                        End If
                    End If

                End If


                ' The combo is cleared before the authorisation result is used, so a rejected
                ' reply leaves it empty.
                Cmb_ListOfQueries.Items.Clear()
                If JogosultsagVizsgalat = 1 Then
                    If szoveg.Contains("SELECT") Then
                        QRPrint.Pub_ED_Counter = 0
                        QRPrint.Logolas("Az eszköz jogosult a használatra")
                        ' Records are split on "#" (Chr 35), and the pieces before the first and
                        ' after the last "#" are skipped. Fields are split on "|" (Chr 124), so a
                        ' record needs at least 12 fields. Only records whose field 4 is "0" or
                        ' "2" are kept. darab counts the kept rows, which keeps row and combo
                        ' indexes aligned.
                        Dim result As String() = szoveg.Split(Chr(35))

                        'kitölti a comboboxot!!! Glibov változó lista benne szerepel!!!
                        QRPrint.Logolas("Lekérdezés lista betöltése...")
                        darab = 0
                        ReDim Glb_Quieries_lists(result.Length - 2, 9)
                        If result.Length > 2 Then
                            For j As Integer = 1 To result.Length - 2
                                Dim mezok As String() = result(j).Split(Chr(124))
                                If (mezok(4) = "0" Or mezok(4) = "2") Then
                                    Glb_Quieries_lists(darab, 0) = mezok(0) 'Lekérdezés ID
                                    Glb_Quieries_lists(darab, 1) = mezok(1)
                                    Glb_Quieries_lists(darab, 2) = mezok(2)
                                    Glb_Quieries_lists(darab, 3) = mezok(3) 'Lekérdezés azonosító
                                    Glb_Quieries_lists(darab, 4) = mezok(4)
                                    Glb_Quieries_lists(darab, 5) = mezok(5)
                                    Glb_Quieries_lists(darab, 6) = mezok(6)
                                    Glb_Quieries_lists(darab, 7) = mezok(7)
                                    Glb_Quieries_lists(darab, 8) = mezok(8)
                                    Glb_Quieries_lists(darab, 9) = mezok(9)
                                    ' Taken from every kept record, so the last kept record
                                    ' decides the name shown on Lbl_ConfShortName.
                                    Glb_ConfShortName = mezok(10)
                                    Glb_DeviceName = mezok(11)
                                    Cmb_ListOfQueries.Items.Add(mezok(2)) 'Lekérdezés azonosító
                                    darab = darab + 1
                                End If
                            Next
                        End If
                        Lbl_ConfShortName.Text = Glb_ConfShortName & " - " & Glb_DeviceName

                        'Itt megy a nyomtatvány lista olvasása
                        Try
                            Dim PrintOutSTringek As String()
                            QRPrint.Logolas("PrintOUT lista elkészítése... ")
                            If szoveg.Contains("÷") Then
                                ' The printout block lies between the first two "÷" marks, and its
                                ' elements are split on "×". Only elements containing "|" are
                                ' stored, so gaps among the elements do not leave empty rows.
                                Dim PrintOutResult As String() = szoveg.Split("÷"c)
                                Dim PrintOutElemek As String() = PrintOutResult(1).Split("×"c)

                                Glb_Printouts_Konfigszam = 0
                                ReDim Glb_PrintOuts_Tomb(PrintOutElemek.Length, 1)
                                For j As Integer = 0 To PrintOutElemek.Length - 1
                                    If PrintOutElemek(j).Contains("|") Then
                                        PrintOutSTringek = PrintOutElemek(j).Split(Chr(124))

                                        Glb_PrintOuts_Tomb(Glb_Printouts_Konfigszam, 0) = PrintOutSTringek(0) 'Konfigurációs azonosító
                                        Glb_PrintOuts_Tomb(Glb_Printouts_Konfigszam, 1) = PrintOutSTringek(1) 'NyomtatványSTring
                                        Glb_Printouts_Konfigszam = Glb_Printouts_Konfigszam + 1
                                    End If
                                Next
                                QRPrint.Logolas("PrintOUT lista elkészítése sikeres, Konfigok száma: " & Glb_Printouts_Konfigszam)


                            Else
                                'Nincs nyomtatvány lista 
                                QRPrint.Logolas("Nincs PrintOUT lista  ")

                            End If
                        Catch ex1 As Exception
                            QRPrint.Logolas("HIBA PrintOUT lista elkészítése közben: " & ex1.Message)
                        End Try

                    Else

                        QRPrint.Logolas("Eszköz nem jogosult a használatra!")
                    End If
                Else
                    ' A reply that fails the "¤" check closes QRPrint before the message is shown.
                    QRPrint.Logolas("Hibás kapcsolatazonosító (Token hiba)")
                    QRPrint.Close()
                    MsgBox("Hibás kapcsolatazonosító (Token hiba)! Webszerver oldali konfiguráció szükséges. / Bad Connection Id (Token Error)! Web server side configuration is required. ")
                End If

            Catch ex As Exception
                ' Errors here, such as a record with too few fields, are only logged. The combo
                ' keeps whatever rows were added before the failure.
                QRPrint.Logolas("Hiba Lista lekérése közben! / Error while fetching a list!" & ex.StackTrace)
            End Try

        Else
            MsgBox("Nincs megfelelő gépazonosító! / No matching machine ID! ")
        End If
        ' The message lies between the first two "ß" marks: "xßNo accessßy" shows "No access".
        If szoveg IsNot Nothing AndAlso szoveg.Contains("ß") Then
            QRPrint.Close()
            Dim pos As Integer = szoveg.IndexOf("ß") + 1
            Dim pos2 As Integer = szoveg.IndexOf("ß", pos)
            Dim errString As String
            errString = szoveg.Substring(pos, pos2 - pos)

            MsgBox(errString)

            QRPrint.Logolas("Hiba az eszköz jogosultságban / Error in device authentication: " & errString)
        End If

        If darab > 0 Then

            ' Only the first kept row's column 6 decides whether the hostess view option is
            ' enabled here.
            If Glb_Quieries_lists(0, 6) <> "0" Then
                Chk_HostesView.Enabled = True
                QRPrint.Pub_HostesView_enable = 1
            Else
                Chk_HostesView.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' UploadString sends a POST with an empty body. The TLS and certificate settings apply
    ''' process-wide through ServicePointManager and are set again on each call. After two failures
    ''' it returns "KeresHiba", which callers treat as a reply without "SELECT".
    ''' </summary>
    Public Function ProgramDownload(data As String) As String
        Dim client As New WebClient

        QRPrint.Logolas(text:="HTML kérés indítás: ")

        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf ValidateServerCertificate)
        client.Credentials = New CredentialCache()

        client.Encoding = System.Text.Encoding.UTF8

        Dim valasz As String
        Try
            valasz = client.UploadString(data, "")
        Catch ex As Exception
            Try
                QRPrint.Logolas(text:="Hiba volt, Ismételt HTML kérés")
                valasz = client.UploadString(data, "")
            Catch ex2 As Exception
                QRPrint.Logolas(text:="Megint hiba volt, HTML kérés 2x sem sikerült.")
                Return "KeresHiba"
            End Try

        End Try


        ' Only the log line depends on this test; the reply is returned either way.
        If valasz.IndexOf("SELECT") > 0 Then
            QRPrint.Logolas(text:="HTML válasz: SUCCESS ")
            Return valasz
        Else
            QRPrint.Logolas(text:="HTML válasz: ERROR - Sikertelen ")
            Return valasz

        End If
    End Function

    Private Shared Function ValidateServerCertificate(sender As Object, cert As X509Certificate, chain As X509Chain, errors As System.Net.Security.SslPolicyErrors) As Boolean
        ' Accepts a certificate only when there are no SSL policy errors.
        Return errors = System.Net.Security.SslPolicyErrors.None
    End Function

    Private Sub Btn_StartQueriesFunc_Click(sender As Object, e As EventArgs) Handles Btn_StartQueriesFunc.Click
        'Ha elindul egy lekérdezés
        Dim IDX As Integer
        ' The selected combo index is used directly as the row of Glb_Quieries_lists.
        IDX = Cmb_ListOfQueries.SelectedIndex
        If IDX > -1 Then

            QRPrint.glb_FunkcioAzonosito = Glb_Quieries_lists(IDX, 3)

            GLB_Query_ID = Glb_Quieries_lists(IDX, 0)

            ' Column 3 holds text and is compared as a number. A value of 15 opens the welcome
            ' board; any other value closes it.
            If Glb_Quieries_lists(IDX, 3) = 15 Then
                'Ha üdvözlő tábla
                WelcomeBoard.elsoLefutas = 1 '1 Azt jelenti csak, hogy most ezt az egyet nyomtassa ki beolvasáskor és utána újra váltson default nyomtatásra
                WelcomeBoard.Show()

                WelcomeBoard.StartDownloadList()
            Else
                WelcomeBoard.Close()
            End If


            ' Only values below 15 open QRPrint. Its badge link is column 5 followed by column 1.
            ' A value above 15 starts nothing here.
            If Glb_Quieries_lists(IDX, 3) < 15 Then

                'WinDev rendszer régi verziója, 15-ös felett más lekérdezés kerül elő!!!!
                QRPrint.BadgeLink_Read = Glb_Quieries_lists(IDX, 5) & Glb_Quieries_lists(IDX, 1)


                QRPrint.glb_FunkcioNeve = Glb_Quieries_lists(IDX, 2)
                If Glb_Quieries_lists(IDX, 6) <> "0" Then
                    Chk_HostesView.Enabled = True
                    QRPrint.Pub_HostesView_enable = 1
                Else
                    Chk_HostesView.Checked = False
                End If


                QRPrint.Show()
                QRPrint.Text = "QR Reader - " & Txt_WinDevName.Text & "  -  " & Glb_Quieries_lists(IDX, 2)
                HostesView.Text = "Hostes View - " & Glb_Quieries_lists(IDX, 2)

                QRPrint.Tmr_setFocus.Enabled = True

            End If
        Else
            MsgBox("Hibás konfig! Válasszon a listából! / Wrong Config! Please select one from the list!")
        End If


    End Sub

    Public Sub ReadFullParticipants()

        Dim szoveg As String 'HTML válasz változó

        'Kérés indítása
        szoveg = ProgramDownload("https://checkin.example/QR_QueryAll.php?Conf_I_D=" & Txt_ConfID.Text)

        Try
            ' Without "SELECT" in the reply the list is left unchanged, but the print hand-off
            ' below still runs.
            If szoveg.Contains("SELECT") Then
                Dim result As String() = szoveg.Split(Chr(35))

                Cmb_ListOfQueries.Items.Clear()
                ' Rows are sized to the piece count, one more than the number of records read.
                ReDim Glb_Full_ParticipantsList(result.Length, 14)
                If result.Length > 2 Then
                    ' Records are "#"-separated and fields are ";"-separated; the piece before the
                    ' first "#" and after the last are skipped. Record j lands in row j - 1, and only
                    ' columns 1 to 4 and 14 are filled, so a record needs at least 15 fields.
                    For j As Integer = 1 To result.Length - 2
                        Dim mezok As String() = result(j).Split(";")
                        Glb_Full_ParticipantsList(j - 1, 1) = mezok(1)
                        Glb_Full_ParticipantsList(j - 1, 2) = mezok(2)
                        Glb_Full_ParticipantsList(j - 1, 3) = mezok(3)
                        Glb_Full_ParticipantsList(j - 1, 4) = mezok(4)
                        Glb_Full_ParticipantsList(j - 1, 14) = mezok(14)
                        GLB_Full_Partic_Szama = j - 1
                    Next
                End If

            End If

        Catch ex As Exception
            MsgBox("Hiba / Error: " & ex.Message)
            Exit Sub
        End Try

        Try

            ' The printing is handed to QRPrint: the PrintDocument, its PrintPage handler and a
            ' full-list flag are set there. QRPrint's delay timer then starts the print.
            GLB_Full_Partic_AktPrint = 0
            Dim pd As New PrintDocument
            QRPrint.Glb_TeljesListaNyomtatas = 1 'Pont Olyan queryID ekre kell hogy újra fusson, amiben az üres másolati példányokat gyárts elő, azaz a stat: 1 értékkel megy.

            AddHandler pd.PrintPage, AddressOf QRPrint.pd_PrintPage 'A qrprintben van

            QRPrint.glb_pd = pd

            QRPrint.Tmr_nyomtatatKesl.Enabled = True

        Catch ex As Exception
            MsgBox(ex.Message + "  " + ex.StackTrace)
        End Try

    End Sub

    Private Sub Button4_Click_1(sender As Object, e As EventArgs) Handles Button4.Click
        TCPconnection.Show()

    End Sub

    Private Sub Btn_LogRefresh_Click(sender As Object, e As EventArgs) Handles Btn_LogRefresh.Click
        Txt_log.Text = Pubglb_log
    End Sub





    Private Sub Btn_ReadFullParticipants_Click(sender As Object, e As EventArgs) Handles Btn_ReadFullParticipants.Click
        ReadFullParticipants()
    End Sub

    Private Sub Btn_Save_LogToWeb_Click(sender As Object, e As EventArgs) Handles Btn_Save_LogToWeb.Click
        Dim result As Integer = MessageBox.Show("Biztosan feltöltsük? / Are you sure to upload", "Kérdés", MessageBoxButtons.YesNoCancel)
        ' Only Yes uploads; both No and Cancel return without sending.
        If result = DialogResult.Cancel Then
            Exit Sub
        ElseIf result = DialogResult.No Then
            Exit Sub
        ElseIf result = DialogResult.Yes Then
            LogSaving()
        End If
    End Sub

    Public Sub LogSaving()
        Dim Log_ToSave As String
        Dim LinkAddress As String

        Log_ToSave = Pubglb_log
        ' The client ID joins the device name and the device ID with "_".
        LinkAddress = "https://checkin.example/QR_SaveLog.php?ConfID=" & Txt_ConfID.Text & "&ClientID=" & Txt_WinDevName.Text & "_" & Txt_WinDevID.Text
        SaveLogToWeb(Link:=LinkAddress, data:=Log_ToSave)
    End Sub

    ''' <summary>
    ''' UploadValues posts the log as the form field LogText. On failure it retries once, then
    ''' returns "KeresHiba". The reply is decoded as UTF-8, and "OKK:" only changes the log line.
    ''' LogSaving ignores the result.
    ''' </summary>
    Public Function SaveLogToWeb(Link As String, data As String) As String
        Dim retBin As Byte()
        Dim Kimenet As String
        Dim client As New WebClient

        QRPrint.Logolas(text:="LOG mentés indítása... ")
        QRPrint.glb_msgHeader = "Log feltöltés / Log uploading"

        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf ValidateServerCertificate)
        client.Credentials = New CredentialCache()


        Dim reqparm As New Specialized.NameValueCollection

        reqparm.Add("LogText", data)

        client.Encoding = System.Text.Encoding.UTF8

        Try
            retBin = client.UploadValues(Link, reqparm)
        Catch ex As Exception
            Try
                QRPrint.Logolas(text:="Hiba volt, Ismételt LOG mentés")
                retBin = client.UploadValues(Link, reqparm)
            Catch ex2 As Exception
                QRPrint.Logolas(text:="Megint hiba volt, LOG mentés 2x sem sikerült.")
                Return "KeresHiba"
            End Try
        End Try

        Kimenet = New System.Text.UTF8Encoding().GetString(retBin)
        If Kimenet.IndexOf("OKK:") > 0 Then
            QRPrint.Logolas(text:="Log feltöltés sikeres ")
            Return Kimenet
        Else
            QRPrint.Logolas(text:="Log feltöltés: ERROR - Sikertelen ")
            Return Kimenet
        End If

    End Function

    Private Sub Btn_SendClientRequest_Click(sender As Object, e As EventArgs) Handles Btn_SendClientRequest.Click

        Dim InfoWorker As String

        Dim szoveg As String = "" 'HTML válasz változó
        Dim WinDevID As String

        WinDevID = My.Settings.WinDevID 'Eszköz azonosító lekérése, erre alapozódik minden lekérdezés

        QRPrint.Logolas("Jogosultság kérése az eszközhöz...")

        QRPrint.Logolas(text:="WindevID:" & WinDevID & " - " & Glb_DeviceName)
        InfoWorker = ""
        ' szoveg starts as "", so the "ß" check below also works when no request is made.
        If WinDevID.Length > 3 Then 'Ha az eszköz azonosító hossza nagyobb min. 3 akkor mehet a lekérdezés

            Dim Token As String
            Token = "123"

            szoveg = ProgramDownload("" & Txt_Webserver_Link.Text & "/QR_DeviceEnableRequest.php?ConfID=" & Txt_ConfID.Text & "&WinDevID=" & WinDevID & "&Token=" & Token & "&Note=" & InfoWorker)
            Try


                ' The request counts as sent only if the reply contains "SUCCESSREQUESTSEND".
                If szoveg.Contains("SUCCESSREQUESTSEND") Then

                    MsgBox("Sikeres jogosultság kérés. Kérlek jelezd a rendszergazda felé a kérésed és várd meg a beállítást. / Successful entitlement request. Please report your request to the system administrator and wait for the setting.")
                    QRPrint.Logolas("Sikeres jogosultság kérés")

                Else

                    QRPrint.Logolas("Sikertelen jogosultság kérés.")
                    MsgBox("Failed authorization request. Try again or get help.")
                End If


            Catch ex As Exception
                QRPrint.Logolas("Hiba Lista lekérése közben! / Error while fetching a list!  " & ex.StackTrace)
            End Try
        Else
            MsgBox("Nincs megfelelő gépazonosító! / No matching machine ID!")
        End If

        ' Unlike in LoadQueriesFromWeb, a malformed "ß" reply is caught here and shown as a
        ' message.
        Try

            If szoveg.Contains("ß") Then
                QRPrint.Close()
                Dim pos As Integer = szoveg.IndexOf("ß") + 1
                Dim pos2 As Integer = szoveg.IndexOf("ß", pos)
                Dim errString As String
                errString = szoveg.Substring(pos, pos2 - pos)

                MsgBox(errString)

                QRPrint.Logolas("Hiba a joguosultság kérésben / Error in permission request: " & errString)
            End If

        Catch ex As Exception
            MsgBox("Error in aswer, please restart / Hiba a válaszüzenetben,kérlek indísd újra")
        End Try

    End Sub


    Private Sub Btn_CamRead_Click(sender As Object, e As EventArgs) Handles Btn_CamRead.Click
        glb_WebcamStarted = 1
        ' A scanner run that is still going is not started a second time.
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        'ZBar zbarcam: minden felismert kód egy sor (QR-Code:<szöveg>), a QRPrint Tmr_logolas veszi fel
        Dim kamera As New Process
        kamera.StartInfo.FileName = "zbarcam"
        kamera.StartInfo.UseShellExecute = False
        kamera.StartInfo.RedirectStandardOutput = True
        kamera.StartInfo.CreateNoWindow = True
        kamera.Start()
        ' Reads until zbarcam closes its output, so the worker runs for as long as the scanner
        ' process runs.
        Do While Not kamera.StandardOutput.EndOfStream
            glb_sOutput = kamera.StandardOutput.ReadLine()
        Loop
    End Sub

    Private Sub Tmr_webcamRead_Tick(sender As Object, e As EventArgs) Handles Tmr_webcamRead.Tick

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Tickets.Close()
        ' A fixed sample ticket list of name;number pairs separated by "|".
        Tickets.GLB_TicketsTExt = "Étel;3|Ital;6|"
        Tickets.Show()
    End Sub

    Private Sub BackgroundWorker_Ping_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker_Ping.DoWork
        PingMonitor()
    End Sub

    Private Sub Timer_pingMonitor_Tick(sender As Object, e As EventArgs) Handles Timer_pingMonitor.Tick
        Try

            ' Starts a new ping run only after the previous one has finished. A run takes about 10
            ' to 20 seconds, so some ticks start nothing.
            If Not BackgroundWorker_Ping.IsBusy Then
                BackgroundWorker_Ping.WorkerSupportsCancellation = True
                BackgroundWorker_Ping.RunWorkerAsync()
            End If
        Catch ex As Exception
        End Try
        ' Refreshes the link that the next ping run will read.
        GLB_WebserverLinkPinghez = Txt_Webserver_Link.Text
        Lbl_PingMonitor.Text = Glb_Ping_status
        Lbl_PingMonitor.ForeColor = Color.Black
        ' The checks run in order and each one overrides the colour. PingMonitor appends at most
        ' one suffix, so at most one of them matches.
        If Glb_Ping_status.Contains("Warning") Then
            Lbl_PingMonitor.ForeColor = Color.Yellow
        End If
        If Glb_Ping_status.Contains("Poor") Then
            Lbl_PingMonitor.ForeColor = Color.OrangeRed
        End If
        If Glb_Ping_status.Contains("Network Error") Then
            Lbl_PingMonitor.ForeColor = Color.Red
        End If

        If GLB_PingUzenet <> "" Then
            QRPrint.Logolas(GLB_PingUzenet)
            GLB_PingUzenet = ""
        End If

    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        StartPingMonitor()

    End Sub

    Private Sub StartPingMonitor()

        ' Clearing the status lets the first timer tick show an empty label rather than Nothing.
        Glb_Ping_status = "" 'Indításkor sokat ír ki,ezért ez egy kicsit oszötja PingMOnitor()  eredményét
        GLB_WebserverLinkPinghez = Txt_Webserver_Link.Text
        Try

            If Not BackgroundWorker_Ping.IsBusy Then
                BackgroundWorker_Ping.WorkerSupportsCancellation = True
                BackgroundWorker_Ping.RunWorkerAsync()
            End If
        Catch ex As Exception
        End Try

        Timer_pingMonitor.Enabled = True

    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        WelcomeBoard.Show()
        WelcomeBoard.StartDownloadList()
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        My.Computer.Audio.Play(My.Resources.WrongQR, AudioPlayMode.Background)
    End Sub

    Private Sub Txt_WinDevName_TextChanged(sender As Object, e As EventArgs) Handles Txt_WinDevName.TextChanged
        ' Allows letters, digits and "-" with at least one character. The message appears on each
        ' keystroke that leaves an invalid name, including an empty box.
        Select Case System.Text.RegularExpressions.Regex.IsMatch(Txt_WinDevName.Text, "^[a-zA-Z0-9-]{1,}$")
            Case 0
                MsgBox("Eszköznév betű és szám lehet és - jel")
            Case 1
        End Select
    End Sub

    Private Sub Btn_Bck_colors_Click(sender As Object, e As EventArgs) Handles Btn_Bck_colors.Click
        ColorDialog1.ShowDialog()
    End Sub


    ''' <summary>
    ''' Runs on BackgroundWorker_Ping: ten pings with a 1000 ms timeout and a one-second pause after
    ''' each. The result goes to Glb_Ping_status, and any exception text goes to GLB_PingUzenet for
    ''' the UI thread.
    ''' </summary>
    Private Sub PingMonitor()
        Dim ping = 0
        Dim Pingidok(100) As Integer

        Dim pinghiba = 0

        Dim atlag_ping As Integer
        Dim pingszam = 10
        Dim ossz_ping = 0
        Dim ossz_ping_datum As String = ""
        Dim succes = 0

        'WebserverLink-et úgy adom hozzá, hogy ha lókális 192-es az IP cím az a vége (küld nekem egy URL-t a Client és abból a néhány utolsó karaktert veszek
        Dim ping_webserverlink As String = "0"
        ' An empty link leaves nothing to ping: the target stays the literal "0".
        If GLB_WebserverLinkPinghez = "" Then
            'Üres a változó nincs mit piningelni.Rögtön a másik ciklusba ugrik
        Else
            ping_webserverlink = GLB_WebserverLinkPinghez

            If ping_webserverlink.Contains("/") Then
                Dim slash1 As Integer = ping_webserverlink.LastIndexOf("/")

                slash1 += 1
                ping_webserverlink = ping_webserverlink.Substring(slash1, ping_webserverlink.Length - slash1)
            End If

        End If


        If ping_webserverlink.Contains("/") Then
            Dim slash As Integer = ping_webserverlink.LastIndexOf("/")

            ping_webserverlink = ping_webserverlink.Substring(0, slash)
            slash = ping_webserverlink.LastIndexOf("/")

            slash += 1
            ping_webserverlink = ping_webserverlink.Substring(slash)
        End If

        Try

            For i = 0 To pingszam - 1
                ping += 1
                'Az ezreseket lenullázom.
                If ping > 10000 Then
                    atlag_ping = CInt(ossz_ping / succes)
                    Glb_Ping_status = "Átlag: " & atlag_ping & "ms Sikeres: " & ping & "/" & succes & " Hibák: " & pinghiba & "  Ciklus:" & i
                    ossz_ping = 0
                    ping = 0
                    pinghiba = 0
                    succes = 0
                    BackgroundWorker_Ping.CancelAsync()
                End If
                Try
                    Dim mPing = New Ping
                    Dim reply = mPing.Send(ping_webserverlink, 1000)
                    If reply.Status = IPStatus.Success Then
                        ' RoundtripTime is stored per attempt, with -1 for a failure, at indexes 1
                        ' to 10 of the 101-slot array.
                        Pingidok(ping) = reply.RoundtripTime
                        ossz_ping += reply.RoundtripTime
                        succes += 1
                        ossz_ping_datum += reply.RoundtripTime & ","
                    Else
                        Pingidok(ping) = -1
                        pinghiba += 1
                    End If
                    mPing.Dispose()
                Catch ex As Exception
                    Pingidok(ping) = -1
                    pinghiba += 1
                End Try
                System.Threading.Thread.Sleep(1000)
            Next
            ' Integer average over successful pings only: 30, 40 and 50 ms give 40. If every ping
            ' fails the average is -1, and the 10 failures then select "Network Error".
            If succes > 0 Then
                atlag_ping = CInt(ossz_ping / succes)
            Else
                'Ha a 0-val osztottunk.
                atlag_ping = -1
            End If

            Glb_Ping_status = "Avarage: " & atlag_ping & "ms  Success: " & ping & "/" & succes & "     Errors: " & pinghiba & "    Pings: " & ossz_ping_datum
            'Network Warning 100ms, Poor Network 200ms, Network Error 800ms
            If atlag_ping > 800 Or pinghiba > 8 Then
                Glb_Ping_status &= "  Network Error"
            ElseIf atlag_ping > 200 Or pinghiba > 3 Then
                Glb_Ping_status &= "  Poor Network"
            ElseIf atlag_ping > 100 Or pinghiba > 1 Then
                Glb_Ping_status &= "  Network Warning"
            End If

            ossz_ping = 0
            ping = 0
            pinghiba = 0
            succes = 0

            ' CancelAsync only sets CancellationPending; it works because
            ' WorkerSupportsCancellation was set before the run. The run ends when this method
            ' returns.
            BackgroundWorker_Ping.CancelAsync()
        Catch ex As Exception
            GLB_PingUzenet = "Ping hiba: " & ex.Message

        End Try

    End Sub

End Class
