' Stand-in for the Windows user32 and kernel32 calls that DravoVik makes. Mono has no user32 here,
' so each call does to the Windows Forms window whose handle it gets what Windows would do.
' Delivering hot key presses from the desktop is the host's part: no keys are grabbed here.
Imports System.Collections.Generic
Imports System.Windows.Forms

Public Module User32

    Private ReadOnly registeredHotKeys As New Dictionary(Of String, Integer())

    Private Function FormOf(ByVal hWnd As IntPtr) As Form
        Return TryCast(Control.FromHandle(hWnd), Form)
    End Function

    Public Function IsWindowVisible(ByVal hWnd As IntPtr) As Boolean
        Dim f As Form = FormOf(hWnd)
        Return f IsNot Nothing AndAlso f.Visible
    End Function

    ''' <summary>5 is SW_SHOW. Returns whether the window was visible before.</summary>
    Public Function ShowWindow(ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
        Dim wasVisible As Boolean = IsWindowVisible(hWnd)
        If nCmdShow = 5 AndAlso FormOf(hWnd) IsNot Nothing Then FormOf(hWnd).Show()
        Return wasVisible
    End Function

    Public Function IsIconic(ByVal hWnd As IntPtr) As Boolean
        Dim f As Form = FormOf(hWnd)
        Return f IsNot Nothing AndAlso f.WindowState = FormWindowState.Minimized
    End Function

    ''' <summary>WM_SYSCOMMAND (274) with SC_RESTORE (&amp;HF120) restores the window.</summary>
    Public Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As IntPtr
        Dim f As Form = FormOf(hWnd)
        If f IsNot Nothing AndAlso msg = 274 AndAlso wParam = &HF120 Then f.WindowState = FormWindowState.Normal
        Return IntPtr.Zero
    End Function

    Public Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean
        Dim f As Form = FormOf(hWnd)
        If f Is Nothing Then Return False
        f.BringToFront()
        f.Activate()
        Return True
    End Function

    ''' <summary>
    ''' Records the registration for its window and id. As on Windows, a key and modifiers that are
    ''' already registered are refused (0).
    ''' </summary>
    Public Function RegisterHotKey(ByVal hWnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer
        SyncLock registeredHotKeys
            For Each keyAndModifiers As Integer() In registeredHotKeys.Values
                If keyAndModifiers(0) = vk AndAlso keyAndModifiers(1) = fsModifiers Then Return 0
            Next
            registeredHotKeys(hWnd.ToString() & ":" & id) = New Integer() {vk, fsModifiers}
        End SyncLock
        Return 1
    End Function

    Public Function UnregisterHotKey(ByVal hWnd As IntPtr, ByVal id As Integer) As Integer
        SyncLock registeredHotKeys
            Return If(registeredHotKeys.Remove(hWnd.ToString() & ":" & id), 1, 0)
        End SyncLock
    End Function

End Module

Public Module Kernel32

    Public Function GetTickCount() As Integer
        Return Environment.TickCount
    End Function

End Module
