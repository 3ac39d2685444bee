Public Class WelcomeBoard
    Public elsoLefutas As Integer '1: az első letöltés köszöntés nélkül teszi ki a már megérkezetteket

    ' The ElementHost with UserControl1, made by the first greeting. Typed Control so that the class
    ' loads where WPF does not (Mono).
    Private Udvozlo As Control
    Private UdvozlendoNevek As New Queue(Of String)
    Private UdvozlesVege As Integer

    Public Sub StartDownloadList()
        Dim szoveg As String

        If Form1.Txt_WelcomeBoard_ListFrom.Text = "" Or Form1.Txt_WelcomeBoard_ListFrom.Text = "0" Then
            ' Reading from 0 rebuilds the board.
            Form1.Txt_WelcomeBoard_ListFrom.Text = "0"
            Form1.Txt_WelcomeBoard_WelcomeFrom.Text = "0"
            Lst_WelcomeList.Items.Clear()
            UdvozlendoNevek.Clear()
        End If

        szoveg = Form1.ProgramDownload(Form1.Txt_Webserver_Link.Text & "/QR_WelcomeList.php?Conf_ID=" & Form1.Txt_ConfID.Text & "&From=" & Form1.Txt_WelcomeBoard_ListFrom.Text)

        If szoveg.Contains("SELECT") Then
            ' Names are "#"-separated; the piece before the first "#" and after the last are skipped.
            Dim result As String() = szoveg.Split(Chr(35))
            For j As Integer = 1 To result.Length - 2
                Form1.Txt_WelcomeBoard_ListFrom.Text = Val(Form1.Txt_WelcomeBoard_ListFrom.Text) + 1
                If elsoLefutas = 1 Then
                    Lst_WelcomeList.Items.Add(result(j))
                    Form1.Txt_WelcomeBoard_WelcomeFrom.Text = Form1.Txt_WelcomeBoard_ListFrom.Text
                Else
                    UdvozlendoNevek.Enqueue(result(j))
                End If
            Next
        End If
        elsoLefutas = 0

        KovetkezoUdvozlese()
        Tmr_ListDownload.Enabled = True
    End Sub

    Private Sub Tmr_ListDownload_Tick(sender As Object, e As EventArgs) Handles Tmr_ListDownload.Tick
        Tmr_ListDownload.Enabled = False
        StartDownloadList()
    End Sub

    Private Sub KovetkezoUdvozlese()
        If Tmr_Welcome.Enabled Or UdvozlendoNevek.Count = 0 Then Exit Sub
        Try
            Udvozles(UdvozlendoNevek.Peek())
            UdvozlesVege = 0
            Tmr_Welcome.Interval = 3000
            Tmr_Welcome.Enabled = True
        Catch ex As Exception
            ' No WPF here: the name stands on the board without the greeting.
            QRPrint.Logolas("Welcome board: " & ex.Message)
            NevKiirasa()
        End Try
    End Sub

    ''' <summary>
    ''' Shows UserControl1 over the board and starts its greeting of the name.
    ''' </summary>
    Private Sub Udvozles(nev As String)
        If Udvozlo Is Nothing Then
            Dim host As New System.Windows.Forms.Integration.ElementHost
            host.Dock = DockStyle.Fill
            host.Child = New UserControl1
            Udvozlo = host
            Controls.Add(Udvozlo)
        End If
        Udvozlo.Visible = True
        Udvozlo.BringToFront()
        CType(CType(Udvozlo, System.Windows.Forms.Integration.ElementHost).Child, UserControl1).StartWelcome(nev)
    End Sub

    Private Sub Tmr_Welcome_Tick(sender As Object, e As EventArgs) Handles Tmr_Welcome.Tick
        If UdvozlesVege = 0 Then
            ' The name flies to the row where it will stand on the board.
            Dim sor As Integer = Lst_WelcomeList.Items.Count - Lst_WelcomeList.TopIndex
            CType(CType(Udvozlo, System.Windows.Forms.Integration.ElementHost).Child, UserControl1).EndWelcome(Lst_WelcomeList.Width \ 2, sor * Lst_WelcomeList.ItemHeight)
            UdvozlesVege = 1
            Tmr_Welcome.Interval = 1000
        Else
            Tmr_Welcome.Enabled = False
            Udvozlo.Visible = False
            NevKiirasa()
        End If
    End Sub

    Private Sub NevKiirasa()
        Lst_WelcomeList.Items.Add(UdvozlendoNevek.Dequeue())
        Lst_WelcomeList.TopIndex = Lst_WelcomeList.Items.Count - 1
        Form1.Txt_WelcomeBoard_WelcomeFrom.Text = Val(Form1.Txt_WelcomeBoard_WelcomeFrom.Text) + 1
        KovetkezoUdvozlese()
    End Sub

    Private Sub WelcomeBoard_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Tmr_ListDownload.Enabled = False
        Tmr_Welcome.Enabled = False
    End Sub
End Class
