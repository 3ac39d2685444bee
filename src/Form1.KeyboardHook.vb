Imports System.Runtime.InteropServices

Partial Class Form1
    Inherits System.Windows.Forms.Form

    Public glb_KeyboardHook_enabled As Integer
    Public glb_hookReading_enabled As Integer
    Public glb_HookCodeStarted As Integer
    Public glb_Hook_Code As String

    Private Delegate Function LowLevelKeyboardProcDelegate(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    Private Const WH_KEYBOARD_LL As Integer = 13
    Private Const WM_KEYDOWN As Integer = &H100

    Private glb_HookHandle As IntPtr
    Private glb_HookProc As LowLevelKeyboardProcDelegate 'a hook idejére megtartva, hogy a GC ne szedje össze

    <DllImport("user32.dll", SetLastError:=True)>
    Private Shared Function SetWindowsHookEx(idHook As Integer, lpfn As LowLevelKeyboardProcDelegate, hMod As IntPtr, dwThreadId As UInteger) As IntPtr
    End Function

    <DllImport("user32.dll", SetLastError:=True)>
    Private Shared Function UnhookWindowsHookEx(hhk As IntPtr) As Boolean
    End Function

    <DllImport("user32.dll")>
    Private Shared Function CallNextHookEx(hhk As IntPtr, nCode As Integer, wParam As IntPtr, lParam As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll")>
    Private Shared Function GetKeyState(nVirtKey As Integer) As Short
    End Function

    <DllImport("user32.dll")>
    Private Shared Function GetKeyboardState(lpKeyState As Byte()) As Boolean
    End Function

    <DllImport("user32.dll", CharSet:=CharSet.Unicode)>
    Private Shared Function ToUnicode(wVirtKey As UInteger, wScanCode As UInteger, lpKeyState As Byte(), pwszBuff As System.Text.StringBuilder, cchBuff As Integer, wFlags As UInteger) As Integer
    End Function

    <DllImport("kernel32.dll", CharSet:=CharSet.Unicode)>
    Private Shared Function GetModuleHandle(lpModuleName As String) As IntPtr
    End Function

    Private Sub Btn_KeyboardHookON_Click(sender As Object, e As EventArgs) Handles Btn_KeyboardHookON.Click
        'Billentyűzet figyelés a háttérben: a vonalkód olvasó bármelyik ablakba írhat
        glb_HookProc = AddressOf KeyboardHookProc
        glb_HookHandle = SetWindowsHookEx(WH_KEYBOARD_LL, glb_HookProc, GetModuleHandle(Process.GetCurrentProcess().MainModule.ModuleName), 0)
        glb_Hook_Code = ""
        glb_HookCodeStarted = 0
        glb_KeyboardHook_enabled = 1
        glb_hookReading_enabled = 1
        Btn_KeyboardHookON.Enabled = False
        Btn_KeyboardHookOFF.Enabled = True
    End Sub

    Private Sub Btn_KeyboardHookOFF_Click(sender As Object, e As EventArgs) Handles Btn_KeyboardHookOFF.Click
        UnhookWindowsHookEx(glb_HookHandle)
        glb_HookHandle = IntPtr.Zero
        glb_HookProc = Nothing
        glb_KeyboardHook_enabled = 0
        glb_hookReading_enabled = 0
        Tmr_hookNewReadSafety.Enabled = False
        Tmr_hookNewReadSafety2.Enabled = False
        Btn_KeyboardHookON.Enabled = True
        Btn_KeyboardHookOFF.Enabled = False
    End Sub

    ''' <summary>
    ''' Collects the characters of each key-down while reading is on; Enter hands the code to the QR
    ''' reader. Every key goes on to the other programs.
    ''' </summary>
    Private Function KeyboardHookProc(nCode As Integer, wParam As IntPtr, lParam As IntPtr) As IntPtr
        If nCode >= 0 AndAlso wParam.ToInt32() = WM_KEYDOWN AndAlso glb_hookReading_enabled = 1 Then
            Dim vkCode As Integer = Marshal.ReadInt32(lParam)
            If vkCode = Keys.Enter Then
                If glb_HookCodeStarted = 1 Then
                    glb_hookReading_enabled = 0
                    Tmr_hookNewReadSafety2.Enabled = False
                    QRPrint.glb_QRCode = glb_Hook_Code
                    QRPrint.Logolas("Háttér olvasás, érzékelt QR kód: " & glb_Hook_Code)
                    BeginInvoke(New MethodInvoker(AddressOf QRPrint.VanQRkod)) 'a hook eljárás visszatérése után olvas, a Windows eldobja a lassú hookot
                    Tmr_hookNewReadSafety.Enabled = True
                End If
            Else
                Dim allapot(255) As Byte
                GetKeyState(0)
                GetKeyboardState(allapot)
                Dim karakter As New System.Text.StringBuilder(5)
                If ToUnicode(CUInt(vkCode), CUInt(Marshal.ReadInt32(lParam, 4)), allapot, karakter, 5, 0) > 0 Then
                    glb_Hook_Code &= karakter.ToString()
                    glb_HookCodeStarted = 1
                    Tmr_hookNewReadSafety2.Enabled = False 'minden billentyűnél újraindul
                    Tmr_hookNewReadSafety2.Enabled = True
                End If
            End If
        End If
        Return CallNextHookEx(glb_HookHandle, nCode, wParam, lParam)
    End Function

    Private Sub Tmr_hookNewReadSafety_Tick(sender As Object, e As EventArgs) Handles Tmr_hookNewReadSafety.Tick
        'Ha a QR olvasó nem engedte újra az olvasást
        Tmr_hookNewReadSafety.Enabled = False
        If glb_KeyboardHook_enabled = 1 And glb_hookReading_enabled = 0 Then
            glb_Hook_Code = ""
            glb_HookCodeStarted = 0
            glb_hookReading_enabled = 1
        End If
    End Sub

    Private Sub Tmr_hookNewReadSafety2_Tick(sender As Object, e As EventArgs) Handles Tmr_hookNewReadSafety2.Tick
        'Időben be nem fejezett kód eldobása
        Tmr_hookNewReadSafety2.Enabled = False
        glb_Hook_Code = ""
        glb_HookCodeStarted = 0
    End Sub

End Class
