' A form that talks to a TCP server at My.Settings.TCPServerAddress, port 8087, through the shared
' clientSocket field. One button replaces clientSocket with a newly connected client, another
' sends a fixed ASCII message and shows the reply, and a third shuts down the socket and sets the
' field to Nothing. Sending needs a prior connect; otherwise the exception lands in its Catch and
' is shown in a message box.
Imports System.Net.Sockets
Imports System.Text

Public Class TCPconnection
    Public Sub New()
        InitializeComponent()
    End Sub
    Dim clientSocket As New System.Net.Sockets.TcpClient()
    Dim serverStream As NetworkStream

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Label1.Text = "Connected: " + clientSocket.Connected().ToString()

            Dim outStream As NetworkStream = clientSocket.GetStream()
            Dim receivedBytesLen As Integer

            Dim outputString As Byte() = System.Text.Encoding.ASCII.GetBytes("Message from Client$")
            outStream.Write(outputString, 0, outputString.Length)
            outStream.Flush()

            ' ---receive the text---
            Dim inStream As Byte() = New Byte(10024) {}
            ' This pause gives the reply time to arrive before Available is read. If nothing has
            ' arrived yet, Available is 0, so Read is asked for zero bytes and the logged reply is
            ' empty.
            System.Threading.Thread.Sleep(100)
            ' The buffer holds 10025 bytes; a larger Available makes Read throw, ending in the Catch.
            receivedBytesLen = outStream.Read(inStream, 0, clientSocket.Available())
            Dim returndata As String = System.Text.Encoding.ASCII.GetString(inStream, 0, receivedBytesLen)
            msg("Data from Server : " + returndata)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Sub msg(ByVal mesg As String)
        ' Appends a new " >> " line to the TextBox1 log.
        TextBox1.Text = TextBox1.Text + Environment.NewLine + " >> " + mesg
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click


        msg("Client Started")
        ' A fresh client per click, since Disconnect leaves clientSocket as Nothing; an open one is closed first.
        clientSocket?.Close()
        clientSocket = New System.Net.Sockets.TcpClient()
        ' Connect blocks the UI thread until the server accepts or the attempt fails.
        clientSocket.Connect(My.Settings.TCPServerAddress, 8087)
        Label1.Text = "Client Socket Program - Server Connected ..."

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Call Module1.Main()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            ' A socket that is not connected makes Shutdown throw, and a Nothing clientSocket
            ' throws a NullReferenceException; either way Close still runs below, and ?. skips it
            ' when the field is Nothing.
            clientSocket.Client.Shutdown(SocketShutdown.Both)
            clientSocket.Client.Disconnect(False)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        clientSocket?.Close()
        clientSocket = Nothing
        Label1.Text = "Client Socket Program - Server close"
    End Sub
End Class
