Imports FenvoVia.My

''' <summary>
''' The stand-ins' side of a test: the check-in server's working data (an operator's edits and what the
''' server stored) and the PDFs that the printer stand-in wrote.
''' </summary>
Module Stand
    ReadOnly DataFile As String = Environment.GetEnvironmentVariable("FENVOVIA_DATA")
    ReadOnly PdfFolder As String = Environment.GetEnvironmentVariable("FENVOVIA_PDF")

    Sub ResetData()
        IO.File.Copy(Environment.GetEnvironmentVariable("FENVOVIA_SAMPLE"), DataFile, True)
    End Sub

    Function Rows(table As String) As List(Of DataRow)
        Dim data = Read()
        Return If(data.Tables.Contains(table), data.Tables(table).Rows.Cast(Of DataRow).ToList(), New List(Of DataRow))
    End Function

    ''' <summary>Changes the working data as an operator does on the server.</summary>
    Sub Edit(change As Action(Of DataSet))
        Dim data = Read()
        change(data)
        data.WriteXml(DataFile)
    End Sub

    ''' <summary>Reads the data file, once more if the server was writing it.</summary>
    Private Function Read() As DataSet
        For attempt = 1 To 20
            Try
                Dim data As New DataSet
                data.ReadXml(DataFile)
                Return data
            Catch ex As Xml.XmlException
                Threading.Thread.Sleep(50)
            End Try
        Next
        Throw New TimeoutException(DataFile)
    End Function

    Sub EnableThisDevice()
        Edit(Sub(data) data.Tables("Device").Rows.Add(New Object() {"1", MySettings.Default.WinDevID, "true"}))
    End Sub

    Function Pdfs() As String()
        Return IO.Directory.GetFiles(PdfFolder, "*.pdf")
    End Function

    ''' <summary>Waits, pumping the program's messages, for a new PDF that the printer has finished.</summary>
    Function NextPdf(before As String(), Optional seconds As Double = 30) As String
        Dim found As String = Nothing
        Ui.WaitFor(Function()
                       found = Pdfs().Except(before).FirstOrDefault()
                       Return found IsNot Nothing AndAlso PdfPages(found) > 0
                   End Function, seconds)
        Return found
    End Function

    Function PdfPages(pdf As String) As Integer
        Dim info = Tool("pdfinfo", """" & pdf & """")
        Dim line = info.Split({vbLf}, StringSplitOptions.None).FirstOrDefault(Function(l) l.StartsWith("Pages:"))
        Return If(line Is Nothing, 0, CInt(line.Substring(6).Trim()))
    End Function

    ''' <summary>The QR codes on the PDF's first page, read by zbarimg.</summary>
    Function Codes(pdf As String) As String()
        Dim png = IO.Path.Combine(IO.Path.GetTempPath(), "fenvovia-page")
        Tool("pdftoppm", "-r 300 -f 1 -l 1 -singlefile -png """ & pdf & """ " & png)
        Return Tool("zbarimg", "-q " & png & ".png").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).
            Where(Function(l) l.StartsWith("QR-Code:")).Select(Function(l) l.Substring(8)).ToArray()
    End Function

    Function Tool(name As String, arguments As String) As String
        Dim start As New ProcessStartInfo(name, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using p = Process.Start(start)
            Dim output = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output
        End Using
    End Function
End Module
