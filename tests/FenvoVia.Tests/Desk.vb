Imports FenvoVia.My

''' <summary>The main window as a user at the desk sees it.</summary>
Module Desk
    ''' <summary>Opens the main window as the program does and fills the settings tab as a user would.</summary>
    Function Open() As FenvoVia.Form1
        Stand.ResetData()
        Ui.Messages.Clear()
        Ui.Answer = DialogResult.OK
        Dim main = MyProject.Forms.Form1
        main.Show()
        main.Txt_Webserver_Link.Text = "https://checkin.example"
        main.Txt_ConfID.Text = "1"
        main.Txt_ConfPassw.Text = "demo"
        main.Txt_WinDevName.Text = "Desk-1"
        Return main
    End Function

    ''' <summary>Brings the button's tab to the front and clicks the button.</summary>
    Sub Click(button As Button)
        Dim parent = button.Parent
        While parent IsNot Nothing AndAlso TypeOf parent IsNot TabPage
            parent = parent.Parent
        End While
        If parent IsNot Nothing Then CType(parent.Parent, TabControl).SelectedTab = CType(parent, TabPage)
        Ui.Pump(0.1)
        button.PerformClick()
    End Sub

    ''' <summary>Refreshes the function list and starts the function of that name.</summary>
    Function StartFunction(main As FenvoVia.Form1, name As String) As FenvoVia.QRPrint
        Click(main.Btn_LoadQueriesList)
        main.Cmb_ListOfQueries.SelectedIndex = main.Cmb_ListOfQueries.Items.IndexOf(name)
        Click(main.Btn_StartQueriesFunc)
        Return MyProject.Forms.QRPrint
    End Function
End Module
