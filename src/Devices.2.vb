Public Class Devices
    Public GLB_DevicesTExt As String


    Private Sub Devices_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text_devices.Text = GLB_DevicesTExt
    End Sub
End Class
