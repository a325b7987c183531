Imports System.Collections.ObjectModel

Namespace HK

    ''' <summary>
    ''' A system-wide key: the key with its MOD_ modifier flags, and the id it is registered under.
    ''' </summary>
    Public Class HotKey
        Public ReadOnly Name As String
        Public ReadOnly Key As Keys
        Public ReadOnly Modifiers As Integer
        Friend Id As Integer

        Public Sub New(ByVal name As String, ByVal key As Keys, ByVal modifiers As Integer)
            Me.Name = name
            Me.Key = key
            Me.Modifiers = modifiers
        End Sub
    End Class

    Public Class HotKeyPressedEventArgs
        Inherits EventArgs
        Public ReadOnly HotKey As HotKey

        Public Sub New(ByVal hotKey As HotKey)
            Me.HotKey = hotKey
        End Sub
    End Class

    ''' <summary>
    ''' The form's hot keys. Each key added is registered with the system for the form's window
    ''' under an id of its own; Clear unregisters them all.
    ''' </summary>
    Public Class HotKeyCollection
        Inherits Collection(Of HotKey)

        Private ReadOnly owner As HotKeyForm
        Private lastId As Integer

        Friend Sub New(ByVal owner As HotKeyForm)
            Me.owner = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As HotKey)
            lastId = lastId + 1
            item.Id = lastId
            RegisterHotKey(owner.Handle, item.Id, item.Modifiers, item.Key)
            MyBase.InsertItem(index, item)
        End Sub

        Protected Overrides Sub ClearItems()
            For Each item As HotKey In Me
                UnregisterHotKey(owner.Handle, item.Id)
            Next
            MyBase.ClearItems()
        End Sub
    End Class

    ''' <summary>
    ''' A form that turns WM_HOTKEY for its registered keys into HotKeyPressed.
    ''' </summary>
    Public Class HotKeyForm
        Inherits Form

        Private Const WM_HOTKEY As Integer = &H312

        Public ReadOnly HotKeys As HotKeyCollection
        Public Event HotKeyPressed As EventHandler(Of HotKeyPressedEventArgs)

        Public Sub New()
            HotKeys = New HotKeyCollection(Me)
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            If m.Msg = WM_HOTKEY Then
                For Each key As HotKey In HotKeys
                    If key.Id = m.WParam.ToInt32 Then RaiseEvent HotKeyPressed(Me, New HotKeyPressedEventArgs(key))
                Next
            End If
            MyBase.WndProc(m)
        End Sub

        Protected Overrides Sub OnHandleDestroyed(ByVal e As EventArgs)
            HotKeys.Clear()
            MyBase.OnHandleDestroyed(e)
        End Sub
    End Class

End Namespace
