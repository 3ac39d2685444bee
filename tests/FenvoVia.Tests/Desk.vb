Imports FenvoVia.My

''' <summary>The main window as a user at the desk sees it.</summary>
Module Desk
    ''' <summary>Opens the main window as the program does and fills the settings tab as a user would.</summary>
    Function Open() As FenvoVia.Form1
        Stand.ResetData()
        Ui.Messages.Clear()
        Ui.Previews.Clear()
        Ui.Answer = DialogResult.OK
        For Each window In Application.OpenForms.Cast(Of Form).Where(Function(f) TypeOf f IsNot FenvoVia.Form1).ToList()
            Dim reader = TryCast(window, FenvoVia.QRPrint)
            If reader IsNot Nothing Then
                ' Its timers still run after it closes, so it closes when it waits for a code.
                Ui.WaitFor(Function() Not (reader.Tmr_UjBeolvKesl.Enabled Or reader.Tmr_nyomtatatKesl.Enabled Or reader.BackgroundWorker1.IsBusy))
            End If
            window.Close()
        Next
        Dim main = MyProject.Forms.Form1
        main.Enabled = True
        main.Show()
        main.Txt_Webserver_Link.Text = "https://checkin.example"
        main.Txt_ConfID.Text = "1"
        main.Txt_ConfPassw.Text = "demo"
        main.Txt_WinDevName.Text = "Desk-1"
        main.Chk_logging.Checked = True
        For Each choice In {main.Chk_printPreview, main.Chk_StopBeforePrinting, main.Chk_HostesView, main.Chk_SpecialQR}
            choice.Checked = False
        Next
        Return main
    End Function

    ''' <summary>Brings the button's window and tab to the front and clicks the button, as the mouse does.</summary>
    Sub Click(button As Button)
        button.FindForm().Activate()
        Dim parent = button.Parent
        While parent IsNot Nothing AndAlso TypeOf parent IsNot TabPage
            parent = parent.Parent
        End While
        If parent IsNot Nothing Then CType(parent.Parent, TabControl).SelectedTab = CType(parent, TabPage)
        Ui.Pump(0.1)
        button.PerformClick()
    End Sub

    ''' <summary>Presses a key on the main window's tabs.</summary>
    Sub Press(main As FenvoVia.Form1, key As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(main.TabControl1, {New KeyEventArgs(key)})
    End Sub

    ''' <summary>Refreshes the function list and starts the function of that name.</summary>
    Function StartFunction(main As FenvoVia.Form1, name As String) As FenvoVia.QRPrint
        Click(main.Btn_LoadQueriesList)
        main.Cmb_ListOfQueries.SelectedIndex = main.Cmb_ListOfQueries.Items.IndexOf(name)
        Click(main.Btn_StartQueriesFunc)
        Return MyProject.Forms.QRPrint
    End Function
End Module

''' <summary>The QR reader as the guest and the desk see it.</summary>
Module Scanner
    ''' <summary>Waits until the reader waits for a code, then types it into the reader's box as a scanner does.</summary>
    Sub Scan(reader As FenvoVia.QRPrint, code As String)
        Assert.True(Ui.WaitFor(Function() reader.glb_folyamatID = 1 AndAlso Not reader.BackgroundWorker1.IsBusy AndAlso reader.TextBox1.Text = ""))
        reader.TextBox1.Text = code
    End Sub

    ''' <summary>Waits until the reader's header and message show the texts.</summary>
    Sub Shows(reader As FenvoVia.QRPrint, header As String, Optional message As String = "")
        Assert.True(Ui.WaitFor(Function() reader.Lbl_QRPrint_msgHeader.Text = header AndAlso reader.Lbl_QRPrint_msg.Text.Contains(message)),
                    reader.Lbl_QRPrint_msgHeader.Text & ": " & reader.Lbl_QRPrint_msg.Text)
    End Sub

    Function SoundBytes() As Long
        Dim file As New IO.FileInfo(Environment.GetEnvironmentVariable("FENVOVIA_SOUND"))
        Return If(file.Exists, file.Length, 0)
    End Function
End Module
