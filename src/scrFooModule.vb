''' <summary>
''' The state that Form1 and the settings dialog share, the settings read from the registry, and
''' the geometry of the arrow head.
''' </summary>
Module scrFooModule

    Public Enum currentAction
        Bullet
        NumberBubble
        Line
        Arrow
        HorizontalLine
        VerticalLine
        Rectangle
        FilledRectangle
        Highlight
        Blackout
        Zoom
        ShowImage
        Clear
        Save
        Point
    End Enum

    Friend Const MainKey As String = "HKEY_LOCAL_MACHINE\SOFTWARE\DravoVik"
    Friend Const DefaultsKey As String = MainKey & "\Defaults"

    Public UseTopMost As Boolean
    Public BuildForEval As Boolean
    Public regSFoo As Microsoft.Win32.RegistryKey
    Public MainFormHandle As IntPtr
    Public hotKey As String
    Public myModifier As Integer

    Public _dev As Microsoft.DirectX.DirectSound.Device
    ' 0-9 are the clips of F1-F10 and the bullets; 10 is the fallback that PlaySound names.
    Public soundBuffers(10) As Microsoft.DirectX.DirectSound.SecondaryBuffer
    Public SoundPaths(9) As String
    Public CursorPaths(9) As String
    Public Slides(9) As String

    Public cAction As currentAction
    Public CurCursor As Integer
    Public CurImg As Integer
    Public BulletNumber As Integer
    Public SavedImages As New Collection

    Public myBMP As Bitmap
    Public originalBMP As Bitmap
    Public Layer1 As Bitmap
    Public BulletBmp As Bitmap
    Public pointScreen As Bitmap
    Public watermarkBMP As Bitmap
    Public myCursor As Cursor
    Public myCursor2 As Cursor
    Public myBlankCursor As Cursor

    Public mDownLoc As Point
    Public mUpLoc As Point
    Public mMoveLoc As Point
    Public ZoomPt As Point
    Public ZoomWidth As Integer
    Public ZoomHeight As Integer
    Public ULx As Integer
    Public ULy As Integer
    Public LRx As Integer
    Public LRy As Integer
    Public dragging As Boolean
    Public OrthoMode As Boolean

    Public SaveImgsToMemory As Boolean = True
    Public PlaySoundWithBullet As Boolean = True

    Public LineWeight As Integer
    Public highlightWeight As Integer = 20
    ' Colours are signed ARGB integers, as the registry holds them.
    Public RecColor As Integer
    Public LineColor As Integer
    Public HLineColor As Integer
    Public VLineColor As Integer
    Public HighlightColor As Integer
    Public WhiteOutColor As Integer
    Public BlackOutColor As Integer

    ''' <summary>A registry value, or the default where the value or its key is missing.</summary>
    Friend Function ReadValue(ByVal keyName As String, ByVal name As String, ByVal defaultValue As Object) As Object
        Dim value As Object = My.Computer.Registry.GetValue(keyName, name, defaultValue)
        If value Is Nothing Then
            Return defaultValue
        End If
        Return value
    End Function

    Public Function GetRegValue(ByVal name As String, ByVal defaultValue As Object) As Object
        Return ReadValue(MainKey, name, defaultValue)
    End Function

    ''' <summary>
    ''' A colour from ...\Defaults with the alpha of an opacity in percent, also from ...\Defaults.
    ''' </summary>
    Private Function ReadColor(ByVal colorName As String, ByVal defaultColor As Color, ByVal opacityName As String, ByVal defaultOpacity As Integer) As Integer
        Dim rgb As Color = Color.FromArgb(CInt(ReadValue(DefaultsKey, colorName, defaultColor.ToArgb)))
        Return Color.FromArgb(CInt(CInt(ReadValue(DefaultsKey, opacityName, defaultOpacity)) * 255 / 100), rgb).ToArgb
    End Function

    Public Sub LoadSettings()
        Dim i As Integer
        For i = 0 To 9
            Dim number As String = (i + 1).ToString("00")
            CursorPaths(i) = ReadValue(DefaultsKey, "Bullet" & number, "")
            Slides(i) = ReadValue(DefaultsKey, "Slide" & number, "")
            SoundPaths(i) = ReadValue(DefaultsKey, "Blurb" & number, "")
            ' A blank or missing file empties the slot. So does one that can't load, which SetSound
            ' reported when it was chosen.
            soundBuffers(i) = Nothing
            If SoundPaths(i) <> "" AndAlso System.IO.File.Exists(SoundPaths(i)) Then
                Try
                    soundBuffers(i) = New Microsoft.DirectX.DirectSound.SecondaryBuffer(SoundPaths(i), _dev)
                Catch
                End Try
            End If
        Next

        RecColor = ReadColor("RectangleColor", Color.Red, "LineOpacity", 100)
        LineColor = ReadColor("LineColor", Color.Red, "LineOpacity", 100)
        HLineColor = ReadColor("HLineColor", Color.Red, "LineOpacity", 100)
        VLineColor = ReadColor("VLineColor", Color.Red, "LineOpacity", 100)
        WhiteOutColor = ReadColor("WhiteOutColor", Color.White, "WhiteOutOpacity", 100)
        BlackOutColor = ReadColor("BlackOutColor", Color.Black, "BlackOutOpacity", 100)
        HighlightColor = ReadColor("HighlightColor", Color.Yellow, "HighlightOpacity", 50)
        LineWeight = CInt(ReadValue(DefaultsKey, "LineWeight", 3))

        watermarkBMP = Nothing
        Dim watermark As String = ReadValue(DefaultsKey, "Watermark01", "")
        If watermark <> "" AndAlso System.IO.File.Exists(watermark) Then
            Try
                watermarkBMP = New Bitmap(watermark)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>Degrees to radians.</summary>
    Public Function DTR(ByVal degrees As Double) As Double
        Return degrees * Math.PI / 180
    End Function

    ''' <summary>
    ''' The angle in radians of the line from (X1,Y1) to (X2,Y2), in screen coordinates (y grows
    ''' downwards).
    ''' </summary>
    Public Function AngleInXAxis(ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double) As Double
        Return Math.Atan2(Y2 - Y1, X2 - X1)
    End Function

    ''' <summary>The point at the given distance and angle (radians) from origin.</summary>
    Public Function PolarPoint(ByVal origin As PointF, ByVal distance As Double, ByVal angle As Double) As PointF
        Return New PointF(CSng(origin.X + distance * Math.Cos(angle)), CSng(origin.Y + distance * Math.Sin(angle)))
    End Function

End Module
