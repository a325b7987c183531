''' <summary>
''' The Settings dialog: sounds, colours and opacities, line weight, hot key, watermark and slides.
''' It shows what the registry holds; OK writes it back, applies it with LoadSettings and closes
''' with DialogResult.Yes. Cancel writes nothing.
''' </summary>
Public Class DravoVikSettings

    ' Sound, play and slide controls by slot: index 0 is F1, bullet 0 and key 1.
    Private sndFiles() As TextBox
    Private sndButtons() As Button
    Private playButtons() As Button
    Private slideFiles() As TextBox
    Private slideButtons() As Button

    Public Sub New()
        InitializeComponent()
        ' The arrays are filled after InitializeComponent has created the controls, and each lists
        ' its ten controls in slot order, so Array.IndexOf on a clicked button gives the slot
        ' every handler uses; swapping two entries would send a click to the wrong slot.
        sndFiles = New TextBox() {sndFile01, sndFile02, sndFile03, sndFile04, sndFile05, sndFile06, sndFile07, sndFile08, sndFile09, sndFile10}
        sndButtons = New Button() {setSnd01, setSnd02, setSnd03, SetSnd04, SetSnd05, SetSnd06, SetSnd07, SetSnd08, SetSnd09, SetSnd10}
        playButtons = New Button() {Play01, Play02, Play03, Play04, Play05, Play06, Play07, Play08, Play09, Play10}
        slideFiles = New TextBox() {slide01, slide02, slide03, slide04, slide05, slide06, slide07, slide08, slide09, slide10}
        slideButtons = New Button() {btnSlide01, btnSlide02, btnSlide03, btnSlide04, btnSlide05, btnSlide06, btnSlide07, btnSlide08, btnSlide09, btnSlide10}
    End Sub

    ''' <summary>
    ''' Reads from the Defaults key, and a missing key or value yields defaultValue, so on a first
    ''' run the dialog shows white, black and yellow, opacities 100, 100, 50 and 100, and line
    ''' weight 3.
    ''' </summary>
    Private Function GetDefault(ByVal name As String, ByVal defaultValue As Object) As Object
        Return ReadValue(DefaultsKey, name, defaultValue)
    End Function

    Private Sub DravoVikSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim i As Integer
        For i = 0 To 9
            ' Slot i reads the name with i + 1 in two digits, so slot 0 is Blurb01 and slot 9 is
            ' Blurb10, the same names that LoadSettings and btnOK_Click use.
            sndFiles(i).Text = GetDefault("Blurb" & (i + 1).ToString("00"), "")
            slideFiles(i).Text = GetDefault("Slide" & (i + 1).ToString("00"), "")
        Next
        ' The colours are shown without their opacity, which has its own box.
        whiteOut.BackColor = Color.FromArgb(255, Color.FromArgb(GetDefault("WhiteOutColor", Color.White.ToArgb)))
        blackOut.BackColor = Color.FromArgb(255, Color.FromArgb(GetDefault("BlackOutColor", Color.Black.ToArgb)))
        highlight.BackColor = Color.FromArgb(255, Color.FromArgb(GetDefault("HighlightColor", Color.Yellow.ToArgb)))
        ' The opacities are percentages that LoadSettings turns into alpha; a highlight at 50
        ' becomes CInt(50 * 255 / 100) = CInt(127.5) = 128, since CInt rounds halves to even.
        wOutOpacity.Value = GetDefault("WhiteOutOpacity", 100)
        bOutOpacity.Value = GetDefault("BlackOutOpacity", 100)
        highlightOpacity.Value = GetDefault("HighlightOpacity", 50)
        lineOpacity.Value = GetDefault("LineOpacity", 100)
        cmbLineWeight.SelectedItem = GetDefault("LineWeight", 3).ToString
        txtWatermark01.Text = GetDefault("Watermark01", "")

        ' The hot-key values live under MainKey as the text True or False, which CBool parses;
        ' btnOK_Click writes them back with Boolean.ToString.
        chkUseHotKey.Checked = CBool(GetRegValue("USE_HK", "False"))
        chkControl.Checked = CBool(GetRegValue("HK_CONTROL", "True"))
        chkAlt.Checked = CBool(GetRegValue("HK_ALT", "True"))
        chkShift.Checked = CBool(GetRegValue("HK_SHIFT", "False"))
        cmbHotKey.SelectedItem = GetRegValue("HK_KEY", "F")
    End Sub

    Private Sub SetSnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles setSnd01.Click, setSnd02.Click, setSnd03.Click, SetSnd04.Click, SetSnd05.Click, SetSnd06.Click, SetSnd07.Click, SetSnd08.Click, SetSnd09.Click, SetSnd10.Click
        ' The clicked button's place in sndButtons is the slot. Form1.SetSound is given the slot
        ' and its Blurb name, and the box then shows SoundPaths(i) as it stands after that call,
        ' because btnOK_Click writes no Blurb value.
        Dim i As Integer = Array.IndexOf(sndButtons, sender)
        CType(Owner, Form1).SetSound(i, "Blurb" & (i + 1).ToString("00"))
        sndFiles(i).Text = SoundPaths(i)
    End Sub

    Private Sub Play_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Play01.Click, Play02.Click, Play03.Click, Play04.Click, Play05.Click, Play06.Click, Play07.Click, Play08.Click, Play09.Click, Play10.Click
        ' Owner must be the Form1 that showed this dialog; with any other owner the cast or the
        ' call fails.
        CType(Owner, Form1).PlaySound(Array.IndexOf(playButtons, sender))
    End Sub

    Private Sub Colour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles whiteOut.Click, blackOut.Click, highlight.Click
        Dim MyClrDlg As New ColorDialog
        ' The dialog starts at the panel's current colour. Cancel leaves the panel as it was, and
        ' only the panel's colour is saved, as ARGB, by btnOK_Click.
        MyClrDlg.Color = CType(sender, Panel).BackColor
        If MyClrDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            CType(sender, Panel).BackColor = MyClrDlg.Color
        End If
    End Sub

    ''' <summary>Lets the user pick a file for the box, starting from the path it holds.</summary>
    Private Sub BrowseFile(ByVal target As TextBox, ByVal filter As String)
        Dim ofd As New OpenFileDialog
        ' Seeding FileName opens the dialog at the path already in the box; Cancel leaves the box
        ' unchanged.
        ofd.FileName = target.Text
        ofd.Filter = filter
        If ofd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            target.Text = ofd.FileName
        End If
    End Sub

    Private Sub btnWatermark01_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWatermark01.Click
        BrowseFile(txtWatermark01, "PNG File (*.png)|*.png")
    End Sub

    Private Sub SlideButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSlide01.Click, btnSlide02.Click, btnSlide03.Click, btnSlide04.Click, btnSlide05.Click, btnSlide06.Click, btnSlide07.Click, btnSlide08.Click, btnSlide09.Click, btnSlide10.Click
        BrowseFile(slideFiles(Array.IndexOf(slideButtons, sender)), "Image Files (*.png;*.jpg;*.bmp;*.gif)|*.png;*.jpg;*.bmp;*.gif")
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim i As Integer
        For i = 0 To 9
            ' Slides are the only slot values written here; the sound boxes only display paths and
            ' are never saved from this handler.
            My.Computer.Registry.SetValue(DefaultsKey, "Slide" & (i + 1).ToString("00"), slideFiles(i).Text)
        Next
        My.Computer.Registry.SetValue(DefaultsKey, "WhiteOutColor", whiteOut.BackColor.ToArgb)
        My.Computer.Registry.SetValue(DefaultsKey, "BlackOutColor", blackOut.BackColor.ToArgb)
        My.Computer.Registry.SetValue(DefaultsKey, "HighlightColor", highlight.BackColor.ToArgb)
        ' CInt stores each opacity as a whole number, the form that ReadColor turns back into
        ' alpha.
        My.Computer.Registry.SetValue(DefaultsKey, "WhiteOutOpacity", CInt(wOutOpacity.Value))
        My.Computer.Registry.SetValue(DefaultsKey, "BlackOutOpacity", CInt(bOutOpacity.Value))
        My.Computer.Registry.SetValue(DefaultsKey, "HighlightOpacity", CInt(highlightOpacity.Value))
        My.Computer.Registry.SetValue(DefaultsKey, "LineOpacity", CInt(lineOpacity.Value))
        My.Computer.Registry.SetValue(DefaultsKey, "LineWeight", CInt(cmbLineWeight.SelectedItem))
        My.Computer.Registry.SetValue(DefaultsKey, "Watermark01", txtWatermark01.Text)

        ' Boolean.ToString gives True or False, the text that CBool reads back in the load
        ' handler.
        My.Computer.Registry.SetValue(MainKey, "USE_HK", chkUseHotKey.Checked.ToString)
        My.Computer.Registry.SetValue(MainKey, "HK_CONTROL", chkControl.Checked.ToString)
        My.Computer.Registry.SetValue(MainKey, "HK_ALT", chkAlt.Checked.ToString)
        My.Computer.Registry.SetValue(MainKey, "HK_SHIFT", chkShift.Checked.ToString)
        My.Computer.Registry.SetValue(MainKey, "HK_KEY", cmbHotKey.SelectedItem)

        ' LoadSettings must run after every value is written, because it reads them all back from
        ' the registry into the shared module state; calling it earlier would apply the old
        ' values.
        LoadSettings()
        ' Setting DialogResult closes the modal dialog, and the caller sees Yes only when the
        ' settings were saved.
        Me.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Nothing is written, so the registry and the module state keep their previous values.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
