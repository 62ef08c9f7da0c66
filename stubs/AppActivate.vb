Imports System.Runtime.InteropServices

' Stand-in for Microsoft.VisualBasic's AppActivate(ProcessId), compiled only off Windows, where
' Mono's does nothing for another process. It brings the process's visible top-level window to the
' front and gives it the focus, through the native stand-in for user32.dll (stubs/user32.c).
Module AppActivateStandIn

    Private Const GW_HWNDNEXT As Integer = 2

    <DllImport("user32.dll")>
    Private Function GetTopWindow(ByVal hWnd As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll")>
    Private Function GetWindow(ByVal hWnd As IntPtr, ByVal uCmd As Integer) As IntPtr
    End Function

    <DllImport("user32.dll")>
    Private Function GetWindowThreadProcessId(ByVal hWnd As IntPtr, ByRef lpdwProcessId As Integer) As Integer
    End Function

    <DllImport("user32.dll")>
    Private Function IsWindowVisible(ByVal hWnd As IntPtr) As Boolean
    End Function

    <DllImport("user32.dll")>
    Private Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean
    End Function

    Public Sub AppActivate(ByVal ProcessId As Integer)
        Dim WindowProcessId As Integer
        Dim hWnd As IntPtr = GetTopWindow(IntPtr.Zero)
        Do Until hWnd = IntPtr.Zero
            GetWindowThreadProcessId(hWnd, WindowProcessId)
            If WindowProcessId = ProcessId And IsWindowVisible(hWnd) Then
                SetForegroundWindow(hWnd)
                Exit Sub
            End If
            hWnd = GetWindow(hWnd, GW_HWNDNEXT)
        Loop
        Throw New ArgumentException("Process '" & ProcessId & "' was not found.")
    End Sub

End Module
