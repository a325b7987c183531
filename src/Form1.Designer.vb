<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits DravoVik.HK.HotKeyForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CaptureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnterSerialNumber = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MainMenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BulletToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ArrowAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RectangleRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FilledRectangleFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.beginHighlighting = New System.Windows.Forms.ToolStripMenuItem
        Me.ZoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BlackoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WhiteoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuSave = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.bGround = New System.Windows.Forms.PictureBox
        Me.WebsiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.bGround, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "DravoVik"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem, Me.CaptureToolStripMenuItem, Me.HideToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.EnterSerialNumber, Me.AboutToolStripMenuItem, Me.WebsiteToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(173, 180)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'CaptureToolStripMenuItem
        '
        Me.CaptureToolStripMenuItem.Name = "CaptureToolStripMenuItem"
        Me.CaptureToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.CaptureToolStripMenuItem.Text = "Capture"
        '
        'HideToolStripMenuItem
        '
        Me.HideToolStripMenuItem.Name = "HideToolStripMenuItem"
        Me.HideToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.HideToolStripMenuItem.Text = "Hide (Q)"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'EnterSerialNumber
        '
        Me.EnterSerialNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnterSerialNumber.ForeColor = System.Drawing.Color.Red
        Me.EnterSerialNumber.Name = "EnterSerialNumber"
        Me.EnterSerialNumber.Size = New System.Drawing.Size(172, 22)
        Me.EnterSerialNumber.Text = "Enter Serial Number"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'MainMenuToolStripMenuItem
        '
        Me.MainMenuToolStripMenuItem.DropDown = Me.ContextMenuStrip1
        Me.MainMenuToolStripMenuItem.Name = "MainMenuToolStripMenuItem"
        Me.MainMenuToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.MainMenuToolStripMenuItem.Text = "Main Menu"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BulletToolStripMenuItem, Me.LineToolStripMenuItem, Me.ArrowAToolStripMenuItem, Me.RectangleRToolStripMenuItem, Me.FilledRectangleFToolStripMenuItem, Me.beginHighlighting, Me.ZoomToolStripMenuItem, Me.BlackoutToolStripMenuItem, Me.WhiteoutToolStripMenuItem, Me.ToolStripMenuSave, Me.ClearToolStripMenuItem, Me.MainMenuToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.ShowImageMargin = False
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(153, 268)
        '
        'BulletToolStripMenuItem
        '
        Me.BulletToolStripMenuItem.Name = "BulletToolStripMenuItem"
        Me.BulletToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.BulletToolStripMenuItem.Text = "Bullet (U or 1-0)"
        '
        'LineToolStripMenuItem
        '
        Me.LineToolStripMenuItem.Name = "LineToolStripMenuItem"
        Me.LineToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.LineToolStripMenuItem.Text = "Line (L or H or V)"
        '
        'ArrowAToolStripMenuItem
        '
        Me.ArrowAToolStripMenuItem.Name = "ArrowAToolStripMenuItem"
        Me.ArrowAToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ArrowAToolStripMenuItem.Text = "Arrow (A)"
        '
        'RectangleRToolStripMenuItem
        '
        Me.RectangleRToolStripMenuItem.Name = "RectangleRToolStripMenuItem"
        Me.RectangleRToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.RectangleRToolStripMenuItem.Text = "Rectangle (R)"
        '
        'FilledRectangleFToolStripMenuItem
        '
        Me.FilledRectangleFToolStripMenuItem.Name = "FilledRectangleFToolStripMenuItem"
        Me.FilledRectangleFToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.FilledRectangleFToolStripMenuItem.Text = "Filled Rectangle (F)"
        '
        'beginHighlighting
        '
        Me.beginHighlighting.Name = "beginHighlighting"
        Me.beginHighlighting.Size = New System.Drawing.Size(152, 22)
        Me.beginHighlighting.Text = "Highlight (G)"
        '
        'ZoomToolStripMenuItem
        '
        Me.ZoomToolStripMenuItem.Name = "ZoomToolStripMenuItem"
        Me.ZoomToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ZoomToolStripMenuItem.Text = "Zoom (Z)"
        '
        'BlackoutToolStripMenuItem
        '
        Me.BlackoutToolStripMenuItem.Name = "BlackoutToolStripMenuItem"
        Me.BlackoutToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.BlackoutToolStripMenuItem.Text = "Blackout (B)"
        '
        'WhiteoutToolStripMenuItem
        '
        Me.WhiteoutToolStripMenuItem.Name = "WhiteoutToolStripMenuItem"
        Me.WhiteoutToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.WhiteoutToolStripMenuItem.Text = "Whiteout (W)"
        '
        'ToolStripMenuSave
        '
        Me.ToolStripMenuSave.Name = "ToolStripMenuSave"
        Me.ToolStripMenuSave.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuSave.Text = "Save Screen (S)"
        '
        'ClearToolStripMenuItem
        '
        Me.ClearToolStripMenuItem.Name = "ClearToolStripMenuItem"
        Me.ClearToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ClearToolStripMenuItem.Text = "Clear (C)"
        '
        'bGround
        '
        Me.bGround.BackColor = System.Drawing.Color.YellowGreen
        Me.bGround.ContextMenuStrip = Me.ContextMenuStrip2
        Me.bGround.Location = New System.Drawing.Point(45, 48)
        Me.bGround.Name = "bGround"
        Me.bGround.Size = New System.Drawing.Size(585, 419)
        Me.bGround.TabIndex = 3
        Me.bGround.TabStop = False
        Me.bGround.Visible = False
        '
        'WebsiteToolStripMenuItem
        '
        Me.WebsiteToolStripMenuItem.Name = "WebsiteToolStripMenuItem"
        Me.WebsiteToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.WebsiteToolStripMenuItem.Text = "DravoVik Website"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(674, 506)
        Me.ContextMenuStrip = Me.ContextMenuStrip2
        Me.ControlBox = False
        Me.Controls.Add(Me.bGround)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DravoVik"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.bGround, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CaptureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BulletToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RectangleRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlackoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bGround As System.Windows.Forms.PictureBox
    Friend WithEvents WhiteoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterSerialNumber As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents beginHighlighting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArrowAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilledRectangleFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebsiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
