Imports FenvoVia.My

''' <summary>
''' Checks the welcome board window. It lists guests from the number in Txt_WelcomeBoard_ListFrom on
''' and advances that number as names are added. It picks up a guest whose Printed time is set later
''' on the server. Starting another function from the main window hides the board and shows the
''' reader.
''' </summary>
Public Class WelcomeBoardTests
    <Fact>
    Sub BoardListsArrivedGuestsAndThoseWhoArriveLater()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   main.Txt_WelcomeBoard_ListFrom.Text = "0"
                   Desk.Click(main.Button7)
                   Dim board = MyProject.Forms.WelcomeBoard
                   Assert.True(Ui.WaitFor(Function() board.Lst_WelcomeList.Items.Count = 1, 5))
                   Assert.Equal("Dora Szabo", board.Lst_WelcomeList.Items(0))
                   ' After listing its one guest, the board moves the start number past it.
                   Assert.Equal("1", main.Txt_WelcomeBoard_ListFrom.Text)

                   ' Setting this guest's Printed time in the server data is all the board needs
                   ' to add them within 15 seconds.
                   Stand.Edit(Sub(data) data.Tables("Participant").Select("Code = 'DEMO000001'")(0)("Printed") = "2026-12-02 10:00:00.000")
                   Assert.True(Ui.WaitFor(Function() board.Lst_WelcomeList.Items.Count = 2, 15))
                   Assert.Equal("Anna Kovacs", board.Lst_WelcomeList.Items(1))
                   Assert.Equal("2", main.Txt_WelcomeBoard_ListFrom.Text)
                   Assert.Equal("2", main.Txt_WelcomeBoard_WelcomeFrom.Text)
                   board.Close()
               End Sub)
    End Sub

    <Fact>
    Sub StartingAnotherFunctionClosesTheBoardAndOpensTheReader()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Desk.StartFunction(main, "Welcome board")
                   Dim board = MyProject.Forms.WelcomeBoard
                   Assert.True(board.Visible)
                   Dim reader = Desk.StartFunction(main, "Badge print")
                   Assert.False(board.Visible)
                   Assert.True(reader.Visible)
                   ' The reader's title joins the device name and the chosen function's name.
                   Assert.Equal("QR Reader - Desk-1  -  Badge print", reader.Text)
               End Sub)
    End Sub
End Class
