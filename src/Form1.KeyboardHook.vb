Partial Class Form1
    Inherits System.Windows.Forms.Form

    Public glb_KeyboardHook_enabled As Integer
    Public glb_hooekReading_enabled As Integer
    Public glb_HookCodeStarted As Integer
    Public glb_Hook_Code As String

    Private Delegate Function LowLevelKeyboardProcDelegate(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

End Class
