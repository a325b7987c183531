<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DravoVikSettings
    Inherits System.Windows.Forms.Form

    Friend WithEvents sndFile07 As System.Windows.Forms.TextBox
    Friend WithEvents SetSnd06 As System.Windows.Forms.Button
    Friend WithEvents sndFile06 As System.Windows.Forms.TextBox
    Friend WithEvents SetSnd05 As System.Windows.Forms.Button
    Friend WithEvents sndFile05 As System.Windows.Forms.TextBox
    Friend WithEvents SetSnd04 As System.Windows.Forms.Button
    Friend WithEvents sndFile04 As System.Windows.Forms.TextBox
    Friend WithEvents setSnd03 As System.Windows.Forms.Button
    Friend WithEvents sndFile03 As System.Windows.Forms.TextBox
    Friend WithEvents setSnd02 As System.Windows.Forms.Button
    Friend WithEvents sndFile02 As System.Windows.Forms.TextBox
    Friend WithEvents setSnd01 As System.Windows.Forms.Button
    Friend WithEvents sndFile01 As System.Windows.Forms.TextBox
    Friend WithEvents whiteOut As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents blackOut As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Play01 As System.Windows.Forms.Button
    Friend WithEvents Play10 As System.Windows.Forms.Button
    Friend WithEvents Play09 As System.Windows.Forms.Button
    Friend WithEvents Play08 As System.Windows.Forms.Button
    Friend WithEvents Play07 As System.Windows.Forms.Button
    Friend WithEvents Play06 As System.Windows.Forms.Button
    Friend WithEvents Play05 As System.Windows.Forms.Button
    Friend WithEvents Play04 As System.Windows.Forms.Button
    Friend WithEvents Play03 As System.Windows.Forms.Button
    Friend WithEvents Play02 As System.Windows.Forms.Button
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAlt As System.Windows.Forms.CheckBox
    Friend WithEvents chkControl As System.Windows.Forms.CheckBox
    Friend WithEvents chkShift As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseHotKey As System.Windows.Forms.CheckBox
    Friend WithEvents cmbHotKey As System.Windows.Forms.ComboBox
    Friend WithEvents bOutOpacity As System.Windows.Forms.NumericUpDown
    Friend WithEvents wOutOpacity As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbLineWeight As System.Windows.Forms.ComboBox
    Friend WithEvents highlight As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lineOpacity As System.Windows.Forms.NumericUpDown
    Friend WithEvents highlightOpacity As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents btnWatermark01 As System.Windows.Forms.Button
    Friend WithEvents txtWatermark01 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents btnSlide10 As System.Windows.Forms.Button
    Friend WithEvents slide10 As System.Windows.Forms.TextBox
    Friend WithEvents btnSlide09 As System.Windows.Forms.Button
    Friend WithEvents slide09 As System.Windows.Forms.TextBox
    Friend WithEvents btnSlide08 As System.Windows.Forms.Button
    Friend WithEvents slide08 As System.Windows.Forms.TextBox
    Friend WithEvents btnSlide07 As System.Windows.Forms.Button
    Friend WithEvents slide07 As System.Windows.Forms.TextBox
    Friend WithEvents btnSlide06 As System.Windows.Forms.Button
    Friend WithEvents slide06 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents SetSnd07 As System.Windows.Forms.Button
    Friend WithEvents sndFile08 As System.Windows.Forms.TextBox
    Friend WithEvents SetSnd08 As System.Windows.Forms.Button
    Friend WithEvents sndFile09 As System.Windows.Forms.TextBox
    Friend WithEvents SetSnd09 As System.Windows.Forms.Button
    Friend WithEvents sndFile10 As System.Windows.Forms.TextBox
    Friend WithEvents SetSnd10 As System.Windows.Forms.Button
    Friend WithEvents slide01 As System.Windows.Forms.TextBox
    Friend WithEvents btnSlide01 As System.Windows.Forms.Button
    Friend WithEvents slide02 As System.Windows.Forms.TextBox
    Friend WithEvents btnSlide02 As System.Windows.Forms.Button
    Friend WithEvents slide03 As System.Windows.Forms.TextBox
    Friend WithEvents btnSlide03 As System.Windows.Forms.Button
    Friend WithEvents slide04 As System.Windows.Forms.TextBox
    Friend WithEvents btnSlide04 As System.Windows.Forms.Button
    Friend WithEvents slide05 As System.Windows.Forms.TextBox
    Friend WithEvents btnSlide05 As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.sndFile01 = New System.Windows.Forms.TextBox
        Me.setSnd01 = New System.Windows.Forms.Button
        Me.Play01 = New System.Windows.Forms.Button
        Me.sndFile02 = New System.Windows.Forms.TextBox
        Me.setSnd02 = New System.Windows.Forms.Button
        Me.Play02 = New System.Windows.Forms.Button
        Me.sndFile03 = New System.Windows.Forms.TextBox
        Me.setSnd03 = New System.Windows.Forms.Button
        Me.Play03 = New System.Windows.Forms.Button
        Me.sndFile04 = New System.Windows.Forms.TextBox
        Me.SetSnd04 = New System.Windows.Forms.Button
        Me.Play04 = New System.Windows.Forms.Button
        Me.sndFile05 = New System.Windows.Forms.TextBox
        Me.SetSnd05 = New System.Windows.Forms.Button
        Me.Play05 = New System.Windows.Forms.Button
        Me.sndFile06 = New System.Windows.Forms.TextBox
        Me.SetSnd06 = New System.Windows.Forms.Button
        Me.Play06 = New System.Windows.Forms.Button
        Me.sndFile07 = New System.Windows.Forms.TextBox
        Me.SetSnd07 = New System.Windows.Forms.Button
        Me.Play07 = New System.Windows.Forms.Button
        Me.sndFile08 = New System.Windows.Forms.TextBox
        Me.SetSnd08 = New System.Windows.Forms.Button
        Me.Play08 = New System.Windows.Forms.Button
        Me.sndFile09 = New System.Windows.Forms.TextBox
        Me.SetSnd09 = New System.Windows.Forms.Button
        Me.Play09 = New System.Windows.Forms.Button
        Me.sndFile10 = New System.Windows.Forms.TextBox
        Me.SetSnd10 = New System.Windows.Forms.Button
        Me.Play10 = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.whiteOut = New System.Windows.Forms.Panel
        Me.wOutOpacity = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.blackOut = New System.Windows.Forms.Panel
        Me.bOutOpacity = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.highlight = New System.Windows.Forms.Panel
        Me.highlightOpacity = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmbLineWeight = New System.Windows.Forms.ComboBox
        Me.lineOpacity = New System.Windows.Forms.NumericUpDown
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkUseHotKey = New System.Windows.Forms.CheckBox
        Me.chkControl = New System.Windows.Forms.CheckBox
        Me.chkAlt = New System.Windows.Forms.CheckBox
        Me.chkShift = New System.Windows.Forms.CheckBox
        Me.cmbHotKey = New System.Windows.Forms.ComboBox
        Me.txtWatermark01 = New System.Windows.Forms.TextBox
        Me.btnWatermark01 = New System.Windows.Forms.Button
        Me.slide01 = New System.Windows.Forms.TextBox
        Me.btnSlide01 = New System.Windows.Forms.Button
        Me.slide02 = New System.Windows.Forms.TextBox
        Me.btnSlide02 = New System.Windows.Forms.Button
        Me.slide03 = New System.Windows.Forms.TextBox
        Me.btnSlide03 = New System.Windows.Forms.Button
        Me.slide04 = New System.Windows.Forms.TextBox
        Me.btnSlide04 = New System.Windows.Forms.Button
        Me.slide05 = New System.Windows.Forms.TextBox
        Me.btnSlide05 = New System.Windows.Forms.Button
        Me.slide06 = New System.Windows.Forms.TextBox
        Me.btnSlide06 = New System.Windows.Forms.Button
        Me.slide07 = New System.Windows.Forms.TextBox
        Me.btnSlide07 = New System.Windows.Forms.Button
        Me.slide08 = New System.Windows.Forms.TextBox
        Me.btnSlide08 = New System.Windows.Forms.Button
        Me.slide09 = New System.Windows.Forms.TextBox
        Me.btnSlide09 = New System.Windows.Forms.Button
        Me.slide10 = New System.Windows.Forms.TextBox
        Me.btnSlide10 = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.wOutOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bOutOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.highlightOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lineOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(464, 330)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Play10)
        Me.TabPage1.Controls.Add(Me.SetSnd10)
        Me.TabPage1.Controls.Add(Me.sndFile10)
        Me.TabPage1.Controls.Add(Me.Play09)
        Me.TabPage1.Controls.Add(Me.SetSnd09)
        Me.TabPage1.Controls.Add(Me.sndFile09)
        Me.TabPage1.Controls.Add(Me.Play08)
        Me.TabPage1.Controls.Add(Me.SetSnd08)
        Me.TabPage1.Controls.Add(Me.sndFile08)
        Me.TabPage1.Controls.Add(Me.Play07)
        Me.TabPage1.Controls.Add(Me.SetSnd07)
        Me.TabPage1.Controls.Add(Me.sndFile07)
        Me.TabPage1.Controls.Add(Me.Play06)
        Me.TabPage1.Controls.Add(Me.SetSnd06)
        Me.TabPage1.Controls.Add(Me.sndFile06)
        Me.TabPage1.Controls.Add(Me.Play05)
        Me.TabPage1.Controls.Add(Me.SetSnd05)
        Me.TabPage1.Controls.Add(Me.sndFile05)
        Me.TabPage1.Controls.Add(Me.Play04)
        Me.TabPage1.Controls.Add(Me.SetSnd04)
        Me.TabPage1.Controls.Add(Me.sndFile04)
        Me.TabPage1.Controls.Add(Me.Play03)
        Me.TabPage1.Controls.Add(Me.setSnd03)
        Me.TabPage1.Controls.Add(Me.sndFile03)
        Me.TabPage1.Controls.Add(Me.Play02)
        Me.TabPage1.Controls.Add(Me.setSnd02)
        Me.TabPage1.Controls.Add(Me.sndFile02)
        Me.TabPage1.Controls.Add(Me.Play01)
        Me.TabPage1.Controls.Add(Me.setSnd01)
        Me.TabPage1.Controls.Add(Me.sndFile01)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(456, 304)
        Me.TabPage1.TabIndex = 1
        Me.TabPage1.Text = "Sounds"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lineOpacity)
        Me.TabPage2.Controls.Add(Me.cmbLineWeight)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.highlightOpacity)
        Me.TabPage2.Controls.Add(Me.highlight)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.bOutOpacity)
        Me.TabPage2.Controls.Add(Me.blackOut)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.wOutOpacity)
        Me.TabPage2.Controls.Add(Me.whiteOut)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(456, 304)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "Colours"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(456, 304)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "Hot Key"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.btnWatermark01)
        Me.TabPage4.Controls.Add(Me.txtWatermark01)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(456, 304)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "Watermark"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.btnSlide10)
        Me.TabPage5.Controls.Add(Me.slide10)
        Me.TabPage5.Controls.Add(Me.btnSlide09)
        Me.TabPage5.Controls.Add(Me.slide09)
        Me.TabPage5.Controls.Add(Me.btnSlide08)
        Me.TabPage5.Controls.Add(Me.slide08)
        Me.TabPage5.Controls.Add(Me.btnSlide07)
        Me.TabPage5.Controls.Add(Me.slide07)
        Me.TabPage5.Controls.Add(Me.btnSlide06)
        Me.TabPage5.Controls.Add(Me.slide06)
        Me.TabPage5.Controls.Add(Me.btnSlide05)
        Me.TabPage5.Controls.Add(Me.slide05)
        Me.TabPage5.Controls.Add(Me.btnSlide04)
        Me.TabPage5.Controls.Add(Me.slide04)
        Me.TabPage5.Controls.Add(Me.btnSlide03)
        Me.TabPage5.Controls.Add(Me.slide03)
        Me.TabPage5.Controls.Add(Me.btnSlide02)
        Me.TabPage5.Controls.Add(Me.slide02)
        Me.TabPage5.Controls.Add(Me.btnSlide01)
        Me.TabPage5.Controls.Add(Me.slide01)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(456, 304)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Slides"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'sndFile01
        '
        Me.sndFile01.Location = New System.Drawing.Point(8, 10)
        Me.sndFile01.Name = "sndFile01"
        Me.sndFile01.ReadOnly = True
        Me.sndFile01.Size = New System.Drawing.Size(320, 20)
        Me.sndFile01.TabIndex = 6
        '
        'setSnd01
        '
        Me.setSnd01.Location = New System.Drawing.Point(334, 9)
        Me.setSnd01.Name = "setSnd01"
        Me.setSnd01.Size = New System.Drawing.Size(30, 22)
        Me.setSnd01.TabIndex = 7
        Me.setSnd01.Text = "..."
        Me.ToolTip2.SetToolTip(Me.setSnd01, "Choose the sound for F1")
        Me.setSnd01.UseVisualStyleBackColor = True
        '
        'Play01
        '
        Me.Play01.Location = New System.Drawing.Point(370, 9)
        Me.Play01.Name = "Play01"
        Me.Play01.Size = New System.Drawing.Size(60, 22)
        Me.Play01.TabIndex = 8
        Me.Play01.Text = "Play"
        Me.ToolTip2.SetToolTip(Me.Play01, "Play the sound for F1")
        Me.Play01.UseVisualStyleBackColor = True
        '
        'sndFile02
        '
        Me.sndFile02.Location = New System.Drawing.Point(8, 38)
        Me.sndFile02.Name = "sndFile02"
        Me.sndFile02.ReadOnly = True
        Me.sndFile02.Size = New System.Drawing.Size(320, 20)
        Me.sndFile02.TabIndex = 9
        '
        'setSnd02
        '
        Me.setSnd02.Location = New System.Drawing.Point(334, 37)
        Me.setSnd02.Name = "setSnd02"
        Me.setSnd02.Size = New System.Drawing.Size(30, 22)
        Me.setSnd02.TabIndex = 10
        Me.setSnd02.Text = "..."
        Me.ToolTip2.SetToolTip(Me.setSnd02, "Choose the sound for F2")
        Me.setSnd02.UseVisualStyleBackColor = True
        '
        'Play02
        '
        Me.Play02.Location = New System.Drawing.Point(370, 37)
        Me.Play02.Name = "Play02"
        Me.Play02.Size = New System.Drawing.Size(60, 22)
        Me.Play02.TabIndex = 11
        Me.Play02.Text = "Play"
        Me.ToolTip2.SetToolTip(Me.Play02, "Play the sound for F2")
        Me.Play02.UseVisualStyleBackColor = True
        '
        'sndFile03
        '
        Me.sndFile03.Location = New System.Drawing.Point(8, 66)
        Me.sndFile03.Name = "sndFile03"
        Me.sndFile03.ReadOnly = True
        Me.sndFile03.Size = New System.Drawing.Size(320, 20)
        Me.sndFile03.TabIndex = 12
        '
        'setSnd03
        '
        Me.setSnd03.Location = New System.Drawing.Point(334, 65)
        Me.setSnd03.Name = "setSnd03"
        Me.setSnd03.Size = New System.Drawing.Size(30, 22)
        Me.setSnd03.TabIndex = 13
        Me.setSnd03.Text = "..."
        Me.ToolTip2.SetToolTip(Me.setSnd03, "Choose the sound for F3")
        Me.setSnd03.UseVisualStyleBackColor = True
        '
        'Play03
        '
        Me.Play03.Location = New System.Drawing.Point(370, 65)
        Me.Play03.Name = "Play03"
        Me.Play03.Size = New System.Drawing.Size(60, 22)
        Me.Play03.TabIndex = 14
        Me.Play03.Text = "Play"
        Me.ToolTip2.SetToolTip(Me.Play03, "Play the sound for F3")
        Me.Play03.UseVisualStyleBackColor = True
        '
        'sndFile04
        '
        Me.sndFile04.Location = New System.Drawing.Point(8, 94)
        Me.sndFile04.Name = "sndFile04"
        Me.sndFile04.ReadOnly = True
        Me.sndFile04.Size = New System.Drawing.Size(320, 20)
        Me.sndFile04.TabIndex = 15
        '
        'SetSnd04
        '
        Me.SetSnd04.Location = New System.Drawing.Point(334, 93)
        Me.SetSnd04.Name = "SetSnd04"
        Me.SetSnd04.Size = New System.Drawing.Size(30, 22)
        Me.SetSnd04.TabIndex = 16
        Me.SetSnd04.Text = "..."
        Me.ToolTip2.SetToolTip(Me.SetSnd04, "Choose the sound for F4")
        Me.SetSnd04.UseVisualStyleBackColor = True
        '
        'Play04
        '
        Me.Play04.Location = New System.Drawing.Point(370, 93)
        Me.Play04.Name = "Play04"
        Me.Play04.Size = New System.Drawing.Size(60, 22)
        Me.Play04.TabIndex = 17
        Me.Play04.Text = "Play"
        Me.ToolTip2.SetToolTip(Me.Play04, "Play the sound for F4")
        Me.Play04.UseVisualStyleBackColor = True
        '
        'sndFile05
        '
        Me.sndFile05.Location = New System.Drawing.Point(8, 122)
        Me.sndFile05.Name = "sndFile05"
        Me.sndFile05.ReadOnly = True
        Me.sndFile05.Size = New System.Drawing.Size(320, 20)
        Me.sndFile05.TabIndex = 18
        '
        'SetSnd05
        '
        Me.SetSnd05.Location = New System.Drawing.Point(334, 121)
        Me.SetSnd05.Name = "SetSnd05"
        Me.SetSnd05.Size = New System.Drawing.Size(30, 22)
        Me.SetSnd05.TabIndex = 19
        Me.SetSnd05.Text = "..."
        Me.ToolTip2.SetToolTip(Me.SetSnd05, "Choose the sound for F5")
        Me.SetSnd05.UseVisualStyleBackColor = True
        '
        'Play05
        '
        Me.Play05.Location = New System.Drawing.Point(370, 121)
        Me.Play05.Name = "Play05"
        Me.Play05.Size = New System.Drawing.Size(60, 22)
        Me.Play05.TabIndex = 20
        Me.Play05.Text = "Play"
        Me.ToolTip2.SetToolTip(Me.Play05, "Play the sound for F5")
        Me.Play05.UseVisualStyleBackColor = True
        '
        'sndFile06
        '
        Me.sndFile06.Location = New System.Drawing.Point(8, 150)
        Me.sndFile06.Name = "sndFile06"
        Me.sndFile06.ReadOnly = True
        Me.sndFile06.Size = New System.Drawing.Size(320, 20)
        Me.sndFile06.TabIndex = 21
        '
        'SetSnd06
        '
        Me.SetSnd06.Location = New System.Drawing.Point(334, 149)
        Me.SetSnd06.Name = "SetSnd06"
        Me.SetSnd06.Size = New System.Drawing.Size(30, 22)
        Me.SetSnd06.TabIndex = 22
        Me.SetSnd06.Text = "..."
        Me.ToolTip2.SetToolTip(Me.SetSnd06, "Choose the sound for F6")
        Me.SetSnd06.UseVisualStyleBackColor = True
        '
        'Play06
        '
        Me.Play06.Location = New System.Drawing.Point(370, 149)
        Me.Play06.Name = "Play06"
        Me.Play06.Size = New System.Drawing.Size(60, 22)
        Me.Play06.TabIndex = 23
        Me.Play06.Text = "Play"
        Me.ToolTip2.SetToolTip(Me.Play06, "Play the sound for F6")
        Me.Play06.UseVisualStyleBackColor = True
        '
        'sndFile07
        '
        Me.sndFile07.Location = New System.Drawing.Point(8, 178)
        Me.sndFile07.Name = "sndFile07"
        Me.sndFile07.ReadOnly = True
        Me.sndFile07.Size = New System.Drawing.Size(320, 20)
        Me.sndFile07.TabIndex = 24
        '
        'SetSnd07
        '
        Me.SetSnd07.Location = New System.Drawing.Point(334, 177)
        Me.SetSnd07.Name = "SetSnd07"
        Me.SetSnd07.Size = New System.Drawing.Size(30, 22)
        Me.SetSnd07.TabIndex = 25
        Me.SetSnd07.Text = "..."
        Me.ToolTip2.SetToolTip(Me.SetSnd07, "Choose the sound for F7")
        Me.SetSnd07.UseVisualStyleBackColor = True
        '
        'Play07
        '
        Me.Play07.Location = New System.Drawing.Point(370, 177)
        Me.Play07.Name = "Play07"
        Me.Play07.Size = New System.Drawing.Size(60, 22)
        Me.Play07.TabIndex = 26
        Me.Play07.Text = "Play"
        Me.ToolTip2.SetToolTip(Me.Play07, "Play the sound for F7")
        Me.Play07.UseVisualStyleBackColor = True
        '
        'sndFile08
        '
        Me.sndFile08.Location = New System.Drawing.Point(8, 206)
        Me.sndFile08.Name = "sndFile08"
        Me.sndFile08.ReadOnly = True
        Me.sndFile08.Size = New System.Drawing.Size(320, 20)
        Me.sndFile08.TabIndex = 27
        '
        'SetSnd08
        '
        Me.SetSnd08.Location = New System.Drawing.Point(334, 205)
        Me.SetSnd08.Name = "SetSnd08"
        Me.SetSnd08.Size = New System.Drawing.Size(30, 22)
        Me.SetSnd08.TabIndex = 28
        Me.SetSnd08.Text = "..."
        Me.ToolTip2.SetToolTip(Me.SetSnd08, "Choose the sound for F8")
        Me.SetSnd08.UseVisualStyleBackColor = True
        '
        'Play08
        '
        Me.Play08.Location = New System.Drawing.Point(370, 205)
        Me.Play08.Name = "Play08"
        Me.Play08.Size = New System.Drawing.Size(60, 22)
        Me.Play08.TabIndex = 29
        Me.Play08.Text = "Play"
        Me.ToolTip2.SetToolTip(Me.Play08, "Play the sound for F8")
        Me.Play08.UseVisualStyleBackColor = True
        '
        'sndFile09
        '
        Me.sndFile09.Location = New System.Drawing.Point(8, 234)
        Me.sndFile09.Name = "sndFile09"
        Me.sndFile09.ReadOnly = True
        Me.sndFile09.Size = New System.Drawing.Size(320, 20)
        Me.sndFile09.TabIndex = 30
        '
        'SetSnd09
        '
        Me.SetSnd09.Location = New System.Drawing.Point(334, 233)
        Me.SetSnd09.Name = "SetSnd09"
        Me.SetSnd09.Size = New System.Drawing.Size(30, 22)
        Me.SetSnd09.TabIndex = 31
        Me.SetSnd09.Text = "..."
        Me.ToolTip2.SetToolTip(Me.SetSnd09, "Choose the sound for F9")
        Me.SetSnd09.UseVisualStyleBackColor = True
        '
        'Play09
        '
        Me.Play09.Location = New System.Drawing.Point(370, 233)
        Me.Play09.Name = "Play09"
        Me.Play09.Size = New System.Drawing.Size(60, 22)
        Me.Play09.TabIndex = 32
        Me.Play09.Text = "Play"
        Me.ToolTip2.SetToolTip(Me.Play09, "Play the sound for F9")
        Me.Play09.UseVisualStyleBackColor = True
        '
        'sndFile10
        '
        Me.sndFile10.Location = New System.Drawing.Point(8, 262)
        Me.sndFile10.Name = "sndFile10"
        Me.sndFile10.ReadOnly = True
        Me.sndFile10.Size = New System.Drawing.Size(320, 20)
        Me.sndFile10.TabIndex = 33
        '
        'SetSnd10
        '
        Me.SetSnd10.Location = New System.Drawing.Point(334, 261)
        Me.SetSnd10.Name = "SetSnd10"
        Me.SetSnd10.Size = New System.Drawing.Size(30, 22)
        Me.SetSnd10.TabIndex = 34
        Me.SetSnd10.Text = "..."
        Me.ToolTip2.SetToolTip(Me.SetSnd10, "Choose the sound for F10")
        Me.SetSnd10.UseVisualStyleBackColor = True
        '
        'Play10
        '
        Me.Play10.Location = New System.Drawing.Point(370, 261)
        Me.Play10.Name = "Play10"
        Me.Play10.Size = New System.Drawing.Size(60, 22)
        Me.Play10.TabIndex = 35
        Me.Play10.Text = "Play"
        Me.ToolTip2.SetToolTip(Me.Play10, "Play the sound for F10")
        Me.Play10.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(200, 13)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "Whiteout colour, opacity (%)"
        '
        'whiteOut
        '
        Me.whiteOut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.whiteOut.Cursor = System.Windows.Forms.Cursors.Hand
        Me.whiteOut.Location = New System.Drawing.Point(220, 14)
        Me.whiteOut.Name = "whiteOut"
        Me.whiteOut.Size = New System.Drawing.Size(50, 21)
        Me.whiteOut.TabIndex = 37
        '
        'wOutOpacity
        '
        Me.wOutOpacity.Location = New System.Drawing.Point(280, 14)
        Me.wOutOpacity.Name = "wOutOpacity"
        Me.wOutOpacity.Size = New System.Drawing.Size(60, 20)
        Me.wOutOpacity.TabIndex = 38
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(200, 13)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "Blackout colour, opacity (%)"
        '
        'blackOut
        '
        Me.blackOut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.blackOut.Cursor = System.Windows.Forms.Cursors.Hand
        Me.blackOut.Location = New System.Drawing.Point(220, 46)
        Me.blackOut.Name = "blackOut"
        Me.blackOut.Size = New System.Drawing.Size(50, 21)
        Me.blackOut.TabIndex = 40
        '
        'bOutOpacity
        '
        Me.bOutOpacity.Location = New System.Drawing.Point(280, 46)
        Me.bOutOpacity.Name = "bOutOpacity"
        Me.bOutOpacity.Size = New System.Drawing.Size(60, 20)
        Me.bOutOpacity.TabIndex = 41
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 81)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(200, 13)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "Highlight colour, opacity (%)"
        '
        'highlight
        '
        Me.highlight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.highlight.Cursor = System.Windows.Forms.Cursors.Hand
        Me.highlight.Location = New System.Drawing.Point(220, 78)
        Me.highlight.Name = "highlight"
        Me.highlight.Size = New System.Drawing.Size(50, 21)
        Me.highlight.TabIndex = 43
        '
        'highlightOpacity
        '
        Me.highlightOpacity.Location = New System.Drawing.Point(280, 78)
        Me.highlightOpacity.Name = "highlightOpacity"
        Me.highlightOpacity.Size = New System.Drawing.Size(60, 20)
        Me.highlightOpacity.TabIndex = 44
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 113)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(200, 13)
        Me.Label11.TabIndex = 45
        Me.Label11.Text = "Line weight, line opacity (%)"
        '
        'cmbLineWeight
        '
        Me.cmbLineWeight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLineWeight.FormattingEnabled = True
        Me.cmbLineWeight.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.cmbLineWeight.Location = New System.Drawing.Point(220, 110)
        Me.cmbLineWeight.Name = "cmbLineWeight"
        Me.cmbLineWeight.Size = New System.Drawing.Size(50, 21)
        Me.cmbLineWeight.TabIndex = 46
        '
        'lineOpacity
        '
        Me.lineOpacity.Location = New System.Drawing.Point(280, 110)
        Me.lineOpacity.Name = "lineOpacity"
        Me.lineOpacity.Size = New System.Drawing.Size(60, 20)
        Me.lineOpacity.TabIndex = 47
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbHotKey)
        Me.GroupBox2.Controls.Add(Me.chkShift)
        Me.GroupBox2.Controls.Add(Me.chkAlt)
        Me.GroupBox2.Controls.Add(Me.chkControl)
        Me.GroupBox2.Controls.Add(Me.chkUseHotKey)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(320, 110)
        Me.GroupBox2.TabIndex = 48
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Hot key for Capture (used after a restart)"
        '
        'chkUseHotKey
        '
        Me.chkUseHotKey.AutoSize = True
        Me.chkUseHotKey.Location = New System.Drawing.Point(12, 22)
        Me.chkUseHotKey.Name = "chkUseHotKey"
        Me.chkUseHotKey.Size = New System.Drawing.Size(150, 17)
        Me.chkUseHotKey.TabIndex = 49
        Me.chkUseHotKey.Text = "Use the hot key"
        Me.chkUseHotKey.UseVisualStyleBackColor = True
        '
        'chkControl
        '
        Me.chkControl.AutoSize = True
        Me.chkControl.Location = New System.Drawing.Point(12, 50)
        Me.chkControl.Name = "chkControl"
        Me.chkControl.Size = New System.Drawing.Size(50, 17)
        Me.chkControl.TabIndex = 50
        Me.chkControl.Text = "Ctrl"
        Me.chkControl.UseVisualStyleBackColor = True
        '
        'chkAlt
        '
        Me.chkAlt.AutoSize = True
        Me.chkAlt.Location = New System.Drawing.Point(80, 50)
        Me.chkAlt.Name = "chkAlt"
        Me.chkAlt.Size = New System.Drawing.Size(50, 17)
        Me.chkAlt.TabIndex = 51
        Me.chkAlt.Text = "Alt"
        Me.chkAlt.UseVisualStyleBackColor = True
        '
        'chkShift
        '
        Me.chkShift.AutoSize = True
        Me.chkShift.Location = New System.Drawing.Point(148, 50)
        Me.chkShift.Name = "chkShift"
        Me.chkShift.Size = New System.Drawing.Size(50, 17)
        Me.chkShift.TabIndex = 52
        Me.chkShift.Text = "Shift"
        Me.chkShift.UseVisualStyleBackColor = True
        '
        'cmbHotKey
        '
        Me.cmbHotKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHotKey.FormattingEnabled = True
        Me.cmbHotKey.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z", "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "F10", "F11", "F12"})
        Me.cmbHotKey.Location = New System.Drawing.Point(12, 76)
        Me.cmbHotKey.Name = "cmbHotKey"
        Me.cmbHotKey.Size = New System.Drawing.Size(80, 21)
        Me.cmbHotKey.TabIndex = 53
        '
        'txtWatermark01
        '
        Me.txtWatermark01.Location = New System.Drawing.Point(8, 10)
        Me.txtWatermark01.Name = "txtWatermark01"
        Me.txtWatermark01.Size = New System.Drawing.Size(320, 20)
        Me.txtWatermark01.TabIndex = 54
        '
        'btnWatermark01
        '
        Me.btnWatermark01.Location = New System.Drawing.Point(334, 9)
        Me.btnWatermark01.Name = "btnWatermark01"
        Me.btnWatermark01.Size = New System.Drawing.Size(30, 22)
        Me.btnWatermark01.TabIndex = 55
        Me.btnWatermark01.Text = "..."
        Me.ToolTip2.SetToolTip(Me.btnWatermark01, "Choose the watermark (PNG)")
        Me.btnWatermark01.UseVisualStyleBackColor = True
        '
        'slide01
        '
        Me.slide01.Location = New System.Drawing.Point(8, 10)
        Me.slide01.Name = "slide01"
        Me.slide01.Size = New System.Drawing.Size(320, 20)
        Me.slide01.TabIndex = 56
        '
        'btnSlide01
        '
        Me.btnSlide01.Location = New System.Drawing.Point(334, 9)
        Me.btnSlide01.Name = "btnSlide01"
        Me.btnSlide01.Size = New System.Drawing.Size(30, 22)
        Me.btnSlide01.TabIndex = 57
        Me.btnSlide01.Text = "..."
        Me.ToolTip2.SetToolTip(Me.btnSlide01, "Choose slide 1 (key 1)")
        Me.btnSlide01.UseVisualStyleBackColor = True
        '
        'slide02
        '
        Me.slide02.Location = New System.Drawing.Point(8, 38)
        Me.slide02.Name = "slide02"
        Me.slide02.Size = New System.Drawing.Size(320, 20)
        Me.slide02.TabIndex = 58
        '
        'btnSlide02
        '
        Me.btnSlide02.Location = New System.Drawing.Point(334, 37)
        Me.btnSlide02.Name = "btnSlide02"
        Me.btnSlide02.Size = New System.Drawing.Size(30, 22)
        Me.btnSlide02.TabIndex = 59
        Me.btnSlide02.Text = "..."
        Me.ToolTip2.SetToolTip(Me.btnSlide02, "Choose slide 2 (key 2)")
        Me.btnSlide02.UseVisualStyleBackColor = True
        '
        'slide03
        '
        Me.slide03.Location = New System.Drawing.Point(8, 66)
        Me.slide03.Name = "slide03"
        Me.slide03.Size = New System.Drawing.Size(320, 20)
        Me.slide03.TabIndex = 60
        '
        'btnSlide03
        '
        Me.btnSlide03.Location = New System.Drawing.Point(334, 65)
        Me.btnSlide03.Name = "btnSlide03"
        Me.btnSlide03.Size = New System.Drawing.Size(30, 22)
        Me.btnSlide03.TabIndex = 61
        Me.btnSlide03.Text = "..."
        Me.ToolTip2.SetToolTip(Me.btnSlide03, "Choose slide 3 (key 3)")
        Me.btnSlide03.UseVisualStyleBackColor = True
        '
        'slide04
        '
        Me.slide04.Location = New System.Drawing.Point(8, 94)
        Me.slide04.Name = "slide04"
        Me.slide04.Size = New System.Drawing.Size(320, 20)
        Me.slide04.TabIndex = 62
        '
        'btnSlide04
        '
        Me.btnSlide04.Location = New System.Drawing.Point(334, 93)
        Me.btnSlide04.Name = "btnSlide04"
        Me.btnSlide04.Size = New System.Drawing.Size(30, 22)
        Me.btnSlide04.TabIndex = 63
        Me.btnSlide04.Text = "..."
        Me.ToolTip2.SetToolTip(Me.btnSlide04, "Choose slide 4 (key 4)")
        Me.btnSlide04.UseVisualStyleBackColor = True
        '
        'slide05
        '
        Me.slide05.Location = New System.Drawing.Point(8, 122)
        Me.slide05.Name = "slide05"
        Me.slide05.Size = New System.Drawing.Size(320, 20)
        Me.slide05.TabIndex = 64
        '
        'btnSlide05
        '
        Me.btnSlide05.Location = New System.Drawing.Point(334, 121)
        Me.btnSlide05.Name = "btnSlide05"
        Me.btnSlide05.Size = New System.Drawing.Size(30, 22)
        Me.btnSlide05.TabIndex = 65
        Me.btnSlide05.Text = "..."
        Me.ToolTip2.SetToolTip(Me.btnSlide05, "Choose slide 5 (key 5)")
        Me.btnSlide05.UseVisualStyleBackColor = True
        '
        'slide06
        '
        Me.slide06.Location = New System.Drawing.Point(8, 150)
        Me.slide06.Name = "slide06"
        Me.slide06.Size = New System.Drawing.Size(320, 20)
        Me.slide06.TabIndex = 66
        '
        'btnSlide06
        '
        Me.btnSlide06.Location = New System.Drawing.Point(334, 149)
        Me.btnSlide06.Name = "btnSlide06"
        Me.btnSlide06.Size = New System.Drawing.Size(30, 22)
        Me.btnSlide06.TabIndex = 67
        Me.btnSlide06.Text = "..."
        Me.ToolTip2.SetToolTip(Me.btnSlide06, "Choose slide 6 (key 6)")
        Me.btnSlide06.UseVisualStyleBackColor = True
        '
        'slide07
        '
        Me.slide07.Location = New System.Drawing.Point(8, 178)
        Me.slide07.Name = "slide07"
        Me.slide07.Size = New System.Drawing.Size(320, 20)
        Me.slide07.TabIndex = 68
        '
        'btnSlide07
        '
        Me.btnSlide07.Location = New System.Drawing.Point(334, 177)
        Me.btnSlide07.Name = "btnSlide07"
        Me.btnSlide07.Size = New System.Drawing.Size(30, 22)
        Me.btnSlide07.TabIndex = 69
        Me.btnSlide07.Text = "..."
        Me.ToolTip2.SetToolTip(Me.btnSlide07, "Choose slide 7 (key 7)")
        Me.btnSlide07.UseVisualStyleBackColor = True
        '
        'slide08
        '
        Me.slide08.Location = New System.Drawing.Point(8, 206)
        Me.slide08.Name = "slide08"
        Me.slide08.Size = New System.Drawing.Size(320, 20)
        Me.slide08.TabIndex = 70
        '
        'btnSlide08
        '
        Me.btnSlide08.Location = New System.Drawing.Point(334, 205)
        Me.btnSlide08.Name = "btnSlide08"
        Me.btnSlide08.Size = New System.Drawing.Size(30, 22)
        Me.btnSlide08.TabIndex = 71
        Me.btnSlide08.Text = "..."
        Me.ToolTip2.SetToolTip(Me.btnSlide08, "Choose slide 8 (key 8)")
        Me.btnSlide08.UseVisualStyleBackColor = True
        '
        'slide09
        '
        Me.slide09.Location = New System.Drawing.Point(8, 234)
        Me.slide09.Name = "slide09"
        Me.slide09.Size = New System.Drawing.Size(320, 20)
        Me.slide09.TabIndex = 72
        '
        'btnSlide09
        '
        Me.btnSlide09.Location = New System.Drawing.Point(334, 233)
        Me.btnSlide09.Name = "btnSlide09"
        Me.btnSlide09.Size = New System.Drawing.Size(30, 22)
        Me.btnSlide09.TabIndex = 73
        Me.btnSlide09.Text = "..."
        Me.ToolTip2.SetToolTip(Me.btnSlide09, "Choose slide 9 (key 9)")
        Me.btnSlide09.UseVisualStyleBackColor = True
        '
        'slide10
        '
        Me.slide10.Location = New System.Drawing.Point(8, 262)
        Me.slide10.Name = "slide10"
        Me.slide10.Size = New System.Drawing.Size(320, 20)
        Me.slide10.TabIndex = 74
        '
        'btnSlide10
        '
        Me.btnSlide10.Location = New System.Drawing.Point(334, 261)
        Me.btnSlide10.Name = "btnSlide10"
        Me.btnSlide10.Size = New System.Drawing.Size(30, 22)
        Me.btnSlide10.TabIndex = 75
        Me.btnSlide10.Text = "..."
        Me.ToolTip2.SetToolTip(Me.btnSlide10, "Choose slide 10 (key 0)")
        Me.btnSlide10.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(316, 346)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 76
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(397, 346)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 77
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'DravoVikSettings
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(480, 378)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DravoVikSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DravoVik Settings"
        CType(Me.wOutOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bOutOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.highlightOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lineOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
