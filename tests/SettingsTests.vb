''' <summary>The settings the registry holds: read by LoadSettings, written by the dialog.</summary>
Public Class SettingsTests

    ''' <summary>
    ''' LoadSettings should pick up values written after startup: a blank bullet stays blank,
    ''' Slide03 lands at index 2, and a LineOpacity of 50 gives the line colour an alpha of 128.
    ''' </summary>
    <Fact>
    Public Sub LoadSettingsReadsSetAndBlankValuesAndAppliesOpacities()
        Using program As Form1 = StartProgram()
            My.Computer.Registry.SetValue(DefaultsKey, "Bullet01", "/tmp/bullet.png")
            My.Computer.Registry.SetValue(DefaultsKey, "Bullet02", "")
            My.Computer.Registry.SetValue(DefaultsKey, "LineColor", Color.Blue.ToArgb)
            My.Computer.Registry.SetValue(DefaultsKey, "LineOpacity", 50)
            My.Computer.Registry.SetValue(DefaultsKey, "LineWeight", 7)
            My.Computer.Registry.SetValue(DefaultsKey, "Slide03", "/tmp/slide.png")
            ' StartProgram's Load ran before these values existed, so they are read only by this
            ' explicit call.
            LoadSettings()
            Assert.Equal("/tmp/bullet.png", CursorPaths(0))
            Assert.Equal("", CursorPaths(1))
            Assert.Equal("/tmp/slide.png", Slides(2))
            Assert.Equal(7, LineWeight)
            ' Opacity 50 should turn blue into alpha 128.
            AssertColor(Color.FromArgb(128, Color.Blue), Color.FromArgb(LineColor))
            AssertColor(Color.FromArgb(128, Color.Red), Color.FromArgb(RecColor))
            AssertColor(Color.FromArgb(128, Color.Yellow), Color.FromArgb(HighlightColor))
            AssertColor(Color.White, Color.FromArgb(WhiteOutColor))
        End Using
    End Sub

    <Fact>
    Public Sub DialogOkWritesWhatItShowsAndAppliesItAtOnce()
        ' The empty subkey puts USE_HK directly under DravoVik before Load runs, so the dialog
        ' opens with the hot-key box checked.
        Using program As Form1 = StartProgram("", "USE_HK", "True")
            Using dialog As New DravoVikSettings
                ' It is shown non-modal, so the test can set its controls directly without
                ' AnswerDialogs.
                dialog.Show(program)
                Assert.True(dialog.chkUseHotKey.Checked)
                Assert.Equal(100D, dialog.bOutOpacity.Value)
                dialog.blackOut.BackColor = Color.Blue
                dialog.bOutOpacity.Value = 50
                dialog.cmbLineWeight.SelectedItem = "8"
                dialog.slide01.Text = "/tmp/slide.png"
                dialog.chkUseHotKey.Checked = False
                dialog.btnOK.PerformClick()
                Assert.Equal(DialogResult.Yes, dialog.DialogResult)
            End Using
            ' The hot-key flag is stored as the text "False".
            Assert.Equal("False", My.Computer.Registry.GetValue(MainKey, "USE_HK", ""))
            Assert.Equal(8, LineWeight)
            Assert.Equal("/tmp/slide.png", Slides(0))
            AssertColor(Color.FromArgb(128, Color.Blue), Color.FromArgb(BlackOutColor))
            ' A fresh dialog should read back the opacity, weight and hot-key choice that OK just
            ' wrote.
            Using reopened As New DravoVikSettings
                reopened.Show(program)
                Assert.Equal(50D, reopened.bOutOpacity.Value)
                Assert.Equal("8", reopened.cmbLineWeight.SelectedItem)
                Assert.False(reopened.chkUseHotKey.Checked)
            End Using
        End Using
    End Sub

End Class
