<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.myPlayer = New AxWMPLib.AxWindowsMediaPlayer()
        Me.btnResize = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkRandom = New System.Windows.Forms.CheckBox()
        Me.chStartup = New System.Windows.Forms.CheckBox()
        Me.chkMinimized = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblNowPlaying = New System.Windows.Forms.Label()
        Me.btnAbout = New System.Windows.Forms.Button()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txFileType = New System.Windows.Forms.TextBox()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.lbExtensions = New System.Windows.Forms.ListBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.lblDir = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.myPlayer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.myPlayer)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnResize)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnBrowse)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblDir)
        Me.SplitContainer1.Size = New System.Drawing.Size(238, 471)
        Me.SplitContainer1.SplitterDistance = 139
        Me.SplitContainer1.TabIndex = 0
        '
        'myPlayer
        '
        Me.myPlayer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.myPlayer.Enabled = True
        Me.myPlayer.Location = New System.Drawing.Point(0, 0)
        Me.myPlayer.Name = "myPlayer"
        Me.myPlayer.OcxState = CType(resources.GetObject("myPlayer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.myPlayer.Size = New System.Drawing.Size(238, 139)
        Me.myPlayer.TabIndex = 0
        '
        'btnResize
        '
        Me.btnResize.BackColor = System.Drawing.Color.Transparent
        Me.btnResize.BackgroundImage = My.Resources.Resources.circular_arrow_up_web_button3
        Me.btnResize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnResize.FlatAppearance.BorderSize = 0
        Me.btnResize.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnResize.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnResize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnResize.Location = New System.Drawing.Point(206, 302)
        Me.btnResize.Name = "btnResize"
        Me.btnResize.Size = New System.Drawing.Size(20, 20)
        Me.btnResize.TabIndex = 1
        Me.btnResize.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkRandom)
        Me.GroupBox1.Controls.Add(Me.chStartup)
        Me.GroupBox1.Controls.Add(Me.chkMinimized)
        Me.GroupBox1.Location = New System.Drawing.Point(32, 242)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(160, 80)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Options"
        '
        'chkRandom
        '
        Me.chkRandom.AutoSize = True
        Me.chkRandom.Location = New System.Drawing.Point(20, 61)
        Me.chkRandom.Name = "chkRandom"
        Me.chkRandom.Size = New System.Drawing.Size(66, 17)
        Me.chkRandom.TabIndex = 15
        Me.chkRandom.Text = "Random"
        Me.chkRandom.UseVisualStyleBackColor = True
        '
        'chStartup
        '
        Me.chStartup.AutoSize = True
        Me.chStartup.Location = New System.Drawing.Point(20, 19)
        Me.chStartup.Name = "chStartup"
        Me.chStartup.Size = New System.Drawing.Size(134, 17)
        Me.chStartup.TabIndex = 14
        Me.chStartup.Text = "Run at Windows Login"
        Me.chStartup.UseVisualStyleBackColor = True
        '
        'chkMinimized
        '
        Me.chkMinimized.AutoSize = True
        Me.chkMinimized.Location = New System.Drawing.Point(20, 40)
        Me.chkMinimized.Name = "chkMinimized"
        Me.chkMinimized.Size = New System.Drawing.Size(95, 17)
        Me.chkMinimized.TabIndex = 1
        Me.chkMinimized.Text = "Run Minimized"
        Me.chkMinimized.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Sound Folder:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblNowPlaying)
        Me.Panel1.Controls.Add(Me.btnAbout)
        Me.Panel1.Controls.Add(Me.btnSettings)
        Me.Panel1.Controls.Add(Me.btnExit)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(238, 50)
        Me.Panel1.TabIndex = 10
        '
        'lblNowPlaying
        '
        Me.lblNowPlaying.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblNowPlaying.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblNowPlaying.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNowPlaying.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblNowPlaying.Location = New System.Drawing.Point(0, 27)
        Me.lblNowPlaying.Name = "lblNowPlaying"
        Me.lblNowPlaying.Size = New System.Drawing.Size(238, 23)
        Me.lblNowPlaying.TabIndex = 12
        Me.lblNowPlaying.Text = "Now Playing:"
        Me.lblNowPlaying.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAbout
        '
        Me.btnAbout.Location = New System.Drawing.Point(91, 2)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(54, 23)
        Me.btnAbout.TabIndex = 11
        Me.btnAbout.Text = "About"
        Me.btnAbout.UseVisualStyleBackColor = True
        '
        'btnSettings
        '
        Me.btnSettings.Location = New System.Drawing.Point(3, 2)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(54, 23)
        Me.btnSettings.TabIndex = 10
        Me.btnSettings.Text = "&Settings"
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(179, 2)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(54, 23)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "E&xit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txFileType)
        Me.GroupBox2.Controls.Add(Me.btnRemove)
        Me.GroupBox2.Controls.Add(Me.btnAdd)
        Me.GroupBox2.Controls.Add(Me.lbExtensions)
        Me.GroupBox2.Location = New System.Drawing.Point(34, 113)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(158, 123)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "File Types"
        '
        'txFileType
        '
        Me.txFileType.Location = New System.Drawing.Point(69, 23)
        Me.txFileType.Name = "txFileType"
        Me.txFileType.Size = New System.Drawing.Size(75, 20)
        Me.txFileType.TabIndex = 11
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(69, 79)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(75, 23)
        Me.btnRemove.TabIndex = 10
        Me.btnRemove.Text = "&Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(69, 49)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 9
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'lbExtensions
        '
        Me.lbExtensions.FormattingEnabled = True
        Me.lbExtensions.Location = New System.Drawing.Point(6, 19)
        Me.lbExtensions.Name = "lbExtensions"
        Me.lbExtensions.Size = New System.Drawing.Size(57, 95)
        Me.lbExtensions.Sorted = True
        Me.lbExtensions.TabIndex = 8
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(81, 85)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 22)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "&Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'lblDir
        '
        Me.lblDir.Location = New System.Drawing.Point(8, 66)
        Me.lblDir.Name = "lblDir"
        Me.lblDir.Size = New System.Drawing.Size(227, 14)
        Me.lblDir.TabIndex = 1
        Me.lblDir.Text = "SoundFolder"
        Me.lblDir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(238, 471)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Sample Works BmpZip 2012"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.myPlayer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents lblDir As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txFileType As System.Windows.Forms.TextBox
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lbExtensions As System.Windows.Forms.ListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents chStartup As System.Windows.Forms.CheckBox
    Friend WithEvents chkMinimized As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnResize As System.Windows.Forms.Button
    Friend WithEvents myPlayer As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents chkRandom As System.Windows.Forms.CheckBox
    Friend WithEvents lblNowPlaying As System.Windows.Forms.Label

End Class
