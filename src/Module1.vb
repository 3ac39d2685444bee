Imports System.Net.Sockets
Imports System.Threading
Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Render
Imports Gma.QrCodeNet.Encoding.Windows.Forms
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Net
Imports System.Drawing.Printing
Imports System
Imports System.Security.Cryptography
Imports System.Drawing.Drawing2D

Module Module1
    Public Glb_TCPIP_QRCODE As String

    Sub Main()
        Dim mClientName As String = System.Net.Dns.GetHostName()
        Dim ipAddress As System.Net.IPAddress = System.Net.Dns.Resolve(mClientName).AddressList(0)
        Dim portNumber As String = "8087" ' CONFIGURATION PART

        Dim listener As New TcpListener(ipAddress, Integer.Parse(portNumber))
        listener.Start()


        msg("Server Started")
        counter = 0
        Dim cls As New ServerSession(listener)
        Dim newthread As New System.Threading.Thread(AddressOf cls.ProcessThread)
        newthread.IsBackground = True
        newthread.Start()
    End Sub
    Private counter As Integer
    Public Sub msg(mesg As String)
        mesg = mesg.Trim()
        Console.WriteLine(" >> " + mesg)
    End Sub

    Public Class ServerSession
        Dim tcpListener As TcpListener
        Public Sub New(tcpListener As TcpListener)
            Me.tcpListener = tcpListener
        End Sub
        Public Sub ProcessThread()

            While (True)
                counter = (counter + 1)
                Dim clientSocket As TcpClient = tcpListener.AcceptTcpClient
                msg("Client No:" + Convert.ToString(counter) + " started!")
                Dim client As New handleClient
                client.startClient(clientSocket, Convert.ToString(counter))

            End While

        End Sub
    End Class

    Public Class handleClient
        Dim clientSocket As TcpClient
        Dim clNo As String
        Public Sub startClient(ByVal inClientSocket As TcpClient, ByVal clientNo As String)
            clientSocket = inClientSocket
            clNo = clientNo
            Dim ctThread As Thread = New Thread(AddressOf doChat)
            ctThread.IsBackground = True
            ctThread.Start()
        End Sub
        Private Sub doChat()
            Dim infiniteCounter As Boolean
            Dim outStream As NetworkStream
            Dim bytesFrom(10024) As Byte
            Dim dataFromClient As String
            Dim sendBytes As [Byte]()
            Dim serverResponse As String
            Dim rCount As Integer
            Dim bytesRead As Integer

            Dim msgTextBox As String

            infiniteCounter = True
            rCount = 0

            While ((infiniteCounter = True) And clientSocket.Connected)
                Try
                    rCount = rCount + 1
                    outStream = clientSocket.GetStream()
                    If clientSocket.Connected Then
                    End If

                    If outStream.DataAvailable = True Then
                        ' A message may arrive over several reads: they are gathered until its "$" comes.
                        bytesRead += outStream.Read(bytesFrom, bytesRead, Math.Min(clientSocket.Available, bytesFrom.Length - bytesRead))
                        dataFromClient = System.Text.Encoding.ASCII.GetString(bytesFrom, 0, bytesRead)
                        If dataFromClient.IndexOf("$") < 0 Then Continue While
                        dataFromClient = dataFromClient.Substring(0, dataFromClient.IndexOf("$"))
                        msg("From client-" + clNo + ":" + dataFromClient)
                        Glb_TCPIP_QRCODE = dataFromClient
                        serverResponse = Convert.ToString(rCount)
                        msgTextBox = "Server to clinet(" + clNo + ") " + serverResponse
                        sendBytes = System.Text.Encoding.ASCII.GetBytes("PrintCommand_received")
                        outStream.Write(sendBytes, 0, sendBytes.Length)
                        outStream.Flush()
                        msg(msgTextBox)
                        System.Threading.Thread.Sleep(500)
                        clientSocket.Client.Disconnect(False)

                    ElseIf clientSocket.Client.Poll(0, SelectMode.SelectRead) AndAlso clientSocket.Available = 0 Then
                        ' Readable with nothing to read: the client has closed, so its "$" will not come.
                        Exit While
                    End If
                Catch ex As Exception
                    MsgBox("TCPHiba: " + ex.ToString())
                End Try
            End While
            clientSocket.Close()

        End Sub
    End Class

End Module
