Imports System.Net.Sockets
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography
Imports System.Runtime.CompilerServices
Imports System.ComponentModel
Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Render
Imports System.Deployment.Application
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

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
        ' If the link contains a "0" anywhere, the target stays the literal "0" and that is what
        ' gets pinged.
        If GLB_WebserverLinkPinghez.Contains(ping_webserverlink) Then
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

            ' Ten attempts, each with a 1000 ms timeout and a 1 s pause after it, so one run takes
            ' roughly 10 to 20 seconds.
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
                    mPing.SendAsyncCancel()
                    ' An unresolvable host throws here, and the Catch below counts it as an error
                    ' instead of ending the loop.
                    Dim reply = mPing.Send(ping_webserverlink, 1000)
                    If reply.Status = IPStatus.Success Then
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
            If succes > 0 Then
                ' CInt rounds half to even, so 250 ms over 4 successes (62.5) gives 62.
                atlag_ping = CInt(ossz_ping / succes)
            Else
                'Ha a 0-val osztottunk.
                atlag_ping = -1
            End If

            ' After the loop, ping equals the number of attempts, so "Success" reads
            ' attempts/successes.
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

            ' If the worker does not support cancellation, this throws, and the message goes to
            ' GLB_PingUzenet.
            BackgroundWorker_Ping.CancelAsync()
        Catch ex As Exception
            GLB_PingUzenet = "Ping hiba: " & ex.Message

        End Try

    End Sub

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

End Class
