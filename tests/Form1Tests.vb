Imports System.IO
Imports System.Reflection

''' <summary>What Form1 does, worked through the program as a user works it, in the trial.</summary>
Public Class Form1Tests

    ''' <summary>
    ''' The capture covers the primary screen's working area, so this size is what the background
    ''' box, the capture and the zoom are checked against.
    ''' </summary>
    Private Shared Function Area() As Rectangle
        Return Screen.PrimaryScreen.WorkingArea
    End Function

    ''' <summary>
    ''' The centre pixel stands for the whole bullet; comparing it with the pixel under a click
    ''' shows which bullet was drawn there.
    ''' </summary>
    Private Shared Function BulletColor(ByVal bullet As Bitmap) As Color
        Return bullet.GetPixel(bullet.Width \ 2, bullet.Height \ 2)
    End Function

    <Fact>
    Public Sub FirstStartRecordsTheTrialAndShowsOnlyTheTrayIcon()
        ' A first start records an Installed value, runs as the trial, and leaves the form hidden
        ' with only the tray icon showing.
        Using program As Form1 = StartProgram()
            Assert.NotEqual("", My.Computer.Registry.GetValue(MainKey, "Installed", ""))
            Assert.True(BuildForEval)
            Assert.True(program.NotifyIcon1.Visible)
            Assert.False(program.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub CaptureShowsTheDesktopFullScreenWithTheTrialLogo()
        Using program As Form1 = StartAndCapture()
            Assert.True(program.Visible)
            Assert.Equal(New Rectangle(Point.Empty, Area.Size), program.bGround.Bounds)
            Assert.Equal(Area.Size, program.bGround.Image.Size)
            ' The first paint is in bullet mode; the trial draws the logo bottom-right.
            Dim shown As Bitmap = Paint(program)
            ' The form's bottom-right pixel is compared with the colour at the logo's centre, so
            ' this passes only where the logo covers that corner.
            AssertColor(BulletColor(Global.DravoVik.My.Resources.DravoVikLogoWithURLLarge), shown.GetPixel(shown.Width - 1, shown.Height - 1))
        End Using
    End Sub

    <Fact>
    Public Sub HotKeyIsRegisteredOnceAndItsPressCapturesAndShows()
        ' USE_HK is set to True under MainKey before start, so the program registers its hot key
        ' from the default Control, Alt and F values.
        Using program As Form1 = StartProgram("", "USE_HK", "True")
            Dim key As HK.HotKey = program.HotKeys.Single()
            Assert.Equal(Keys.F, key.Key)
            ' 3 is MOD_ALT (1) plus MOD_CONTROL (2), which come from HK_CONTROL and HK_ALT
            ' defaulting to True and HK_SHIFT to False.
            Assert.Equal(3, key.Modifiers)
            ' A second registration of the same key and modifiers is refused with 0, whatever
            ' window and id it names, which shows the program still holds the key.
            Assert.Equal(0, RegisterHotKey(IntPtr.Zero, 99, 3, Keys.F))

            ' &H312 is WM_HOTKEY, and its WParam carries the id the collection gave the key, so
            ' WndProc matches it and raises HotKeyPressed. WndProc is protected, hence the
            ' reflection call.
            Dim press As Message = Message.Create(program.Handle, &H312, New IntPtr(key.Id), IntPtr.Zero)
            GetType(HK.HotKeyForm).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(program, New Object() {press})
            Assert.True(program.Visible)
            Assert.Equal(Area.Size, originalBMP.Size)
        End Using
    End Sub

    <Fact>
    Public Sub DigitsPickABulletUStepsAndAClickPlacesIt()
        Using program As Form1 = StartAndCapture()
            ' The digit 3 picks BulletC, u steps on to BulletD, and 0 followed by u lands on
            ' BulletA.
            Press(program, "3")
            ClickAt(program, 100, 100)
            AssertColor(BulletColor(Global.DravoVik.My.Resources.BulletC), myBMP.GetPixel(100, 100))
            Press(program, "u")
            ClickAt(program, 200, 100)
            AssertColor(BulletColor(Global.DravoVik.My.Resources.BulletD), myBMP.GetPixel(200, 100))
            Press(program, "0u")
            ClickAt(program, 300, 100)
            AssertColor(BulletColor(Global.DravoVik.My.Resources.BulletA), myBMP.GetPixel(300, 100))
        End Using
    End Sub

    <Fact>
    Public Sub NumberBubblesCountFromOneEachTimeNIsPressed()
        Using program As Form1 = StartAndCapture()
            ' After w and n, two clicks place two bubbles; the next number is then 3, and pressing
            ' n again resets it to 1.
            Press(program, "wn")
            ClickAt(program, 200, 200)
            ClickAt(program, 300, 200)
            AssertColor(Color.Black, myBMP.GetPixel(215, 200))
            Assert.Equal(3, BulletNumber)
            Press(program, "n")
            Assert.Equal(1, BulletNumber)
        End Using
    End Sub

    <Fact>
    Public Sub LineToolsDrawAlongTheDrag()
        Using program As Form1 = StartAndCapture()
            Press(program, "l")
            Drag(program, 100, 100, 300, 200)
            Press(program, "h")
            Drag(program, 100, 300, 300, 350)
            Press(program, "v")
            Drag(program, 400, 100, 450, 300)
            ' (200,150) is the middle of the free l line. The h line keeps the drag's start y and
            ' the v line its start x, so their drag end points (300,350) and (450,300) stay as
            ' captured.
            AssertColor(Color.Red, myBMP.GetPixel(200, 150))
            AssertColor(Color.Red, myBMP.GetPixel(200, 300))
            AssertColor(Color.Red, myBMP.GetPixel(400, 200))
            Assert.Equal(originalBMP.GetPixel(300, 350), myBMP.GetPixel(300, 350))
            Assert.Equal(originalBMP.GetPixel(450, 300), myBMP.GetPixel(450, 300))
        End Using
    End Sub

    <Fact>
    Public Sub ArrowHeadStrokesEndBehindTheTipOnEachSide()
        Using program As Form1 = StartAndCapture()
            Press(program, "a")
            ' The drag from (100,100) to (200,100) points right with its tip at (200,100). The
            ' head strokes pass (190,90) and (190,110), behind the tip, while (211,89), past the
            ' tip, is untouched.
            Drag(program, 100, 100, 200, 100)
            AssertColor(Color.Red, myBMP.GetPixel(190, 90))
            AssertColor(Color.Red, myBMP.GetPixel(190, 110))
            Assert.Equal(originalBMP.GetPixel(211, 89), myBMP.GetPixel(211, 89))
        End Using
    End Sub

    <Fact>
    Public Sub RectanglesAreOutlinedOrFilled()
        Using program As Form1 = StartAndCapture()
            Press(program, "r")
            ' This drag runs from bottom-right to top-left, yet the outline still has its left
            ' edge at x 100 with the inside at (150,140) untouched. The f rectangle is filled
            ' green inside and outlined red at x 400.
            Drag(program, 200, 180, 100, 100)
            Press(program, "f")
            Drag(program, 300, 100, 400, 180)
            AssertColor(Color.Red, myBMP.GetPixel(100, 140))
            Assert.Equal(originalBMP.GetPixel(150, 140), myBMP.GetPixel(150, 140))
            AssertColor(Color.Green, myBMP.GetPixel(350, 140))
            AssertColor(Color.Red, myBMP.GetPixel(400, 140))
        End Using
    End Sub

    <Fact>
    Public Sub HighlightIsABandAcrossTheWholeWidth()
        Using program As Form1 = StartAndCapture()
            Press(program, "w")
            Press(program, "g")
            Drag(program, 300, 290, 400, 300)
            ' The band drawn with g reaches x 5, far left of the drag, and shows high red and
            ' green with low blue over the whiteout, while y 250 outside the band stays white.
            Dim band As Color = myBMP.GetPixel(5, 300)
            Assert.True(band.R > 200 AndAlso band.G > 200 AndAlso band.B < 200)
            AssertColor(Color.White, myBMP.GetPixel(5, 250))
        End Using
    End Sub

    <Fact>
    Public Sub BlackoutCoversTheDraggedRectangleAndWhiteoutAll()
        Using program As Form1 = StartAndCapture()
            Press(program, "wb")
            ' With w the whole capture turns white, and b then blacks out only the dragged square,
            ' so (250,150) and the far corner stay white.
            Drag(program, 100, 100, 200, 200)
            AssertColor(Color.Black, myBMP.GetPixel(150, 150))
            AssertColor(Color.White, myBMP.GetPixel(250, 150))
            AssertColor(Color.White, myBMP.GetPixel(Area.Width - 1, Area.Height - 1))
        End Using
    End Sub

    <Fact>
    Public Sub ZoomEnlargesTheDragAndSaveAndCopyTakeJustThatPart()
        Using program As Form1 = StartAndCapture()
            Press(program, "z")
            ClickAt(program, 100, 100)
            Assert.Equal(Area.Width, ZoomWidth)

            Drag(program, 100, 100, 200, 200)
            ' A 100 by 100 drag zooms to the largest centred square; on a 1920 by 1040 area the
            ' side is 1040 and ZoomPt is (440,0).
            Dim side As Integer = Math.Min(Area.Width, Area.Height)
            Assert.Equal(New Point((Area.Width - side) \ 2, (Area.Height - side) \ 2), ZoomPt)
            Assert.Equal(side, ZoomWidth)
            Assert.Equal(side, ZoomHeight)

            program.SaveBmp()
            Dim folder As New DirectoryInfo(Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyPictures, "DravoVik"))
            ' The numbers have four digits, so sorting by name also sorts by number, and Last is
            ' the newest file.
            Dim saved As FileInfo = folder.GetFiles("Capture_*.png").OrderBy(Function(f) f.Name).Last()
            Using image As New Bitmap(saved.FullName)
                Assert.Equal(New Size(side, side), image.Size)
            End Using

            Clipboard.Clear()
            ' Ctrl+C must likewise put the zoomed image on the cleared clipboard.
            KeyDown(program, Keys.C Or Keys.Control)
            Assert.True(Clipboard.ContainsImage())
        End Using
    End Sub

    <Fact>
    Public Sub ClearGoesBackToThePlainCapture()
        Using program As Form1 = StartAndCapture()
            ' After c, both the whiteout and the zoom are gone: the pixel matches the capture
            ' again and the zoom is back to full width.
            Press(program, "wz")
            Drag(program, 100, 100, 200, 200)
            Press(program, "c")
            Assert.Equal(originalBMP.GetPixel(150, 150), myBMP.GetPixel(150, 150))
            Assert.Equal(Area.Width, ZoomWidth)
        End Using
    End Sub

    <Fact>
    Public Sub SaveNumbersTheCapturesOneAfterAnother()
        Using program As Form1 = StartAndCapture()
            Dim folder As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyPictures, "DravoVik")
            Directory.CreateDirectory(folder)
            ' Substring(8) skips the Capture_ prefix, so Capture_0007.png gives 7; an empty folder
            ' gives 0, and the two presses must then write 0001 and 0002.
            Dim last As Integer = Directory.GetFiles(folder, "Capture_*.png").Select(Function(f) CInt(Path.GetFileNameWithoutExtension(f).Substring(8))).DefaultIfEmpty(0).Max()
            Press(program, "ss")
            Assert.True(File.Exists(Path.Combine(folder, "Capture_" & (last + 1).ToString("0000") & ".png")))
            Assert.True(File.Exists(Path.Combine(folder, "Capture_" & (last + 2).ToString("0000") & ".png")))
        End Using
    End Sub

    <Fact>
    Public Sub HistoryRecordsEachEditAndTheTrialCannotStepBack()
        Using program As Form1 = StartAndCapture()
            ' One finished drag adds one image to the history and leaves CurImg on it. Pressing Up
            ' in the trial must not move CurImg.
            Dim before As Integer = SavedImages.Count
            Press(program, "l")
            Drag(program, 100, 100, 300, 200)
            Assert.Equal(before + 1, SavedImages.Count)
            Assert.Equal(SavedImages.Count, CurImg)
            KeyDown(program, Keys.Up)
            Assert.Equal(SavedImages.Count, CurImg)
        End Using
    End Sub

    <Fact>
    Public Sub TheTrialPlaysF1AndTheFirstBulletsClipOnly()
        ' MakeWav gives a WAVE file whose data chunk holds the given byte count. Playing a buffer
        ' writes a line with the file name and that count to standard output, which Output
        ' captures.
        Dim wav As String = MakeWav(1000)
        ' The same file is set for slots 1 and 2, so F2 and bullet 2 stay silent only because of
        ' the trial, not because their clip is missing.
        Using program As Form1 = StartAndCapture("\Defaults", "Blurb01", wav, "\Defaults", "Blurb02", wav)
            Assert.Contains(wav & " (1000 bytes", Output(Sub() KeyDown(program, Keys.F1)))
            Assert.DoesNotContain(wav, Output(Sub() KeyDown(program, Keys.F2)))
            Press(program, "1")
            Assert.Contains(wav, Output(Sub() ClickAt(program, 100, 100)))
            Press(program, "2")
            Assert.DoesNotContain(wav, Output(Sub() ClickAt(program, 100, 100)))
        End Using
    End Sub

    <Fact>
    Public Sub PlaySoundPlaysASetClipAndSkipsAnEmptySlotAndAnOverlongClip()
        Dim wav As String = MakeWav(2000)
        ' 8000001 bytes is an overlong clip, so slot 3 stays silent even though the file is a
        ' valid WAVE; slot 2 has no clip set at all.
        Dim overlong As String = MakeWav(8000001)
        Using program As Form1 = StartProgram("\Defaults", "Blurb01", wav, "\Defaults", "Blurb03", overlong)
            Assert.Contains(wav & " (2000 bytes", Output(Sub() program.PlaySound(0)))
            Assert.Equal("", Output(Sub() program.PlaySound(1)))
            Assert.Equal("", Output(Sub() program.PlaySound(2)))
        End Using
        File.Delete(overlong)
    End Sub

    <Fact>
    Public Sub PThenADigitShowsThatSlideCentred()
        Dim slide As String = Path.GetTempFileName()
        Using image As New Bitmap(40, 30)
            Graphics.FromImage(image).Clear(Color.Blue)
            image.Save(slide, Imaging.ImageFormat.Png)
        End Using
        Using program As Form1 = StartAndCapture("\Defaults", "Slide01", slide)
            Dim repaints As Integer = 0
            ' Counting Invalidated events on the background box checks that p then 1 repaints it
            ' exactly twice.
            AddHandler program.bGround.Invalidated, Sub() repaints += 1
            Press(program, "p1")
            Assert.Equal(New Size(40, 30), pointScreen.Size)
            Assert.Equal(2, repaints)
            ' The 40 by 30 blue slide becomes pointScreen and is painted at the background's
            ' centre; c then returns to bullet mode.
            AssertColor(Color.Blue, Paint(program).GetPixel(program.bGround.Width \ 2, program.bGround.Height \ 2))
            Press(program, "c")
            Assert.Equal(currentAction.Bullet, cAction)
        End Using
    End Sub

    <Fact>
    Public Sub QHidesAndDropsTheHistory()
        Using program As Form1 = StartAndCapture()
            Press(program, "q")
            Assert.False(program.Visible)
            ' Hiding with q empties SavedImages and resets CurImg to 0.
            Assert.Equal(0, SavedImages.Count)
            Assert.Equal(0, CurImg)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsWithTheHotKeyOnKeepsTheRegisteredKey()
        Using program As Form1 = StartProgram("", "USE_HK", "True")
            ' Opening Settings and closing it with the hot key on must leave exactly one
            ' registered key.
            AnswerDialogs(AddressOf program.SettingsToolStripMenuItem.PerformClick)
            Assert.Single(program.HotKeys)
        End Using
    End Sub

    <Fact>
    Public Sub SerialNumberIsAskedForAndCheckedAndTheTrialStays()
        Using program As Form1 = StartProgram()
            AnswerDialogs(AddressOf program.EnterSerialNumber.PerformClick)
            ' The answer given in the serial dialog is stored under SerialNumber. None of the
            ' three values set next, including the four-part one, passes VerifySerialNumber, so
            ' the trial stays.
            Assert.Equal("0000-0000-0000-0000-0000", My.Computer.Registry.GetValue(MainKey, "SerialNumber", ""))
            For Each serial As String In New String() {"1111-1111-1111-1111-1111", "1234", "1234-1234-1234-1234"}
                My.Computer.Registry.SetValue(MainKey, "SerialNumber", serial)
                Assert.False(program.VerifySerialNumber())
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ExitTakesTheIconOutOfTheTrayAndCloses()
        Using program As Form1 = StartProgram()
            ' Exit must both take the tray icon out of view and leave the form disposed.
            program.ExitToolStripMenuItem.PerformClick()
            Assert.False(program.NotifyIcon1.Visible)
            Assert.True(program.IsDisposed)
        End Using
    End Sub

End Class
