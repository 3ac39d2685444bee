' Stand-in for the conference's PHP check-in web server, which is not in this repository. It answers
' every request that FenvoVia makes (see ../../../shared/SERVER.md) from one XML data file, read at each
' request and written back after each change. HTTPS on 127.0.0.1 with a certificate file.
'   mono CheckinServer.exe <data.xml> <certificate.pfx> [port]
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading

Module Program
    Private DataFile As String
    Private ReadOnly DataLock As New Object

    Sub Main(args As String())
        DataFile = args(0)
        Dim certificate As New X509Certificate2(args(1), "")
        Dim listener As New TcpListener(IPAddress.Loopback, If(args.Length > 2, Integer.Parse(args(2)), 443))
        listener.Start()
        Console.WriteLine("CheckinServer listening on " & listener.LocalEndpoint.ToString())
        While True
            Dim client = listener.AcceptTcpClient()
            Dim worker As New Thread(Sub() Serve(client, certificate))
            worker.IsBackground = True
            worker.Start()
        End While
    End Sub

    Private Sub Serve(client As TcpClient, certificate As X509Certificate2)
        Try
            Using client
                Using tls As New SslStream(client.GetStream())
                    tls.AuthenticateAsServer(certificate, False, SslProtocols.Tls12, False)
                    Dim head = ReadHead(tls)
                    Dim lines = head.Split({vbCrLf}, StringSplitOptions.None)
                    Dim target = lines(0).Split(" "c)(1)
                    Dim length = 0
                    For Each line In lines
                        If line.StartsWith("Content-Length:", StringComparison.OrdinalIgnoreCase) Then length = Integer.Parse(line.Substring(15).Trim())
                    Next
                    Dim body(length - 1) As Byte
                    Dim got = 0
                    While got < length
                        Dim n = tls.Read(body, got, length - got)
                        If n = 0 Then Exit While
                        got += n
                    End While
                    Dim path = target.Split("?"c)(0)
                    Dim query = ParseQuery(If(target.Contains("?"), target.Substring(target.IndexOf("?") + 1), ""))
                    Dim form = ParseQuery(Encoding.UTF8.GetString(body, 0, got))
                    Dim reply As String
                    SyncLock DataLock
                        reply = Answer(path, query, form)
                    End SyncLock
                    Console.WriteLine(path & " -> " & reply.Substring(0, Math.Min(reply.Length, 80)))
                    Dim bytes = Encoding.UTF8.GetBytes(reply)
                    Dim header = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Type: text/plain; charset=utf-8" & vbCrLf &
                                                         "Content-Length: " & bytes.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    tls.Write(header, 0, header.Length)
                    tls.Write(bytes, 0, bytes.Length)
                    tls.Flush()
                End Using
            End Using
        Catch ex As Exception
            Console.WriteLine("Request failed: " & ex.Message)
        End Try
    End Sub

    Private Function ReadHead(stream As Stream) As String
        Dim head As New StringBuilder
        While Not head.ToString().EndsWith(vbCrLf & vbCrLf)
            Dim b = stream.ReadByte()
            If b < 0 Then Exit While
            head.Append(ChrW(b))
        End While
        Return head.ToString()
    End Function

    Private Function ParseQuery(text As String) As Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)
        For Each pair In text.Split("&"c)
            If pair = "" Then Continue For
            Dim eq = pair.IndexOf("=")
            Dim name = If(eq < 0, pair, pair.Substring(0, eq))
            Dim value = If(eq < 0, "", pair.Substring(eq + 1))
            values(Uri.UnescapeDataString(name.Replace("+", " "))) = Uri.UnescapeDataString(value.Replace("+", " "))
        Next
        Return values
    End Function

    Private Function Param(values As Dictionary(Of String, String), name As String) As String
        Return If(values.ContainsKey(name), values(name), "")
    End Function

    Private Function Answer(path As String, query As Dictionary(Of String, String), form As Dictionary(Of String, String)) As String
        Dim data = Load()
        Select Case path
            Case "/QR_ListOfQueries.php" : Return ListOfQueries(data, Param(query, "Conf_ID"), Param(query, "Conf_PassW"))
            Case "/QR_DeviceEnableRequest.php" : Return DeviceEnableRequest(data, Param(query, "ConfID"), Param(query, "WinDevID"))
            Case "/QR_QueryAll.php" : Return QueryAll(data, Param(query, "Conf_I_D"))
            Case "/QR_SaveLog.php" : Return SaveLog(data, Param(query, "ConfID"), Param(query, "ClientID"), Param(form, "LogText"))
            Case "/QR_WelcomeList.php" : Return WelcomeList(data, Param(query, "Conf_ID"), Val(Param(query, "From")))
            Case Else : Return Read(data, query)
        End Select
    End Function

    Private Function ListOfQueries(data As DataSet, confId As String, password As String) As String
        Dim conference = Rows(data, "Conference", "ID", confId).FirstOrDefault()
        If conference Is Nothing OrElse conference("Password").ToString() <> password Then Return "ßUnknown conference or wrong keyß"
        Dim reply As New StringBuilder("¤345¤SELECT#")
        For Each q In Rows(data, "Query", "ConfID", confId)
            reply.Append(String.Join("|", q("ID"), q("Link"), q("Name"), q("Function"), q("Status"), q("Base"), q("Hostess"), "", "", "",
                                     conference("ShortName"), q("DeviceName"))).Append("#")
        Next
        reply.Append("÷").Append(String.Join("×", Rows(data, "Printout", "ConfID", confId).Select(Function(p) p("ID").ToString() & "|" & p("Layout").ToString()))).Append("÷")
        Return reply.ToString()
    End Function

    Private Function DeviceEnableRequest(data As DataSet, confId As String, winDevId As String) As String
        If Not Rows(data, "Conference", "ID", confId).Any() Then Return "ßUnknown conferenceß"
        If Not Rows(data, "Device", "ConfID", confId).Any(Function(d) d("WinDevID").ToString() = winDevId) Then
            data.Tables("Device").Rows.Add(confId, winDevId, "false")
            Save(data)
        End If
        Return "RESULT:SUCCESSREQUESTSEND"
    End Function

    ''' <summary>The reader: one participant's code for one query of the device's conference.</summary>
    Private Function Read(data As DataSet, query As Dictionary(Of String, String)) As String
        Dim confId = Param(query, "Conf_ID")
        Dim devId = Param(query, "DevID")
        devId = devId.Substring(devId.LastIndexOf("_") + 1)
        If Not Rows(data, "Device", "ConfID", confId).Any(Function(d) d("WinDevID").ToString() = devId AndAlso d("Enabled").ToString() = "true") Then Return "RESULT:ERR-015"
        Dim q = Rows(data, "Query", "ConfID", confId).FirstOrDefault(Function(r) r("ID").ToString() = Param(query, "Query_ID"))
        If q Is Nothing OrElse (q("Status").ToString() <> "0" And q("Status").ToString() <> "2") Then Return "RESULT:ERR-002"
        Dim p = Rows(data, "Participant", "ConfID", confId).FirstOrDefault(Function(r) r("Code").ToString() = Param(query, "code"))
        If p Is Nothing Then Return "RESULT:ERR-001"

        Dim f(20) As String
        For i = 1 To 8
            f(i) = p({"", "Code", "Name1", "Name2", "Title", "Line5", "Line6", "Line7", "Html"}(i)).ToString()
        Next
        f(12) = p("Color").ToString()
        f(14) = p("PrintoutID").ToString()
        f(15) = p("Pictures").ToString()
        f(19) = p("HostessHtml").ToString()
        Select Case Val(q("Function"))
            Case 1, 2
                f(9) = p("Printed").ToString()
                If f(9) = "" Then p("Printed") = Now.ToString("yyyy-MM-dd HH:mm:ss.fff")
            Case 3, 4
                f(9) = p("Condition").ToString()
            Case 5 To 8
                Dim time = Now.ToString("yyyy-MM-dd HH:mm:ss")
                data.Tables("Arrival").Rows.Add(confId, q("ID"), p("Code"), time)
                f(5) = "Arrived at " & q("Name").ToString() & ": " & time
            Case 11, 12
                Dim column = If(Val(q("Function")) = 11, "Devices", "Tickets")
                If query.ContainsKey("UpdValue4") Then p(column) = If(query("UpdValue4") = "---", "", query("UpdValue4"))
                f(16) = p(column).ToString()
        End Select
        Save(data)
        For i = 1 To 20
            f(i) = If(f(i), "").Replace("#", "").Replace("÷", "")
        Next
        Return "OK#SUCCESS÷" & String.Join("÷", f.Skip(1)) & "#"
    End Function

    Private Function QueryAll(data As DataSet, confId As String) As String
        Dim reply As New StringBuilder("SELECT#")
        Dim n = 0
        For Each p In Rows(data, "Participant", "ConfID", confId)
            n += 1
            reply.Append(String.Join(";", n, p("Code"), p("Name1"), p("Name2"), p("Title"), p("Line5"), p("Line6"), p("Line7"), "", "", "", "", "", "", p("PrintoutID"))).Append("#")
        Next
        Return reply.ToString()
    End Function

    Private Function SaveLog(data As DataSet, confId As String, clientId As String, text As String) As String
        data.Tables("Log").Rows.Add(confId, clientId, Now.ToString("yyyy-MM-dd HH:mm:ss"), text)
        Save(data)
        Return "Log saved OKK:" & text.Length
    End Function

    Private Function WelcomeList(data As DataSet, confId As String, from As Integer) As String
        Dim arrived = Rows(data, "Participant", "ConfID", confId).Where(Function(p) p("Printed").ToString() <> "").OrderBy(Function(p) p("Printed").ToString())
        Return "SELECT#" & String.Concat(arrived.Skip(from).Select(Function(p) p("Name1").ToString() & "#"))
    End Function

    Private Function Rows(data As DataSet, table As String, column As String, value As String) As IEnumerable(Of DataRow)
        Return data.Tables(table).Rows.Cast(Of DataRow)().Where(Function(r) r(column).ToString() = value)
    End Function

    ''' <summary>Reads the data file; tables and columns that it lacks are made empty.</summary>
    Private Function Load() As DataSet
        Dim data As New DataSet("CheckinData")
        data.ReadXml(DataFile)
        Dim schema = {
            {"Conference", "ID,Password,ShortName"},
            {"Device", "ConfID,WinDevID,Enabled"},
            {"Query", "ConfID,ID,Link,Name,Function,Status,Base,Hostess,DeviceName"},
            {"Printout", "ConfID,ID,Layout"},
            {"Participant", "ConfID,Code,Name1,Name2,Title,Line5,Line6,Line7,Html,Printed,Condition,Color,PrintoutID,Pictures,Devices,Tickets,HostessHtml"},
            {"Log", "ConfID,ClientID,Time,Text"},
            {"Arrival", "ConfID,QueryID,Code,Time"}}
        For t = 0 To schema.GetLength(0) - 1
            If Not data.Tables.Contains(schema(t, 0)) Then data.Tables.Add(schema(t, 0))
            Dim table = data.Tables(schema(t, 0))
            For Each column In schema(t, 1).Split(","c)
                If Not table.Columns.Contains(column) Then table.Columns.Add(column).DefaultValue = ""
            Next
            For Each row As DataRow In table.Rows
                For Each column As DataColumn In table.Columns
                    If row.IsNull(column) Then row(column) = ""
                Next
            Next
            ' Rows are added with the columns in this order.
            For i = 0 To schema(t, 1).Split(","c).Length - 1
                table.Columns(schema(t, 1).Split(","c)(i)).SetOrdinal(i)
            Next
        Next
        Return data
    End Function

    Private Sub Save(data As DataSet)
        data.WriteXml(DataFile)
    End Sub
End Module
