' Captures the primary screen's working area into this form and lets the user mark it up with
' bullets, numbered bubbles, lines, arrows, rectangles, highlights, blackouts and zoom, then copy
' it to the clipboard or save it as PNG. A capture starts from the global hot key, the tray icon
' or the Capture menu item. CaptureScreen hides the form and copies the screen into originalBMP,
' ClearImage makes myBMP a working copy, and RestoreAndActivate brings the form back over it. A
' key or menu item picks a tool into cAction. Mouse down, move and up on bGround record points,
' bGround_Paint draws a live preview, and the Add and fill methods draw the final shape into myBMP
' and call UpdateBuffer to store a snapshot. Colours, the hot key, bullet images and sounds are
' kept under a registry key in HKEY_LOCAL_MACHINE, and BuildForEval limits several features while
' no valid serial number is stored.
Imports System.Windows.Forms
Imports System.Threading.Thread
Imports Microsoft.Win32.Registry
Imports System.IO

''' <summary>
''' The form takes its hot key support from HotKeyForm. It uses that base's HotKeys list and
''' HotKeyPressed event, and keeps the window handle in MainFormHandle.
''' </summary>
Public Class Form1
    Inherits DravoVik.HK.HotKeyForm 'Form

    ' Modifiers:
    Private Const MOD_ALT As Integer = &H1
    ''' <summary>
    ''' MOD_ALT, MOD_CONTROL, MOD_SHIFT and MOD_WIN are each a different single bit. DoHotKey can
    ''' therefore add them together and get the same value as a bitwise Or: Alt plus Control gives 1
    ''' + 2 = 3.
    ''' </summary>
    Private Const MOD_CONTROL As Integer = &H2
    Private Const MOD_SHIFT As Integer = &H4
    Private Const MOD_WIN As Integer = &H8


    '---------------------------------------
    ' Register function
    '
    Private Declare Function RegisterHotKey Lib "user32" ( _
        ByVal hwnd As IntPtr, _
        ByVal id As Int32, _
        ByVal fsModifiers As Int32, _
        ByVal vk As Int32) As Int32

    '---------------------------------------
    ' Unregister function
    '
    Private Declare Function UnregisterHotKey Lib "user32" ( _
        ByVal hwnd As IntPtr, _
        ByVal id As Int32) As Int32

    '---------------------------------------
    ' AddAtom function
    '
    Private Declare Function GlobalAddAtom Lib "kernel32" Alias _
        "GlobalAddAtomA" ( _
        ByVal lpString As String) As Short

    '---------------------------------------
    ' DeleteAtom function
    '
    Private Declare Function GlobalDeleteAtom Lib "kernel32" ( _
        ByVal nAtom As Short) As Short

    ''' <summary>
    ''' Holds the global atom that also serves as the registered hotkey's id. It is zero while
    ''' nothing is registered, and UnregisterGlobalHotKey tests that zero before it releases
    ''' anything.
    ''' </summary>
    Private hotkeyID As IntPtr

    ''' <summary>
    ''' The Shift-snapped point. bGround_MouseMove updates it, bGround_MouseDown places a Shift
    ''' bullet there, and bGround_Paint draws the Shift bullet preview there.
    ''' </summary>
    Public OrthoPt As New System.Drawing.Point


    ' This method will attempt to register the global hot key
    ' specified by Key and Modifiers.
    '
    Public Sub RegisterGlobalHotKey(ByVal hotkey As System.Windows.Forms.Keys, ByVal modifiers As Integer)
        ' Two failures are turned into exceptions that carry the Win32 error code: a zero atom and
        ' a zero result from RegisterHotKey. Any exception then goes through the cleanup in the
        ' Catch.
        Try
            'Create unique ID
            Dim strAtomName As String
            ' The atom's number, not its text, becomes the hotkey id. The name only has to ask
            ' GlobalAddAtom for an entry.
            strAtomName = "DravoVik_" & GetTickCount.ToString()
            Dim atomID As IntPtr
            atomID = GlobalAddAtom(strAtomName)
            If (atomID.Equals(IntPtr.Zero)) Then
                Throw New System.Exception("Unable to generate unique hotkey ID. " _
                & "Error code: " & System.Runtime.InteropServices.Marshal.GetLastWin32Error.ToString)
            End If
            ' The atom is the hotkey's id, so UnregisterGlobalHotKey can release both.
            hotkeyID = atomID
            Dim result As Int16
            ' Map specified hotkey to ID
            result = RegisterHotKey(MainFormHandle, hotkeyID.ToInt32, modifiers, hotkey)
            ' RegisterHotKey returns zero when the combination cannot be registered, for example
            ' when another window already holds it. By then hotkeyID is set, so the cleanup below
            ' also deletes the atom.
            If (result = 0) Then _
                Throw New System.Exception("Unable to register hotkey. " _
                & "Error code: " & System.Runtime.InteropServices.Marshal.GetLastWin32Error.ToString)
        Catch ex As Exception
            ' Cleanup, since something went wrong, then the caller learns of it.
            UnregisterGlobalHotKey()
            ' A bare Throw passes the original exception on to the caller after the cleanup, with
            ' its stack unchanged.
            Throw
        End Try

    End Sub

    ' This method will unregister a global hot key
    ' if it was registered successfully.
    '
    Public Sub UnregisterGlobalHotKey()


        ' Setting hotkeyID back to zero at the end makes a second call do nothing. FormClosed and
        ' the error path in RegisterGlobalHotKey can both reach here without releasing anything
        ' twice.
        If Not hotkeyID = IntPtr.Zero Then

            ' The hotkey is released before its atom is deleted, because the id passed to
            ' UnregisterHotKey is that atom's number.
            UnregisterHotKey(MainFormHandle, CInt(hotkeyID))
            GlobalDeleteAtom(CShort(hotkeyID))
            hotkeyID = IntPtr.Zero
        End If
    End Sub

    ''' <summary>
    ''' On close the global hot key and its atom are released, and hotKey_Pressed is detached from
    ''' HotKeyPressed.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        UnregisterGlobalHotKey()
        RemoveHandler HotKeyPressed, AddressOf hotKey_Pressed
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    Public Sub RestoreAndActivate()

        ' The form's inside is sized to the primary screen's working area on every activation. A
        ' changed resolution is therefore picked up without a restart.
        Me.Left = 0
        Me.Top = 0
        Me.ClientSize = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size

        ' Each step runs only when it is needed. ShowWindow runs only if the window is not
        ' visible, and the message goes only to a minimized window. A visible, normal form just
        ' gets SetForegroundWindow.
        If Not IsWindowVisible(Me.Handle) Then
            ShowWindow(Me.Handle, 5)
        End If
        If IsIconic(Me.Handle) Then
            SendMessage(Me.Handle, 274, &HF120, IntPtr.Zero)
        End If
        SetForegroundWindow(Me.Handle)

    End Sub

    '-----------------------------------------------
    ' Handler invoked when the global hot key is pressed
    '
    Private Sub hotKey_Pressed(ByVal sender As Object, ByVal e As DravoVik.HK.HotKeyPressedEventArgs)

        ' The capture has to come first. CaptureScreen hides the form so the form is not in the
        ' copy, and RestoreAndActivate then shows the form again over the new picture.
        CaptureScreen()
        RestoreAndActivate()

    End Sub

    ''' <summary>
    ''' Startup runs in this order: the registry key, the cursors, the licence or trial check, the
    ''' hot key, the topmost setting, the sound device, the settings and the first bullet, the
    ''' sizing, and finally a queued hide.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim regSoftware As Microsoft.Win32.RegistryKey

        ' CreateSubKey opens the key if it already exists and creates it otherwise. regSFoo keeps
        ' the program's key open for the Installed read below.
        regSoftware = My.Computer.Registry.LocalMachine.CreateSubKey("Software")
        regSFoo = regSoftware.CreateSubKey("DravoVik")
        Dim MyTmpStrArr() As String
        ' The executable's path is split on "\" so that its last part can be swapped for a cursor
        ' file name lying beside the executable. For example, C:\App\DravoVik.exe becomes
        ' C:\App\cross_r.cur.
        MyTmpStrArr = Application.ExecutablePath.Split("\")


        MyTmpStrArr(UBound(MyTmpStrArr)) = "cross_r.cur"
        Dim finfo As New System.IO.FileInfo(Strings.Join(MyTmpStrArr, "\"))

        ' A cross_r.cur file beside the executable becomes myCursor, the cursor the drawing tools
        ' use. Without that file the system cross is used.
        If finfo.Exists Then
            myCursor = New System.Windows.Forms.Cursor(Strings.Join(MyTmpStrArr, "\"))
        Else
            myCursor = Cursors.Cross
        End If

        MyTmpStrArr(UBound(MyTmpStrArr)) = "blank.cur"
        finfo = New System.IO.FileInfo(Strings.Join(MyTmpStrArr, "\"))

        ' A blank.cur file becomes myBlankCursor. This cursor is shown while bGround_Paint draws
        ' the bullet preview at the pointer. Without the file it also falls back to the system
        ' cross.
        If finfo.Exists Then
            myBlankCursor = New System.Windows.Forms.Cursor(String.Join("\", MyTmpStrArr))
        Else
            myBlankCursor = Cursors.Cross
        End If

        ' Only an invalid serial number leads into the trial branch. A valid one skips the date
        ' check entirely.
        If VerifySerialNumber() = False Then
            EnterSerialNumber.Visible = True
            Dim RegistrationDate As String

            ' The first unlicensed start stores Now() as text under Installed. Later starts read
            ' that text back and parse it with Convert.ToDateTime.
            RegistrationDate = regSFoo.GetValue("Installed", "")
            If RegistrationDate = "" Then
                RegistrationDate = Now()

                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik", "Installed", RegistrationDate)
            End If

            ' For example, an Installed date 31 days ago gives more than TimeSpan.FromDays(30), so
            ' the expiry path runs. A date 10 days ago shows the trial message instead.
            If DateTime.Now.Subtract(Convert.ToDateTime(RegistrationDate)) > TimeSpan.FromDays(30) Then
                MsgBox("Your trial period has expired." + Chr(13) + "Please purchase a license of DravoVik at" + Chr(13) + Chr(13) + "www.product-site.example", MsgBoxStyle.Critical, "DravoVik")
                ' After the trial ends, the user gets one chance to enter a number. If
                ' VerifySerialNumber still fails, the process stops with End.
                GetSerialNum()
                If VerifySerialNumber() = False Then
                    ' Take the icon out of the tray first, so no finalizer has to do it after the end.
                    NotifyIcon1.Visible = False
                    End
                End If


            Else
                MsgBox("This is a trial version of DravoVik." + Chr(13) + "To purchase a license of DravoVik, visit" + Chr(13) + Chr(13) + "www.product-site.example", MsgBoxStyle.Critical, "DravoVik")
                ' In evaluation mode F2 to F10, Up and Down are ignored. Only bullet 0 plays a
                ' sound, and bGround_Paint draws the product logo in the lower right corner.
                BuildForEval = True
            End If

        Else
            ' With a valid serial the Enter Serial Number item is hidden and every feature is
            ' available.
            EnterSerialNumber.Visible = False
            BuildForEval = False

        End If
        Try

            AddHandler HotKeyPressed, AddressOf hotKey_Pressed
        Catch
        End Try

        ' RegisterGlobalHotKey and UnregisterGlobalHotKey pass MainFormHandle to the Win32 calls,
        ' so it is set from this form's handle before DoHotKey runs.
        MainFormHandle = Me.Handle
        DoHotKey()
        Dim tmp As String
        ' A missing UseTopMost value is written as "False" and used as False. Otherwise the stored
        ' text goes through CBool, which throws on text that is neither a boolean word nor a
        ' number.
        tmp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik", "UseTopMost", "")
        If tmp = "" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik", "UseTopMost", "False")
            scrFooModule.UseTopMost = False
        Else
            scrFooModule.UseTopMost = CBool(tmp)
        End If
        Me.TopMost = scrFooModule.UseTopMost

        ' SetSound creates each SecondaryBuffer on _dev, so the DirectSound device is created
        ' during Load and bound to this window at Priority level.
        _dev = New Microsoft.DirectX.DirectSound.Device
        _dev.SetCooperativeLevel(Me.Handle, Microsoft.DirectX.DirectSound.CooperativeLevel.Priority)

        LoadSettings()
        ' Bullet index 0 is chosen first. GetCurBullet then returns bullet A, or the image file
        ' set for slot 0 if that file exists.
        CurCursor = 0
        ' bGround_Paint draws BulletBmp in bullet mode, where cAction starts.
        BulletBmp = GetCurBullet()
        ' The form and bGround cover the working area, which is the same size CaptureScreen
        ' copies. The drawing methods use mouse positions on bGround directly as pixel positions
        ' in myBMP.
        Me.Left = 0
        Me.Top = 0
        Me.Width = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width
        Me.Height = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height
        bGround.Left = 0
        bGround.Top = 0
        bGround.Width = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width
        bGround.Height = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height
        Me.ShowInTaskbar = False
        ' The hide is queued, because the form is shown only after Load has run. It is hidden in
        ' the normal state: a minimized window is restored when a closing dialog activates it.
        Me.WindowState = FormWindowState.Normal
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Hide))

    End Sub


    ''' <summary>
    ''' Builds the global hot key from registry values. Nothing is added unless USE_HK is true.
    ''' Shift defaults to off, while Alt and Control default to on, so the default combination is
    ''' Ctrl+Alt+F.
    ''' </summary>
    Private Sub DoHotKey()
        hotKey = "F"
        If CBool(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik", "USE_HK", "False")) Then

            If CBool(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik", "HK_SHIFT", "False")) Then
                ' The flags are added onto the current value of myModifier. With the defaults Alt
                ' and Control give 1 + 2 = 3, and with Shift also on the value is 7.
                myModifier = myModifier + MOD_SHIFT
            End If
            If CBool(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik", "HK_ALT", "True")) Then
                myModifier = myModifier + MOD_ALT
            End If
            If CBool(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik", "HK_CONTROL", "True")) Then
                myModifier = myModifier + MOD_CONTROL
            End If
            ' HK_KEY holds a Keys member name such as "F". Enum.Parse below throws
            ' ArgumentException for a name that Keys does not contain.
            hotKey = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik", "HK_KEY", "F")
            ' A key with no modifier at all is not added as a hot key.
            If myModifier > 0 Then
                Dim key As New DravoVik.HK.HotKey("My Hotkey", CType([Enum].Parse(GetType(Keys), hotKey), Keys), myModifier)
                HotKeys.Add(key)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks the serial number stored in the registry. It must be five hyphen-separated groups. In
    ''' each group the sum of the first three digits, taken Mod (group index + 3), must be nonzero
    ''' and equal to the fourth digit.
    ''' </summary>
    Function VerifySerialNumber() As Boolean
        Dim i As Integer
        Dim tmp As String
        Dim val As Integer

        tmp = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik", "SerialNumber", "")

        ' An empty or missing value is replaced by a placeholder of zeros and counts as invalid. A
        ' blank entry from GetSerialNum ends up here.
        If tmp = "" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik", "SerialNumber", "0000-0000-0000-0000-0000")
            Return False
        End If
        If tmp.Contains("-") = False Then
            Return False
        End If
        Dim MyTmpStrArr() As String
        MyTmpStrArr = tmp.Split("-")
        If MyTmpStrArr.Length <> 5 Then
            Return False
        End If
        For i = 0 To 4
            ' For example, the group "1111" in position 0 gives (1 + 1 + 1) Mod 3 = 0 and is
            ' rejected, so the InputBox default never passes. A group shorter than four
            ' characters, or one with a non-digit, makes Substring or CInt throw instead of
            ' returning False.
            val = (CInt(MyTmpStrArr(i).Substring(0, 1)) + CInt(MyTmpStrArr(i).Substring(1, 1)) + CInt(MyTmpStrArr(i).Substring(2, 1))) Mod (i + 3)
            If val = 0 Then
                Return False
            End If
            ' The fourth digit may not be zero. Because val was already found to be nonzero, a
            ' zero here could never match anyway.
            If CInt(MyTmpStrArr(i).Substring(3, 1)) = 0 Then
                Return False
            End If
            If val <> CInt(MyTmpStrArr(i).Substring(3, 1)) Then
                Return False

            End If
        Next

        Return True

    End Function



    ''' <summary>
    ''' Does the same as the hot key: a fresh capture, then the form is shown over it.
    ''' </summary>
    Private Sub CaptureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaptureToolStripMenuItem.Click

        CaptureScreen()
        RestoreAndActivate()
    End Sub

    Private Sub HideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideToolStripMenuItem.Click
        ' Minimizing while ShowInTaskbar stays False leaves the form reachable only through the
        ' tray icon or the hot key.
        Me.WindowState = FormWindowState.Minimized

        Me.ShowInTaskbar = False

    End Sub


    ''' <summary>
    ''' KeyDown handles Ctrl+C, the snapshot history on Up and Down, and the sounds on F1 to F10.
    ''' Every other letter and digit is handled by HandleKeyPress through KeyPress.
    ''' </summary>
    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Dim tmpBmp As Bitmap
        Dim tmpRect As Rectangle
        Select Case e.KeyCode
            Case Keys.C

                If e.Control Then

                    ' Only the zoom rectangle is copied: the whole picture after ClearImage, or
                    ' only the enlarged area after ZoomRectangle. The full-size copy is disposed
                    ' once the crop exists.
                    tmpBmp = New Bitmap(bGround.Image)
                    tmpRect = New Rectangle(ZoomPt.X, ZoomPt.Y, ZoomWidth, ZoomHeight)

                    Dim fullBmp As Bitmap = tmpBmp
                    tmpBmp = tmpBmp.Clone(tmpRect, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
                    fullBmp.Dispose()
                    System.Windows.Forms.Clipboard.SetImage(tmpBmp)

                End If

            Case Keys.Up

                ' UpdateBuffer stores snapshots under keys 1 to Count and sets CurImg to the
                ' newest one. Up therefore stops at the first snapshot and Down at the last.
                If Not BuildForEval Then
                    If CurImg > 1 Then
                        CurImg = CurImg - 1
                        bGround.Image = CType(SavedImages(CurImg), Image)
                        ' The box shows the stored snapshot, but myBMP becomes a clone of it.
                        ' Drawing that follows then changes the clone, and the history entry stays
                        ' as it was.
                        myBMP = SavedImages(CurImg).clone
                        Me.Invalidate()
                    End If
                End If

            Case Keys.Down
                If Not BuildForEval Then
                    If CurImg < SavedImages.Count Then
                        CurImg = CurImg + 1
                        bGround.Image = CType(SavedImages(CurImg), Image)
                        myBMP = SavedImages(CurImg).clone

                        Me.Invalidate()
                    End If
                End If

            ' F1 plays clip 0 in every build. F2 to F10 play clips 1 to 9 only in a licensed
            ' build, so F5, for example, plays soundBuffers(4).
            Case Keys.F1
                PlaySound(0)

            Case Keys.F2
                If Not BuildForEval Then
                    PlaySound(1)
                End If
            Case Keys.F3
                If Not BuildForEval Then
                    PlaySound(2)
                End If
            Case Keys.F4
                If Not BuildForEval Then
                    PlaySound(3)
                End If
            Case Keys.F5
                If Not BuildForEval Then
                    PlaySound(4)
                End If
            Case Keys.F6
                If Not BuildForEval Then
                    PlaySound(5)
                End If
            Case Keys.F7
                If Not BuildForEval Then
                    PlaySound(6)
                End If
            Case Keys.F8
                If Not BuildForEval Then
                    PlaySound(7)
                End If
            Case Keys.F9
                If Not BuildForEval Then
                    PlaySound(8)
                End If
            Case Keys.F10
                If Not BuildForEval Then
                    PlaySound(9)
                End If

        End Select
    End Sub


    Public Sub PlaySound(ByVal BuffID As Integer)

        ' A slot that has no loaded buffer is skipped without a sound.
        If soundBuffers(BuffID) Is Nothing Then

            Exit Sub

        End If
        ' Buffers larger than 8,000,000 bytes are not played. Clip 10 plays instead, and also
        ' plays when Play fails, where index 10 holds a buffer; an empty one is skipped as above.
        If soundBuffers(BuffID).Caps.BufferBytes <= 8000000 Then

            soundBuffers(BuffID).SetCurrentPosition(1)
            Try
                soundBuffers(BuffID).Play(0, 0)
            Catch

                If soundBuffers(10) IsNot Nothing Then soundBuffers(10).Play(0, 0)
            End Try
        Else
            If soundBuffers(10) IsNot Nothing Then soundBuffers(10).Play(0, 0)
        End If
    End Sub

    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
    End Sub

    Public Sub ClearLineWeights()



    End Sub

    ''' <summary>
    ''' Stamps the current bullet image into myBMP centred on the given point, stores a snapshot and
    ''' repaints at once. If sounds are turned on it then plays the bullet's clip.
    ''' </summary>
    Public Sub AddBullet(ByVal xCen As Integer, ByVal yCen As Integer)

        Dim g As Graphics
        Dim BmpPt As PointF

        g = Graphics.FromImage(myBMP)
        ' The image's top-left corner is half its size up and left of the centre. For example, a
        ' 32x32 bullet at (200,150) is drawn from (184,134).
        BmpPt = New PointF(xCen - BulletBmp.Width / 2, yCen - BulletBmp.Height / 2)
        g.CompositingMode = Drawing2D.CompositingMode.SourceOver
        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality

        g.DrawImageUnscaled(BulletBmp, New Point(BmpPt.X, BmpPt.Y))
        g.Dispose()

        ' Refresh paints at once, so the stamp is visible before the sound below starts.
        bGround.Image = myBMP
        UpdateBuffer()
        Me.Invalidate()
        Me.Refresh()

        ' Clip CurCursor goes with bullet CurCursor. In evaluation mode only bullet 0 plays its
        ' clip.
        If PlaySoundWithBullet Then
            If BuildForEval = False Then
                PlaySound(CurCursor)
            Else
                If CurCursor = 0 Then
                    PlaySound(CurCursor)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Draws a 30-pixel black circle around the point with the running BulletNumber inside it, then
    ''' increments the number. The N key restarts numbering at 1.
    ''' </summary>
    Public Sub AddNumberBubble(ByVal xCen As Integer, ByVal yCen As Integer)

        Dim g As Graphics

        g = Graphics.FromImage(myBMP)
        Dim p As New Pen(Color.Black, 3)

        ' For a click at (200,150) the circle's bounding box is (185,135) with a size of 30x30,
        ' and the number's text starts at (190,143).
        g.DrawEllipse(p, xCen - 15, yCen - 15, 30, 30)
        g.DrawString(BulletNumber.ToString, New Font("Arial", 10, FontStyle.Regular), Brushes.Black, xCen - 10, yCen - 7)
        g.Dispose()
        p.Dispose()
        BulletNumber = BulletNumber + 1
        UpdateBuffer()
        Me.Invalidate()
        Me.Refresh()

    End Sub
    ''' <summary>
    ''' When SaveImgsToMemory is on, a copy of myBMP is appended under the key Count+1, and CurImg
    ''' points at it. A new snapshot always goes to the end, even after Up has moved back in the
    ''' history.
    ''' </summary>
    Sub UpdateBuffer()
        If SaveImgsToMemory Then
            Dim tmpBMP As New Bitmap(myBMP)

            SavedImages.Add(tmpBMP, (SavedImages.Count + 1).ToString)
            CurImg = SavedImages.Count


        End If

    End Sub
    Public Sub AddVLine()


        Dim g As Graphics
        g = Graphics.FromImage(myBMP)
        Dim myColor As Color = Color.FromArgb(VLineColor)
        Dim myPen As New Pen(myColor, LineWeight)


        ' The line keeps the x of the press and runs only from the press's y to the release's y,
        ' so it is vertical whatever the drag's direction.
        g.DrawLine(myPen, mDownLoc.X, mDownLoc.Y, mDownLoc.X, mUpLoc.Y)
        g.Dispose()
        myPen.Dispose()


        ' The box is pointed at myBMP again, because after Up or Down it may still show a stored
        ' snapshot.
        bGround.Image = myBMP
        Me.Invalidate()

        UpdateBuffer()

    End Sub
    Public Sub AddHLine()


        Dim g As Graphics
        g = Graphics.FromImage(myBMP)
        Dim myColor As Color = Color.FromArgb(HLineColor)
        Dim myPen As New Pen(myColor, LineWeight)


        ' The horizontal counterpart: y stays at the press and x runs from the press to the
        ' release.
        g.DrawLine(myPen, mDownLoc.X, mDownLoc.Y, mUpLoc.X, mDownLoc.Y)
        g.Dispose()
        myPen.Dispose()


        bGround.Image = myBMP
        Me.Invalidate()

        UpdateBuffer()

    End Sub
    Public Sub AddLine()


        Dim g As Graphics
        g = Graphics.FromImage(myBMP)
        Dim myColor As Color = Color.FromArgb(LineColor)
        Dim myPen As New Pen(myColor, LineWeight)


        ' A free line from the press point to the release point, already snapped by Shift in
        ' bGround_MouseUp.
        g.DrawLine(myPen, mDownLoc.X, mDownLoc.Y, mUpLoc.X, mUpLoc.Y)
        g.Dispose()
        myPen.Dispose()


        bGround.Image = myBMP
        Me.Invalidate()

        UpdateBuffer()

    End Sub

    ''' <summary>
    ''' Draws the shaft from the press point to the release point, then a two-stroke head at the
    ''' release end. The head is built from two points 15 pixels away.
    ''' </summary>
    Public Sub AddArrow()


        Dim g As Graphics
        g = Graphics.FromImage(myBMP)
        Dim myColor As Color = Color.FromArgb(LineColor)
        Dim myPen As New Pen(myColor, LineWeight)

        Dim p1 As PointF

        Dim uLoc As PointF

        g.DrawLine(myPen, mDownLoc.X, mDownLoc.Y, mUpLoc.X, mUpLoc.Y)
        uLoc = mUpLoc

        ' The shaft's angle comes from AngleInXAxis. Each head point is PolarPoint from the tip at
        ' that angle plus DTR(225) or DTR(-225).
        Dim myAngle As Double = AngleInXAxis(mDownLoc.X, mDownLoc.Y, mUpLoc.X, mUpLoc.Y)


        p1 = PolarPoint(uLoc, 15, myAngle + DTR(225))
        Dim myPoints(2) As Point    ' An array of 3 points that we use to draw the lines
        myPoints(0).X = p1.X
        myPoints(0).Y = p1.Y

        p1 = PolarPoint(uLoc, 15, myAngle + DTR(-225))
        ' The head polyline runs from the first side point through the tip to the second side
        ' point, which draws both strokes with one DrawLines call.
        myPoints(1).X = mUpLoc.X
        myPoints(1).Y = mUpLoc.Y
        myPoints(2).X = p1.X
        myPoints(2).Y = p1.Y


        g.DrawLines(myPen, myPoints)
        g.Dispose()
        myPen.Dispose()

        bGround.Image = myBMP
        Me.Invalidate()

        UpdateBuffer()
    End Sub

    Public Sub Highlight()

        Dim g As Graphics
        g = Graphics.FromImage(myBMP)
        Dim myColor As Color = Color.FromArgb(HighlightColor)
        Dim myPen As New Pen(myColor, highlightWeight)

        ' The highlight bar spans the full width of originalBMP at the release's y, whatever the
        ' horizontal drag. It uses highlightWeight, not LineWeight.
        g.DrawLine(myPen, 0, mUpLoc.Y, originalBMP.Width, mUpLoc.Y)
        g.Dispose()
        myPen.Dispose()


        bGround.Image = myBMP
        Me.Invalidate()
        UpdateBuffer()


    End Sub

    Public Sub AddRectangle()


        Dim g As Graphics

        g = Graphics.FromImage(myBMP)
        Dim myColor As Color = Color.FromArgb(RecColor)
        Dim myPen As New Pen(myColor, LineWeight)
        Dim x1 As Integer, y1 As Integer

        ' x1 and y1 pick the smaller coordinate, and Math.Abs gives a positive size. A drag from
        ' (300,200) to (100,250) therefore draws at (100,200) with a size of 200x50.
        x1 = IIf(mDownLoc.X < mUpLoc.X, mDownLoc.X, mUpLoc.X)
        y1 = IIf(mDownLoc.Y < mUpLoc.Y, mDownLoc.Y, mUpLoc.Y)
        g.DrawRectangle(myPen, x1, y1, Math.Abs(mDownLoc.X - mUpLoc.X), Math.Abs(mDownLoc.Y - mUpLoc.Y))
        g.Dispose()
        myPen.Dispose()

        bGround.Image = myBMP
        Me.Invalidate()

        UpdateBuffer()


    End Sub

    Public Sub AddFilledRectangle()


        Dim g As Graphics

        g = Graphics.FromImage(myBMP)
        Dim myColor As Color = Color.FromArgb(RecColor)
        Dim myBrush As Brush
        Dim myPen As New Pen(myColor, LineWeight)
        Dim x1 As Integer, y1 As Integer

        x1 = IIf(mDownLoc.X < mUpLoc.X, mDownLoc.X, mUpLoc.X)
        y1 = IIf(mDownLoc.Y < mUpLoc.Y, mDownLoc.Y, mUpLoc.Y)
        ' The fill is always green. RecColor and LineWeight apply only to the outline, which is
        ' drawn over the fill afterwards.
        myBrush = Brushes.Green
        g.FillRectangle(myBrush, x1, y1, Math.Abs(mDownLoc.X - mUpLoc.X), Math.Abs(mDownLoc.Y - mUpLoc.Y))
        g.DrawRectangle(myPen, x1, y1, Math.Abs(mDownLoc.X - mUpLoc.X), Math.Abs(mDownLoc.Y - mUpLoc.Y))
        g.Dispose()
        myPen.Dispose()

        bGround.Image = myBMP
        Me.Invalidate()

        UpdateBuffer()


    End Sub


    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
    End Sub

    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp

    End Sub

    ''' <summary>
    ''' Maps letter and digit keys to tools and actions. Most tool keys set cAction, choose the
    ''' cursor and point bGround back at myBMP, so a snapshot shown with Up or Down is replaced by
    ''' the working picture.
    ''' </summary>
    Public Sub HandleKeyPress(ByVal e As KeyPressEventArgs)
        Select Case e.KeyChar
            Case ("c"c), ("C"c)

                ' With Ctrl held, C is left alone here so Form1_KeyDown can copy the picture.
                If My.Computer.Keyboard.CtrlKeyDown Then

                Else
                    ' Plain C drops any slide, rebuilds myBMP from the capture and, when a slide
                    ' was showing, returns to bullet mode.
                    pointScreen = Nothing
                    bGround.Image = myBMP
                    ClearImage()
                    If cAction = currentAction.ShowImage Then
                        bGround.Cursor = myBlankCursor
                        cAction = currentAction.Bullet
                    End If

                End If


            Case ("z"c), ("Z"c)
                cAction = currentAction.Zoom
                bGround.Cursor = myCursor


                bGround.Image = myBMP


            Case ("x"c) 'cancel out



            Case ("u"c), ("U"c)

                ' When bullet mode is already on, U steps to the next of the ten bullets and wraps
                ' around, so bullet 9 goes to bullet 0. From any other mode it only switches to
                ' bullet mode with the current bullet.
                If cAction = currentAction.Bullet Then
                    CurCursor = CurCursor + 1
                    If CurCursor > 9 Then
                        CurCursor = 0
                    End If
                    bGround.Cursor = myBlankCursor
                End If
                ' The pointer is hidden because bGround_Paint draws the bullet image itself at the
                ' pointer.
                bGround.Cursor = myBlankCursor
                cAction = currentAction.Bullet

                BulletBmp = GetCurBullet()
                bGround.Image = myBMP


            ' P enters slide mode with no slide loaded, so bGround_Paint draws nothing over the
            ' picture until a digit picks a slide.
            Case ("p"c)


                cAction = currentAction.ShowImage

                pointScreen = Nothing

            Case ("1"c)
                ' A digit does one of two jobs depending on the mode. In slide mode it loads
                ' Slides(digit - 1), with 0 meaning Slides(9). In any other mode it picks bullet
                ' digit - 1 and switches to bullet mode.
                If cAction = currentAction.ShowImage Then
                    pointScreen = Nothing

                    If Slides(0) <> "" Then
                        Try

                            ' A file that cannot be loaded leaves pointScreen as Nothing and shows
                            ' myBMP. bGround_Paint then centres whatever slide did load over the
                            ' box.
                            pointScreen = New Bitmap(Slides(0))

                        Catch
                            bGround.Image = myBMP
                        End Try

                        cAction = currentAction.ShowImage
                    End If
                Else
                    bGround.Image = myBMP
                    CurCursor = 0
                    ' SetCursor turns the chosen bullet into myCursor2. For digit keys the pointer
                    ' itself shows the bullet, unlike U, which hides the pointer.
                    SetCursor()
                    bGround.Cursor = myCursor2
                    cAction = currentAction.Bullet
                    BulletBmp = GetCurBullet()

                End If

            Case ("2"c)
                If cAction = currentAction.ShowImage Then
                    pointScreen = Nothing

                    If Slides(1) <> "" Then
                        Try

                            pointScreen = New Bitmap(Slides(1))

                        Catch
                            bGround.Image = myBMP
                        End Try

                        cAction = currentAction.ShowImage
                    Else
                        bGround.Image = myBMP
                    End If
                Else
                    bGround.Image = myBMP
                    CurCursor = 1
                    SetCursor()
                    bGround.Cursor = myCursor2
                    cAction = currentAction.Bullet
                    BulletBmp = GetCurBullet()

                End If
            Case ("3"c)

                If cAction = currentAction.ShowImage Then
                    pointScreen = Nothing

                    If Slides(2) <> "" Then
                        Try

                            pointScreen = New Bitmap(Slides(2))

                        Catch
                            bGround.Image = myBMP
                        End Try

                        cAction = currentAction.ShowImage
                    Else
                        bGround.Image = myBMP
                    End If
                Else
                    bGround.Image = myBMP
                    CurCursor = 2
                    SetCursor()
                    bGround.Cursor = myCursor2
                    cAction = currentAction.Bullet
                    BulletBmp = GetCurBullet()

                End If
            Case ("4"c)
                If cAction = currentAction.ShowImage Then
                    pointScreen = Nothing

                    If Slides(3) <> "" Then
                        Try

                            pointScreen = New Bitmap(Slides(3))

                        Catch
                            bGround.Image = myBMP
                        End Try

                        cAction = currentAction.ShowImage
                    Else
                        bGround.Image = myBMP
                    End If
                Else
                    bGround.Image = myBMP
                    CurCursor = 3
                    SetCursor()
                    bGround.Cursor = myCursor2
                    cAction = currentAction.Bullet
                    BulletBmp = GetCurBullet()

                End If
            Case ("5"c)
                If cAction = currentAction.ShowImage Then
                    pointScreen = Nothing

                    If Slides(4) <> "" Then
                        Try
                            pointScreen = New Bitmap(Slides(4))
                        Catch
                            bGround.Image = myBMP
                        End Try


                        cAction = currentAction.ShowImage
                    Else
                        bGround.Image = myBMP
                    End If
                Else
                    bGround.Image = myBMP
                    CurCursor = 4
                    SetCursor()
                    bGround.Cursor = myCursor2
                    cAction = currentAction.Bullet
                    BulletBmp = GetCurBullet()
                End If
            Case ("6"c)

                If cAction = currentAction.ShowImage Then
                    pointScreen = Nothing

                    If Slides(5) <> "" Then
                        Try

                            pointScreen = New Bitmap(Slides(5))

                        Catch
                            bGround.Image = myBMP
                        End Try

                        cAction = currentAction.ShowImage
                    Else
                        bGround.Image = myBMP
                    End If
                Else
                    bGround.Image = myBMP
                    CurCursor = 5
                    SetCursor()
                    bGround.Cursor = myCursor2
                    cAction = currentAction.Bullet
                    BulletBmp = GetCurBullet()
                End If
            Case ("7"c)


                If cAction = currentAction.ShowImage Then
                    pointScreen = Nothing
                    If Slides(6) <> "" Then

                        Try

                            pointScreen = New Bitmap(Slides(6))
                        Catch
                            bGround.Image = myBMP
                        End Try

                        cAction = currentAction.ShowImage
                    Else
                        bGround.Image = myBMP
                    End If
                Else
                    bGround.Image = myBMP
                    CurCursor = 6
                    SetCursor()
                    bGround.Cursor = myCursor2
                    cAction = currentAction.Bullet
                    BulletBmp = GetCurBullet()

                End If

            Case ("8"c)


                If cAction = currentAction.ShowImage Then
                    pointScreen = Nothing

                    If Slides(7) <> "" Then
                        Try
                            pointScreen = New Bitmap(Slides(7))
                        Catch
                            bGround.Image = myBMP
                        End Try
                        cAction = currentAction.ShowImage
                    Else
                        bGround.Image = myBMP
                    End If

                Else
                    bGround.Image = myBMP
                    CurCursor = 7
                    SetCursor()
                    bGround.Cursor = myCursor2
                    cAction = currentAction.Bullet
                    BulletBmp = GetCurBullet()
                End If
            Case ("9"c)

                If cAction = currentAction.ShowImage Then
                    pointScreen = Nothing
                    If Slides(8) <> "" Then

                        Try
                            pointScreen = New Bitmap(Slides(8))
                        Catch
                            bGround.Image = myBMP
                        End Try
                        cAction = currentAction.ShowImage
                    Else
                        bGround.Image = myBMP
                    End If

                Else
                    bGround.Image = myBMP
                    CurCursor = 8
                    SetCursor()
                    bGround.Cursor = myCursor2
                    cAction = currentAction.Bullet
                    BulletBmp = GetCurBullet()
                End If
            ' The 0 key is the tenth entry: slide index 9 in slide mode, bullet index 9 otherwise.
            Case ("0"c)


                If cAction = currentAction.ShowImage Then
                    pointScreen = Nothing

                    If Slides(9) <> "" Then
                        Try
                            pointScreen = New Bitmap(Slides(9))
                        Catch
                            bGround.Image = myBMP
                        End Try


                        cAction = currentAction.ShowImage
                    Else
                        bGround.Image = myBMP
                    End If
                Else
                    bGround.Image = myBMP
                    CurCursor = 9
                    SetCursor()
                    bGround.Cursor = myCursor2
                    cAction = currentAction.Bullet
                    BulletBmp = GetCurBullet()
                End If
            Case ("b"c), ("B"c)


                bGround.Cursor = myCursor
                cAction = currentAction.Blackout
                bGround.Image = myBMP

            Case ("r"c), ("R"c)

                bGround.Cursor = myCursor
                cAction = currentAction.Rectangle
                bGround.Image = myBMP

            Case ("f"c), ("F"c)

                bGround.Cursor = myCursor
                cAction = currentAction.FilledRectangle
                bGround.Image = myBMP

            Case ("l"c), ("L"c)

                bGround.Cursor = myCursor
                cAction = currentAction.Line
                bGround.Image = myBMP

            Case ("a"c), ("A"c)
                bGround.Cursor = myCursor
                cAction = currentAction.Arrow
                bGround.Image = myBMP
            Case ("h"c), ("H"c)

                bGround.Cursor = myCursor
                cAction = currentAction.HorizontalLine
                bGround.Image = myBMP

            Case ("g"c), ("G"c)

                bGround.Cursor = myCursor
                cAction = currentAction.Highlight
                bGround.Image = myBMP

            Case ("n"c), ("N"c)


                cAction = currentAction.NumberBubble
                ' Numbering restarts at 1 every time N is pressed, even when number-bubble mode is
                ' already on.
                BulletNumber = 1
                bGround.Cursor = myCursor
                bGround.Image = myBMP
            Case ("v"c), ("V"c)

                bGround.Cursor = myCursor
                cAction = currentAction.VerticalLine
                bGround.Image = myBMP


            Case ("q"c), ("Q"c)
                bGround.Cursor = myCursor
                ' Q hides the form and empties the history. The snapshots are disposed one by one,
                ' and CurImg returns to 0.
                Me.Visible = False
                Dim idx As Integer

                For idx = 1 To SavedImages.Count
                    Dim theImage As Image = DirectCast(SavedImages(idx), Image)
                    theImage.Dispose()


                Next

                SavedImages.Clear()
                CurImg = 0

                ' myBMP is never itself a stored snapshot, because UpdateBuffer stores copies and
                ' Up and Down take clones. Pointing the box back at it means the box no longer
                ' holds a disposed image.
                bGround.Image = myBMP


            Case ("s"c), ("S"c)

                SaveBmp()
            ' W is the only key that draws at once: the whole picture is filled with
            ' WhiteOutColor.
            Case ("w"c), ("W"c)

                bGround.Image = myBMP
                WhiteOut()

        End Select
    End Sub

    ''' <summary>
    ''' Saves the current zoom rectangle as the next numbered PNG in a subfolder of My Pictures. The
    ''' subfolder is created on first use.
    ''' </summary>
    Public Sub SaveBmp()


        Dim di As New DirectoryInfo(My.Computer.FileSystem.SpecialDirectories.MyPictures)
        Dim fi As FileInfo()


        Dim DravoVikPicFolder As New DirectoryInfo(di.FullName & "\DravoVik")
        If Not DravoVikPicFolder.Exists Then
            'create the directory
            DravoVikPicFolder = di.CreateSubdirectory("DravoVik")
        Else
            DravoVikPicFolder = New DirectoryInfo(di.FullName & "\DravoVik")
        End If

        Dim j As Long
        Dim myImg As Bitmap
        myImg = New Bitmap(bGround.Image)
        Dim fullImg As Bitmap = myImg
        ' After a zoom only the enlarged area is saved, without the BackColor margin that
        ' ZoomRectangle leaves around it.
        myImg = myImg.Clone(New Rectangle(ZoomPt.X, ZoomPt.Y, ZoomWidth, ZoomHeight), Imaging.PixelFormat.Format24bppRgb)
        fullImg.Dispose()

        fi = DravoVikPicFolder.GetFiles("Capture_*.png")
        ' GetFiles gives no order here, so the names are sorted by their number (names with the
        ' same number by ordinal) before the last one is read. For example, Capture_10000.png comes
        ' after Capture_9999.png.
        Array.Sort(fi, Function(a As FileInfo, b As FileInfo)
                           ' Val reads the leading digits and stops at ".png", so Capture_0042.png
                           ' sorts as 42.
                           Dim byNumber As Integer = Val(Replace(a.Name, "Capture_", "")).CompareTo(Val(Replace(b.Name, "Capture_", "")))
                           Return If(byNumber <> 0, byNumber, String.CompareOrdinal(a.Name, b.Name))
                       End Function)

        If fi.Length = 0 Then
            j = 0
        Else

            ' The number comes from the last name in that order. That name must be digits
            ' between "Capture_" and ".png", or CLng throws.
            j = CLng(Replace(Replace(fi(UBound(fi)).Name, "Capture_", ""), ".png", ""))

        End If

        ' The number is padded to four digits. For example, the last file Capture_0041.png gives
        ' Capture_0042.png, and numbers above 9999 simply grow longer.
        Dim myFileName As String = "Capture_" & (j + 1).ToString.PadLeft(4, "0"c) & ".png"

        ' The file is written through System.IO, which maps the "\" in the path where needed.
        Using myFile As FileStream = File.Create(DravoVikPicFolder.FullName & "\" & myFileName)
            myImg.Save(myFile, Imaging.ImageFormat.Png)
        End Using
        myImg.Dispose()

    End Sub

    Public Sub WhiteOut()

        Dim g As Graphics
        g = Graphics.FromImage(myBMP)
        Dim mySB As New SolidBrush(Color.FromArgb(WhiteOutColor))
        ' The whole bitmap is filled, and the colour's alpha decides how much of the capture still
        ' shows through.
        g.FillRectangle(mySB, 0, 0, myBMP.Width, myBMP.Height)
        g.Dispose()
        mySB.Dispose()
        bGround.Image = myBMP

        Me.Invalidate()

        UpdateBuffer()
        Me.Refresh()

    End Sub
    Public Sub BlackOut()

        Dim g As Graphics
        g = Graphics.FromImage(myBMP)
        Dim mySB As New SolidBrush(Color.FromArgb(BlackOutColor))
        ' Only the dragged rectangle is filled, in the blackout colour and its opacity.
        g.FillRectangle(mySB, GetRectangle(mDownLoc.X, mDownLoc.Y, mUpLoc.X, mUpLoc.Y))
        g.Dispose()
        mySB.Dispose()
        bGround.Image = myBMP

        Me.Invalidate()

        UpdateBuffer()
        Me.Refresh()

    End Sub

    Public Sub CaptureScreen()

        Dim area As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
        ' This window is hidden first, so the copy holds only what lies beneath it.
        Me.Hide()
        ' DoEvents and the 300 ms sleep give the hidden window time to disappear from the screen
        ' before CopyFromScreen reads it.
        Application.DoEvents()
        Sleep(300)
        ' A new originalBMP is made the size of the working area, with the working area's top-left
        ' corner copied to pixel (0,0). Layer1 is a blank bitmap of the same size.
        originalBMP = New Bitmap(area.Width, area.Height)
        Dim g As Graphics
        g = Graphics.FromImage(originalBMP)
        g.CopyFromScreen(area.Location, New Point(0, 0), area.Size)
        g.Dispose()
        Layer1 = New Bitmap(area.Width, area.Height)
        ' ClearImage then makes myBMP a copy of the new capture and resets the zoom rectangle.
        ClearImage()
        bGround.Visible = True

    End Sub

    Public Sub ClearImage()

        ' myBMP is a separate copy, so annotations never change originalBMP and C can always
        ' return to the clean capture. CaptureScreen must have run first to set originalBMP.
        myBMP = New Bitmap(originalBMP)
        bGround.Image = myBMP
        ' The zoom rectangle is the whole picture again, so S and Ctrl+C take all of it.
        ZoomPt = New Point(0, 0)
        ZoomWidth = myBMP.Width
        ZoomHeight = myBMP.Height

        Me.Invalidate()

        ' The cleared picture is stored in the history like any drawing step.
        UpdateBuffer()

    End Sub

    Public Sub ZoomRectangle()

        Dim myRect As Rectangle = GetRectangle(mDownLoc.X, mDownLoc.Y, mUpLoc.X, mUpLoc.Y)
        ' A click without a drag leaves the picture as it is.
        If myRect.Width = 0 Or myRect.Height = 0 Then
            Exit Sub
        End If

        ' The rectangle is enlarged as far as the picture allows, keeping its proportions, and
        ' centred. ZoomPt and the zoom size then give where it stands.
        Dim scale As Double = Math.Min(myBMP.Width / myRect.Width, myBMP.Height / myRect.Height)
        ' The rectangle is enlarged by the smaller of the two ratios. For example, on a 1920x1040
        ' picture a 200x100 drag gives a scale of min(9.6, 10.4) = 9.6, so the zoom is 1920x960 at
        ' ZoomPt (0,40).
        ZoomWidth = CInt(myRect.Width * scale)
        ZoomHeight = CInt(myRect.Height * scale)
        ZoomPt = New Point((myBMP.Width - ZoomWidth) \ 2, (myBMP.Height - ZoomHeight) \ 2)

        ' The zoomed picture is drawn into a new bitmap of the full size, with a BackColor margin
        ' around it. A later zoom works on this result, and ZoomPt and the zoom size are replaced,
        ' not combined.
        Dim zoomBMP As New Bitmap(myBMP.Width, myBMP.Height)
        Dim g As Graphics
        g = Graphics.FromImage(zoomBMP)
        g.Clear(Me.BackColor)
        g.DrawImage(myBMP, New Rectangle(ZoomPt.X, ZoomPt.Y, ZoomWidth, ZoomHeight), myRect, GraphicsUnit.Pixel)
        g.Dispose()
        myBMP = zoomBMP
        bGround.Image = myBMP

        Me.Invalidate()

        UpdateBuffer()

    End Sub
    ''' <summary>
    ''' Builds myCursor2 from bullet CurCursor: the built-in image, or the PNG set in CursorPaths
    ''' when that file exists. It becomes the cursor of both the form and bGround.
    ''' </summary>
    Public Sub SetCursor()

        ' An index past CursorPaths' upper bound starts over at bullet 0.
        If CurCursor > UBound(CursorPaths) Then
            CurCursor = 0
        End If

        Dim tmpBmp As Bitmap = New Bitmap(10, 10)

        Select Case CurCursor
            Case 0
                tmpBmp = New Bitmap(My.Resources.BulletA)
            Case 1
                tmpBmp = New Bitmap(My.Resources.BulletB)
            Case 2
                tmpBmp = New Bitmap(My.Resources.BulletC)
            Case 3
                tmpBmp = New Bitmap(My.Resources.BulletD)
            Case 4
                tmpBmp = New Bitmap(My.Resources.BulletE)
            Case 5
                tmpBmp = New Bitmap(My.Resources.BulletF)
            Case 6
                tmpBmp = New Bitmap(My.Resources.BulletG)
            Case 7
                tmpBmp = New Bitmap(My.Resources.BulletH)
            Case 8
                tmpBmp = New Bitmap(My.Resources.BulletI)
            Case 9
                tmpBmp = New Bitmap(My.Resources.BulletJ)
        End Select

        ' Any failure while checking or loading the file is swallowed, and the built-in image
        ' stays in use.
        Try
            Dim finfo As New System.IO.FileInfo(CursorPaths(CurCursor))

            If finfo.Exists Then
                tmpBmp = New Bitmap(CursorPaths(CurCursor))
            End If
        Catch

        End Try
        Dim oldCursor As System.Windows.Forms.Cursor = myCursor2
        ' GetHicon creates an icon handle from the bitmap, and the new Cursor draws from that
        ' handle.
        myCursor2 = New System.Windows.Forms.Cursor(tmpBmp.GetHicon)
        Me.Cursor = myCursor2
        bGround.Cursor = myCursor2
        ' The previous bullet's cursor is shown nowhere now, so it releases its icon handle.
        If oldCursor IsNot Nothing Then oldCursor.Dispose()

    End Sub
    ''' <summary>
    ''' Returns the image that AddBullet stamps and bGround_Paint previews. It uses the same choice
    ''' as SetCursor: the PNG in CursorPaths(CurCursor) when it exists, otherwise the built-in
    ''' bullet. An index outside 0 to 9 leaves a blank 10x10 bitmap.
    ''' </summary>
    Public Function GetCurBullet() As Bitmap

        Dim tmpBmp As Bitmap = New Bitmap(10, 10)

        Select Case CurCursor
            Case 0
                tmpBmp = New Bitmap(My.Resources.BulletA)
            Case 1
                tmpBmp = New Bitmap(My.Resources.BulletB)
            Case 2
                tmpBmp = New Bitmap(My.Resources.BulletC)
            Case 3
                tmpBmp = New Bitmap(My.Resources.BulletD)
            Case 4
                tmpBmp = New Bitmap(My.Resources.BulletE)
            Case 5
                tmpBmp = New Bitmap(My.Resources.BulletF)
            Case 6
                tmpBmp = New Bitmap(My.Resources.BulletG)
            Case 7
                tmpBmp = New Bitmap(My.Resources.BulletH)
            Case 8
                tmpBmp = New Bitmap(My.Resources.BulletI)
            Case 9
                tmpBmp = New Bitmap(My.Resources.BulletJ)
        End Select

        ' Errors from a bad path or an unreadable file are swallowed, so the built-in image is
        ' returned.
        Try
            Dim finfo As New System.IO.FileInfo(CursorPaths(CurCursor))

            If finfo.Exists Then

                tmpBmp = New Bitmap(CursorPaths(CurCursor))

            End If
        Catch

        End Try
        Return tmpBmp

    End Function
    Private Sub Form1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        HandleKeyPress(e)
        ' Paint draws what some keys pick (a slide, the bullet preview), so repaint at once.
        bGround.Invalidate()
    End Sub

    Private Sub LineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LineToolStripMenuItem.Click

        bGround.Cursor = myCursor
        cAction = currentAction.Line
    End Sub


    Private Sub ExitToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Application.Exit()
    End Sub

    Private Sub RectangleRToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RectangleRToolStripMenuItem.Click
        bGround.Cursor = myCursor
        cAction = currentAction.Rectangle
    End Sub
    Private Sub HighlightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        cAction = currentAction.Highlight

    End Sub

    Private Sub ClearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripMenuItem.Click
        ClearImage()

    End Sub

    Private Sub BulletToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BulletToolStripMenuItem.Click
        ' SetCursor runs first, so the pointer already shows the bullet when bullet mode starts.
        SetCursor()
        cAction = currentAction.Bullet

    End Sub
    Private Sub ZoomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomToolStripMenuItem.Click
        cAction = currentAction.Zoom
        bGround.Cursor = myCursor
    End Sub

    Private Sub BlackoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlackoutToolStripMenuItem.Click
        bGround.Cursor = myCursor
        cAction = currentAction.Blackout

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Take the icon out of the tray first, so no finalizer has to do it after the end.
        NotifyIcon1.Visible = False
        System.Windows.Forms.Application.Exit()
    End Sub
    ''' <summary>
    ''' Turns two corner points into a rectangle with its left-top corner first and a width and
    ''' height of zero or more. For example, (50,80) and (10,20) give (10,20) with a size of 40x60.
    ''' </summary>
    Public Function GetRectangle(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer) As Rectangle

        Dim iHi As Integer
        Dim iLo As Integer

        If X1 < X2 Then
            iLo = X1
            iHi = X2
        Else
            iLo = X2
            iHi = X1
        End If

        Dim iHiY As Integer
        Dim iLoY As Integer

        If Y1 < Y2 Then
            iLoY = Y1
            iHiY = Y2
        Else
            iLoY = Y2
            iHiY = Y1
        End If
        Dim myRect As New Rectangle(iLo, iLoY, iHi - iLo, iHiY - iLoY)
        Return myRect

    End Function
    ''' <summary>
    ''' Computes the same normalized rectangle as GetRectangle from the same four values.
    ''' </summary>
    Public Function GetLine(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer) As Rectangle

        Dim iHi As Integer
        Dim iLo As Integer

        If X1 < X2 Then
            iLo = X1
            iHi = X2
        Else
            iLo = X2
            iHi = X1
        End If

        Dim iHiY As Integer
        Dim iLoY As Integer

        If Y1 < Y2 Then
            iLoY = Y1
            iHiY = Y2
        Else
            iLoY = Y2
            iHiY = Y1
        End If
        Dim myRect As New Rectangle(iLo, iLoY, iHi - iLo, iHiY - iLoY)
        Return myRect


    End Function


    Private Sub PointToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cAction = currentAction.Point
    End Sub


    Private Sub bGround_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bGround.Click

    End Sub


    ''' <summary>
    ''' A left press starts a drag. Bullets and number bubbles are drawn right away, and the other
    ''' tools wait for bGround_MouseUp.
    ''' </summary>
    Private Sub bGround_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bGround.MouseDown

        ' The arrow tool hides the pointer during the drag so it does not cover the preview's
        ' head. bGround_MouseUp brings the cross back.
        If cAction = currentAction.Arrow Then
            bGround.Cursor = myBlankCursor
        End If


        Select Case e.Button

            Case Windows.Forms.MouseButtons.Left
                dragging = True
                mDownLoc = e.Location
                mUpLoc = e.Location
                mMoveLoc = e.Location

                ' The preview box starts at zero size on the click point and grows as
                ' bGround_MouseMove updates the far corner.
                ULx = e.X
                LRx = e.X
                ULy = e.Y
                LRy = e.Y
                Select Case cAction
                    Case currentAction.Bullet
                        ' With Shift held, the bullet goes at OrthoPt, which was snapped relative
                        ' to the previous bullet. That point then becomes the new reference, and
                        ' the pointer is moved onto it, so a row of Shift-clicks stays on one
                        ' horizontal or vertical line.
                        If My.Computer.Keyboard.ShiftKeyDown Then


                            AddBullet(OrthoPt.X, OrthoPt.Y)
                            mDownLoc = OrthoPt
                            Cursor.Position = OrthoPt
                        Else
                            AddBullet(e.X, e.Y)
                        End If
                    Case currentAction.NumberBubble
                        AddNumberBubble(e.X, e.Y)
                    Case currentAction.Clear

                    Case currentAction.Line
                        Me.BackgroundImage = bGround.Image

                    Case currentAction.Rectangle
                        Me.BackgroundImage = bGround.Image
                    Case currentAction.Blackout
                        Me.BackgroundImage = bGround.Image

                    Case currentAction.Zoom
                        Me.BackgroundImage = bGround.Image
                    Case currentAction.ShowImage

                    Case currentAction.HorizontalLine
                        Me.BackgroundImage = bGround.Image
                    Case currentAction.VerticalLine
                        Me.BackgroundImage = bGround.Image


                End Select

        End Select



    End Sub

    ''' <summary>
    ''' Updates OrthoPt while Shift is held, follows the pointer with no button down, and during a
    ''' left drag updates mMoveLoc and the normalized box for the preview.
    ''' </summary>
    Private Sub bGround_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bGround.MouseMove

        Dim myG As Graphics
        If My.Computer.Keyboard.ShiftKeyDown Then

            Select Case cAction
                Case currentAction.Arrow, currentAction.Bullet
                    bGround.Cursor = myBlankCursor

            End Select
            ' The snap keeps the axis that moved more from mDownLoc. For example, from (100,100)
            ' to (130,300) the x change of 30 is smaller than the y change of 200, so OrthoPt
            ' becomes (100,300).
            If Math.Abs(mDownLoc.X - e.Location.X) < Math.Abs(mDownLoc.Y - e.Location.Y) Then

                OrthoPt.X = mDownLoc.X

                OrthoPt.Y = e.Location.Y
            Else
                OrthoPt.Y = mDownLoc.Y

                OrthoPt.X = e.Location.X


            End If
        End If
        Select Case e.Button
            ' With no button held, mMoveLoc is the plain pointer position and is never snapped.
            ' The Shift bullet preview uses OrthoPt instead.
            Case Windows.Forms.MouseButtons.None
                mMoveLoc = e.Location
                ' The bullet preview follows the mouse.
                bGround.Invalidate()

                Select Case cAction

                    Case currentAction.Highlight
                        myG = Graphics.FromImage(Layer1)
                        myG.Dispose()

                    Case currentAction.Point, currentAction.Bullet
                        If OrthoMode = True Then

                        End If
                    Case currentAction.Zoom

                End Select

            Case Windows.Forms.MouseButtons.Left


                If My.Computer.Keyboard.ShiftKeyDown Then

                    ' During a drag, mMoveLoc is snapped by the same rule, so the line and arrow
                    ' previews stay straight while Shift is held.
                    If Math.Abs(mDownLoc.X - e.Location.X) < Math.Abs(mDownLoc.Y - e.Location.Y) Then
                        mMoveLoc.X = mDownLoc.X
                        mMoveLoc.Y = e.Location.Y

                    Else
                        mMoveLoc.Y = mDownLoc.Y
                        mMoveLoc.X = e.Location.X
                    End If


                Else
                    mMoveLoc = e.Location


                End If


                ' The preview box is normalized. A drag from (300,200) to (100,250) gives ULx 100,
                ' LRx 300, ULy 200 and LRy 250, so DrawRectangle gets a positive size in any drag
                ' direction.
                If mDownLoc.X < mMoveLoc.X Then
                    ULx = mDownLoc.X
                    LRx = mMoveLoc.X
                Else
                    ULx = mMoveLoc.X
                    LRx = mDownLoc.X
                End If
                If mDownLoc.Y < mMoveLoc.Y Then
                    ULy = mDownLoc.Y
                    LRy = mMoveLoc.Y
                Else
                    ULy = mMoveLoc.Y
                    LRy = mDownLoc.Y
                End If

                bGround.Invalidate()
        End Select
    End Sub

    Private Sub bGround_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bGround.MouseUp

        ' dragging ends for any button, which stops bGround_Paint drawing the drag preview.
        dragging = False

        If cAction = currentAction.Arrow Then
            bGround.Cursor = myCursor
        End If


        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ' The release point is snapped by the same rule as the preview, so the drawn shape
                ' matches what was shown.
                If My.Computer.Keyboard.ShiftKeyDown Then

                    If Math.Abs(mDownLoc.X - e.Location.X) < Math.Abs(mDownLoc.Y - e.Location.Y) Then
                        mUpLoc.X = mDownLoc.X
                        mUpLoc.Y = e.Location.Y

                    Else
                        mUpLoc.Y = mDownLoc.Y
                        mUpLoc.X = e.Location.X
                    End If


                Else
                    mUpLoc = e.Location


                End If

                ' Bullet and number bubble are missing here because they already drew on the
                ' press.
                Select Case cAction

                    Case currentAction.Line
                        AddLine()

                    Case currentAction.Arrow
                        AddArrow()

                    Case currentAction.HorizontalLine
                        AddHLine()

                    Case currentAction.VerticalLine
                        AddVLine()

                    Case currentAction.Rectangle

                        AddRectangle()

                    Case currentAction.FilledRectangle

                        AddFilledRectangle()
                    Case currentAction.Zoom
                        Me.Focus()
                        ZoomRectangle()

                    Case currentAction.Blackout
                        Me.Focus()
                        BlackOut()


                    Case currentAction.Highlight
                        Me.Focus()
                        Highlight()


                End Select


        End Select


    End Sub

    ''' <summary>
    ''' A double-click on the tray icon takes a new capture, like the hot key does.
    ''' </summary>
    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick

        CaptureScreen()
        RestoreAndActivate()


    End Sub

    Private Sub WhiteoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhiteoutToolStripMenuItem.Click
        WhiteOut()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        MsgBox("DravoVik was created by Sam Sample." + Chr(13) + "For more information, visit www.product-site.example" + Chr(13) + "DravoVik " + Application.ProductVersion.ToString)


    End Sub

    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        ' The tray menu is closed before the item's work, as on Windows. Mono would leave it open
        ' in a capture and under a dialog, whose activation then fails inside the menu.
        ContextMenuStrip1.Close()
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub
    ''' <summary>
    ''' Lets the user choose a PNG for bullet slot Index. The dialog starts at the path stored under
    ''' KeyName. On OK the path goes into CursorPaths and the registry, and bullet mode starts.
    ''' </summary>
    Public Sub SetBullet(ByVal Index As Integer, ByVal KeyName As String)
        Dim result As DialogResult
        Dim ofd As New OpenFileDialog
        ofd.DefaultExt = "*.png"

        ofd.FileName = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", KeyName, "")
        ofd.Filter = "PNG File (*.png)|*.png"

        result = ofd.ShowDialog


        If result = Windows.Forms.DialogResult.OK Then
            CursorPaths(Index) = ofd.FileName
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", KeyName, ofd.FileName)
            ' SetCursor builds the cursor for CurCursor, so the new image shows at once only when
            ' Index equals CurCursor.
            SetCursor()
            cAction = currentAction.Bullet
        End If


    End Sub
    ''' <summary>
    ''' Lets the user choose a WAV for sound slot Index, stores the path, and loads it into a
    ''' DirectSound buffer on _dev.
    ''' </summary>
    Public Sub SetSound(ByVal Index As Integer, ByVal KeyName As String)
        Dim result As DialogResult
        Dim ofd As New OpenFileDialog
        ofd.DefaultExt = "*.wav"

        ofd.FileName = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", KeyName, "")
        ofd.Filter = "WAV File (*.wav)|*.wav"

        result = ofd.ShowDialog


        If result = Windows.Forms.DialogResult.OK Then
            SoundPaths(Index) = ofd.FileName
            ' The path is stored before the load is tried, so a file that fails to load is still
            ' kept in SoundPaths and the registry.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", KeyName, ofd.FileName)

            Dim finfo As New System.IO.FileInfo(ofd.FileName)

            If finfo.Exists Then

                Try


                    ' The slot's buffer is replaced only when the load succeeds. On failure the
                    ' previous buffer stays and a message names the file.
                    soundBuffers(Index) = New Microsoft.DirectX.DirectSound.SecondaryBuffer(SoundPaths(Index), _dev)
                Catch
                    MsgBox("Sound " & SoundPaths(Index) & " not able to load.", , "DravoVik")

                End Try
            End If
        End If

    End Sub

    Private Sub Bullet1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetBullet(0, "Bullet01")
        Me.Focus()
    End Sub
    Private Sub Bullet2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetBullet(1, "Bullet02")
        Me.Focus()
    End Sub
    Private Sub Bullet3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetBullet(2, "Bullet03")
        Me.Focus()
    End Sub
    Private Sub Bullet4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetBullet(3, "Bullet04")
        Me.Focus()
    End Sub
    Private Sub Bullet5ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetBullet(4, "Bullet05")
        Me.Focus()
    End Sub
    Private Sub Bullet6ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetBullet(5, "Bullet06")
        Me.Focus()
    End Sub
    Private Sub Bullet7ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetBullet(6, "Bullet07")
        Me.Focus()
    End Sub
    Private Sub Bullet8ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetBullet(7, "Bullet08")
        Me.Focus()
    End Sub
    Private Sub Bullet9ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetBullet(8, "Bullet09")
        Me.Focus()
    End Sub
    Private Sub Bullet10ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetBullet(9, "Bullet10")
        Me.Focus()
    End Sub

    Private Sub ResetToDefaultsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "Bullet01", "")
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "Bullet02", "")
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "Bullet03", "")
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "Bullet04", "")
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "Bullet05", "")
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "Bullet06", "")
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "Bullet07", "")
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "Bullet08", "")
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "Bullet09", "")
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "Bullet10", "")


        ' All ten bullet paths are blanked first, and LoadSettings then reads the blank values
        ' back. SetCursor rebuilds the current cursor afterwards.
        LoadSettings()
        SetCursor()
        Me.Focus()
    End Sub

    Private Sub Blurb1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSound(0, "Blurb01")
        Me.Focus()
    End Sub

    Private Sub Blurb2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SetSound(1, "Blurb02")
        Me.Focus()
    End Sub

    Private Sub Blurb3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSound(2, "Blurb03")
        Me.Focus()
    End Sub

    Private Sub Blurb4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSound(3, "Blurb04")
        Me.Focus()
    End Sub

    Private Sub Blurb5ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSound(4, "Blurb05")
        Me.Focus()
    End Sub

    Private Sub Blurb6ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSound(5, "Blurb06")
        Me.Focus()
    End Sub

    Private Sub Blurb7ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSound(6, "Blurb07")
        Me.Focus()
    End Sub

    Private Sub Blurb8ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSound(7, "Blurb08")
        Me.Focus()
    End Sub

    Private Sub Blurb9ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSound(8, "Blurb09")
        Me.Focus()
    End Sub

    Private Sub Blurb10ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetSound(9, "Blurb10")
        Me.Focus()
    End Sub

    ''' <summary>
    ''' The ten sound paths are blanked in the same way, and LoadSettings reads them again.
    ''' </summary>
    Private Sub ResetToDefaultsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "Blurb01", "")
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "Blurb02", "")
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "Blurb03", "")
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "Blurb04", "")
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "Blurb05", "")
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "Blurb06", "")
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "Blurb07", "")
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "Blurb08", "")
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "Blurb09", "")
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "Blurb10", "")


        LoadSettings()
        Me.Focus()
    End Sub

    Private Sub RectangleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        Dim MyClrDlg As New ColorDialog
        ' The colour is stored as a signed ARGB integer, which the drawing methods read back with
        ' Color.FromArgb. Cancel keeps the colour as it was.
        If MyClrDlg.ShowDialog() = DialogResult.OK Then
            RecColor = MyClrDlg.Color.ToArgb
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "RectangleColor", RecColor)
        End If
        cAction = currentAction.Rectangle

        Me.Focus()

    End Sub

    Private Sub LineToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim MyClrDlg As New ColorDialog
        If MyClrDlg.ShowDialog() = DialogResult.OK Then
            LineColor = MyClrDlg.Color.ToArgb
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "LineColor", LineColor)
        End If
        cAction = currentAction.Line

        Me.Focus()
    End Sub

    Private Sub HorizontalLineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim MyClrDlg As New ColorDialog
        If MyClrDlg.ShowDialog() = DialogResult.OK Then
            HLineColor = MyClrDlg.Color.ToArgb
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "HLineColor", HLineColor)
        End If
        cAction = currentAction.HorizontalLine

        Me.Focus()
    End Sub

    Private Sub VerticalLineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim MyClrDlg As New ColorDialog
        If MyClrDlg.ShowDialog() = DialogResult.OK Then
            VLineColor = MyClrDlg.Color.ToArgb
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik\Defaults", "VLineColor", VLineColor)
        End If
        cAction = currentAction.VerticalLine

        Me.Focus()
    End Sub

    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click

        Dim result As DialogResult

        Dim myProp As New DravoVikSettings
        result = myProp.ShowDialog(Me)


        ' The settings dialog returns Yes when it has changed something. A hot key that is now
        ' turned off is removed at once by clearing HotKeys. A new or changed hot key waits for a
        ' restart, because DoHotKey runs only from Form1_Load.
        If result = Windows.Forms.DialogResult.Yes Then
            If GetRegValue("USE_HK", "False") = False Then


                HotKeys.Clear()

            Else

                MsgBox("You must restart DravoVik before the new Hot Key can be used.", MsgBoxStyle.Information, "DravoVik")
            End If
        End If

    End Sub

    Private Sub EnterSerialNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterSerialNumber.Click


        Call GetSerialNum()


    End Sub
    ''' <summary>
    ''' Asks for a serial number, writes whatever was entered, and tests it. A valid number hides
    ''' the menu item for entering one.
    ''' </summary>
    Public Sub GetSerialNum()

        Dim tmp As String
        tmp = InputBox("Enter serial number: (####-####-####-####-####)", "DravoVik Serial Number", "1111-1111-1111-1111-1111")
        ' The entry is written before it is checked, so an invalid one replaces the stored value.
        ' Cancel returns an empty string, which VerifySerialNumber then turns into the zero
        ' placeholder.
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik", "SerialNumber", tmp)
        If VerifySerialNumber() Then
            EnterSerialNumber.Visible = False
            MsgBox("Thank you for purchasing DravoVik.", , "DravoVik")
        Else
            MsgBox("Incorrect serial number.", , "DravoVik")
        End If

    End Sub

    Private Sub ToolStripMenuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuSave.Click
        SaveBmp()
    End Sub

    Private Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

    End Sub

    ''' <summary>
    ''' Draws on top of bGround's image and changes nothing in myBMP. It shows a slide in slide
    ''' mode, the shape being dragged during a left drag, or the bullet at the pointer. A corner
    ''' mark is drawn last.
    ''' </summary>
    Private Sub bGround_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles bGround.Paint


        Dim g As Graphics
        Dim myPt As System.Drawing.Point

        g = e.Graphics
        Select Case cAction

            Case currentAction.ShowImage
                If Not pointScreen Is Nothing Then

                    ' The slide is centred on the box. An 800x600 slide on a 1920x1040 box is
                    ' drawn at (560,220).
                    g.DrawImage(pointScreen, CSng((bGround.Width - pointScreen.Width) / 2), CSng((bGround.Height - pointScreen.Height) / 2))


                End If

            Case Else
                If dragging Then
                    Select Case cAction
                        ' The highlight preview crosses the full width at the current y, like the
                        ' bar that Highlight draws.
                        Case currentAction.Highlight
                            Dim myColor As Color = Color.FromArgb(HighlightColor)
                            Dim myPen As New Pen(myColor, highlightWeight)


                            g.DrawLine(myPen, 0, mMoveLoc.Y, originalBMP.Width, mMoveLoc.Y)
                            myPen.Dispose()

                        ' Blackout and zoom show only a thin black outline of the box while
                        ' dragging.
                        Case currentAction.Blackout, currentAction.Zoom
                            Dim myBrush As Brush
                            Dim myPen As Pen
                            myBrush = Brushes.Black
                            myPen = New Pen(myBrush, 1)


                            g.DrawRectangle(myPen, ULx, ULy, LRx - ULx, LRy - ULy)
                            myPen.Dispose()
                        Case currentAction.Rectangle

                            Dim myColor As Color = Color.FromArgb(RecColor)
                            Dim myPen As Pen
                            myPen = New Pen(myColor, LineWeight)

                            g.DrawRectangle(myPen, ULx, ULy, LRx - ULx, LRy - ULy)
                            myPen.Dispose()

                        ' Only the outline is previewed. The green fill appears on release, in
                        ' AddFilledRectangle.
                        Case currentAction.FilledRectangle

                            Dim myColor As Color = Color.FromArgb(RecColor)
                            Dim myPen As Pen
                            myPen = New Pen(myColor, LineWeight)

                            g.DrawRectangle(myPen, ULx, ULy, LRx - ULx, LRy - ULy)
                            myPen.Dispose()
                        Case currentAction.Line
                            Dim myColor As Color = Color.FromArgb(LineColor)
                            Dim myPen As Pen
                            myPen = New Pen(myColor, LineWeight)
                            g.DrawLine(myPen, mDownLoc.X, mDownLoc.Y, mMoveLoc.X, mMoveLoc.Y)
                            myPen.Dispose()

                        ' Uses the same geometry as AddArrow, but at mMoveLoc, so the preview
                        ' matches the final arrow.
                        Case currentAction.Arrow
                            Dim myColor As Color = Color.FromArgb(LineColor)
                            Dim myPen As Pen
                            myPen = New Pen(myColor, LineWeight)
                            ' Draw the line


                            Dim myPoints(2) As Point    ' An array of 3 points that we use to draw the lines


                            g.DrawLine(myPen, mDownLoc.X, mDownLoc.Y, mMoveLoc.X, mMoveLoc.Y)
                            Dim myPoint As PointF
                            Dim myAngle As Double

                            Dim uLoc As PointF
                            uLoc = mMoveLoc
                            myAngle = AngleInXAxis(mDownLoc.X, mDownLoc.Y, mMoveLoc.X, mMoveLoc.Y)
                            myPoint = PolarPoint(uLoc, 15, myAngle + DTR(225))
                            myPoints(0).X = myPoint.X
                            myPoints(0).Y = myPoint.Y

                            myPoints(1).X = mMoveLoc.X
                            myPoints(1).Y = mMoveLoc.Y

                            myPoint = PolarPoint(uLoc, 15, myAngle + DTR(-225))
                            myPoints(2).X = myPoint.X
                            myPoints(2).Y = myPoint.Y

                            g.DrawLines(myPen, myPoints)
                            myPen.Dispose()

                        Case currentAction.HorizontalLine

                            Dim myColor As Color = Color.FromArgb(HLineColor)
                            Dim myPen As Pen
                            myPen = New Pen(myColor, LineWeight)

                            ' The preview runs from ULx to LRx at the press's y. That is the same
                            ' span AddHLine draws from the press x to the release x.
                            g.DrawLine(myPen, ULx, mDownLoc.Y, LRx, mDownLoc.Y)
                            myPen.Dispose()

                        Case currentAction.VerticalLine

                            Dim myColor As Color = Color.FromArgb(VLineColor)
                            Dim myPen As Pen
                            myPen = New Pen(myColor, LineWeight)

                            g.DrawLine(myPen, mDownLoc.X, ULy, mDownLoc.X, LRy)
                            myPen.Dispose()

                        Case currentAction.Save

                        Case currentAction.Clear

                        Case currentAction.NumberBubble

                    End Select
                Else

                    ' Outside a drag, the bullet image is drawn centred on the snapped point while
                    ' Shift is held, otherwise on the pointer. This is the preview that the blank
                    ' cursor leaves room for.
                    If My.Computer.Keyboard.ShiftKeyDown Then
                        Select Case cAction

                            Case currentAction.Bullet

                                myPt.X = OrthoPt.X - (BulletBmp.Width / 2)
                                myPt.Y = OrthoPt.Y - (BulletBmp.Height / 2)
                                g.DrawImage(BulletBmp, myPt)

                        End Select
                    Else
                        Select Case cAction
                            Case currentAction.Bullet
                                myPt.X = mMoveLoc.X - (BulletBmp.Width / 2)
                                myPt.Y = mMoveLoc.Y - (BulletBmp.Height / 2)
                                g.DrawImage(BulletBmp, myPt)
                        End Select
                    End If
                End If
        End Select

        ' Errors while drawing the corner mark are swallowed, so the Shift repaint below still
        ' runs.
        Try
            If BuildForEval = False Then
                ' A licensed build draws watermarkBMP in the lower right corner when one is set,
                ' and nothing when it is Nothing.
                If watermarkBMP Is Nothing Then
                Else
                    g.DrawImage(watermarkBMP, (bGround.Width - watermarkBMP.Width), (bGround.Height - watermarkBMP.Height), watermarkBMP.Width, watermarkBMP.Height)

                End If
            Else
                ' An evaluation build always draws the logo resource flush with the lower right
                ' corner.
                g.DrawImage(My.Resources.DravoVikLogoWithURLLarge, (bGround.Width - My.Resources.DravoVikLogoWithURLLarge.Width), (bGround.Height - My.Resources.DravoVikLogoWithURLLarge.Height), My.Resources.DravoVikLogoWithURLLarge.Width, My.Resources.DravoVikLogoWithURLLarge.Height)
            End If
        Catch
        End Try

        ' Invalidating inside Paint queues another paint, so the box redraws continuously while
        ' Shift is held. The Shift-snapped bullet preview therefore follows the key even without
        ' mouse movement. Only then: a redraw that never ends leaves Mono no turn to paint a menu.
        If My.Computer.Keyboard.ShiftKeyDown Then
            bGround.Invalidate()
        End If

    End Sub

    Private Sub beginHighlighting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles beginHighlighting.Click
        cAction = currentAction.Highlight
        bGround.Cursor = myCursor
    End Sub

    ''' <summary>
    ''' Only the mode changes here. The cursor stays as it was, unlike with the A key.
    ''' </summary>
    Private Sub ArrowAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrowAToolStripMenuItem.Click
        cAction = currentAction.Arrow
    End Sub

    Private Sub FilledRectangleFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilledRectangleFToolStripMenuItem.Click
        cAction = currentAction.FilledRectangle

    End Sub

    Private Sub WebsiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebsiteToolStripMenuItem.Click
        ' Mono here hands no URL to a browser itself, so xdg-open is asked directly off Windows.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            System.Diagnostics.Process.Start("xdg-open", "http://www.product-site.example")
        Else
            System.Diagnostics.Process.Start("http://www.product-site.example")
        End If
    End Sub
End Class
