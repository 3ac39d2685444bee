''' <summary>
''' Lets the user edit a comma-separated list of device identifiers in a grid and hand it back to
''' the QRPrint form. On load, GLB_DevicesTExt is split into numbered rows, a reading-block flag is
''' raised on QRPrint, and its timer is restarted. Storing validates and joins the rows, then passes
''' the list and the device QR code to QRPrint before calling VanQRkod. Closing clears the flag and
''' records the form position.
''' </summary>
Public Class Devices

    Public GLB_DevicesTExt As String

    Private Sub Btn_DevicesStore_Click(sender As Object, e As EventArgs) Handles Btn_DevicesStore.Click

        Dim TextEntrys As String = ""
        Dim Ervenyes As Integer = 1

        For i = 0 To DGV1.Rows.Count - 1

            ' Only the blank new row skips the check; its empty entry is cut off after the loop.
            If Not DGV1.Rows(i).IsNewRow Then

                ' An entry shorter than 2 characters or containing a comma would corrupt the
                ' comma-joined list, so one bad row blocks the whole store.
                If DGV1.Rows(i).Cells(1).Value.ToString.Length < 2 Or DGV1.Rows(i).Cells(1).Value.ToString.Contains(",") Then
                    Ervenyes = 0
                End If

            End If

            ' The blank new row is appended as an empty entry, so with rows "AB" and "CD" the text
            ' becomes "AB,CD,,".
            TextEntrys = TextEntrys & DGV1.Rows(i).Cells(1).Value & ","

        Next

        If TextEntrys.Length > 1 Then
            ' Cuts the trailing empty entry and both commas, so "AB,CD,," becomes "AB,CD".
            TextEntrys = TextEntrys.Substring(0, TextEntrys.Length - 2)
        Else
            ' With only the new row the text is ",", which becomes "" and then "---".
            TextEntrys = TextEntrys.Substring(0, TextEntrys.Length - 1)
        End If

        If TextEntrys = "" Then
            TextEntrys = "---"
        End If

        If Ervenyes = 1 Then

            ' Lifts the reading block raised on load, before the result is sent.
            QRPrint.glb_olvTiltasEszkozBeolvMiatt = 0

            TextEntrys = TextEntrys.Replace("#", "")
            QRPrint.Glb_UpdValue4 = TextEntrys
            QRPrint.Glb_UpdValue4_sending = 1
            QRPrint.glb_QRCode = QRPrint.Glb_QRforDevice ' regisztrálja a qr kódot is
            QRPrint.VanQRkod()
        Else
            MsgBox("Minimum 2 karakternek kell lennie és nem tartalmazhat ','-t." & Environment.NewLine & Environment.NewLine & "Devices identification must be 2 letters and does't contain ',' character")
        End If

    End Sub

    Private Sub Devices_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text_devices.Text = GLB_DevicesTExt
        QRPrint.glb_olvTiltasEszkozBeolvMiatt = 1
        QRPrint.Tmr_olvTiltEng.Enabled = False
        QRPrint.Tmr_olvTiltEng.Enabled = True

        DGV1.Rows.Clear()

        ' Comparing a String to Nothing also treats an empty string as equal, so both skip
        ' parsing.
        If GLB_DevicesTExt <> Nothing Then

            If GLB_DevicesTExt.Contains(",") Then

                Dim eszkozok = GLB_DevicesTExt.Split(",")

                For i = 0 To eszkozok.Length - 1
                    ' Single-character or empty pieces are dropped, but kept rows are numbered by
                    ' their split position.
                    If eszkozok(i).Length > 1 Then
                        Dim newRow As Integer = DGV1.Rows.Add()
                        DGV1.Rows(newRow).Cells(0).Value = i + 1
                        DGV1.Rows(newRow).Cells(1).Value = eszkozok(i)
                    End If
                Next

            Else

                If GLB_DevicesTExt.Length > 1 Then
                    DGV1.Rows.Add()
                    DGV1.Rows(0).Cells(0).Value = 1
                    DGV1.Rows(0).Cells(1).Value = GLB_DevicesTExt
                End If
            End If

        End If

    End Sub

    Private Sub DGV1_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGV1.RowsAdded

        ' Numbers the row above the added one with its 1-based position.
        If e.RowIndex > 0 Then
            DGV1.Rows(e.RowIndex - 1).Cells(0).Value = e.RowIndex
        End If

    End Sub

    Private Sub DGV1_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGV1.CellLeave

    End Sub

    Private Sub DGV1_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DGV1.CellValidated

        If e.ColumnIndex = 1 Then


            If DGV1.Rows(e.RowIndex).Cells(1).Value = ("") And Not DGV1.Rows(e.RowIndex).IsNewRow Then

                Exit Sub

            End If

        End If

    End Sub

    Private Sub DGV1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV1.CellContentClick
        Dim Fieldnev = DGV1.Columns(e.ColumnIndex).Name

        If Fieldnev = "DGV1_Btn" And Not DGV1.Rows(e.RowIndex).IsNewRow Then
            DGV1.Rows.Remove(DGV1.Rows(e.RowIndex))
            Exit Sub
        End If

    End Sub

    Private Sub Devices_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        QRPrint.glb_olvTiltasEszkozBeolvMiatt = 0
        QRPrint.GLB_DevicesFormPosition = Me.Location
    End Sub
    
End Class
