Public Class HostesView
    Private Sub HostesView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = My.Settings.HostesViewLocation

        If IsOnScreen(Me) = False Then
            Me.Location = New Point(10, 10)
        End If

        Me.Size = My.Settings.HostesViewSize
    End Sub
    Private Sub HostesView_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        My.Settings.HostesViewLocation = Me.Location
        My.Settings.HostesViewSize = Me.Size
    End Sub

    ''' <summary>
    ''' This method checks whether the top-left or the bottom-right corner of the specified Form lies within a screen available to the system
    ''' </summary>
    ''' <param name="form">The form to be tested for being on screen</param>
    ''' <returns>True if one of these corners lies on screen; false otherwise</returns>
    Public Function IsOnScreen(ByVal form As Form) As Boolean
        Dim screens As Screen() = Screen.AllScreens
        For Each screen As Screen In screens
            If screen.WorkingArea.Contains(form.Left, form.Top) _
            Or screen.WorkingArea.Contains(form.Left + form.Width, form.Top + form.Height) Then
                Return True
            End If
        Next

        Return False
    End Function


    Public Sub StopBeforePrinting()
        MsgBox("Várakozás a nyomtatás jóváhagyására / " +
        "Waiting for the print approval")

    End Sub


End Class
