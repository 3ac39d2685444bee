Imports FenvoVia.My

''' <summary>
''' Checks that a QR image put into the folder named by ZBARCAM_DIR is read through the webcam path,
''' identifies the guest in the Identification reader and is logged as a webcam code.
''' </summary>
Public Class WebcamTests
    <Fact>
    Sub CodeSeenByTheCameraIsReadAsTheGuestsCode()
        Ui.Run(Sub()
                   Dim main = Desk.Open()
                   Stand.EnableThisDevice()
                   Dim reader = Desk.StartFunction(main, "Identification")
                   ' Btn_CamRead is a service control on this tab, so the tab is selected and F12
                   ' pressed before the click.
                   main.TabControl1.SelectedTab = main.TabPage2
                   Desk.Press(main, Keys.F12)
                   Desk.Click(main.Btn_CamRead)

                   Dim badge As New Gma.QrCodeNet.Encoding.Windows.Forms.QrCodeImgControl With {.Size = New Size(200, 200)}
                   badge.Text = "DEMO000001"
                   Dim picture = IO.Path.Combine(IO.Path.GetTempPath(), "fenvovia-camera.png")
                   badge.Image.Save(picture, Imaging.ImageFormat.Png)
                   IO.File.Move(picture, IO.Path.Combine(Environment.GetEnvironmentVariable("ZBARCAM_DIR"), "seen.png"))
                   Scanner.Shows(reader, "Azonosítás / Identification", "Anna Kovacs")
                   Assert.Contains("Érzékelt Webcam QR kód: DEMO000001", main.Pubglb_log)
                   Desk.Press(main, Keys.F12)
               End Sub)
    End Sub
End Class
