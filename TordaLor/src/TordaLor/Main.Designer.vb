Namespace TordaLor
Partial Public NotInheritable Class Main

    Friend WithEvents HeaderTitleLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderLogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents HeaderStatusLabel As System.Windows.Forms.Label
    Friend WithEvents FooterStatusLabel As System.Windows.Forms.Label
    Friend WithEvents FooterActionButton As System.Windows.Forms.Button
    Friend WithEvents TrayRefreshTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Not WithEvents: the hidden field WithEvents makes would clash with the Stopwatch _scanTimer.
    ''' </summary>
    Friend ScanTimer As System.Windows.Forms.Timer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.FormMenu = New System.Windows.Forms.Panel()
        Me.AppTitle = New System.Windows.Forms.Label()
        Me.HeaderLogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.HeaderTitleLabel = New System.Windows.Forms.Label()
        Me.HeaderStatusLabel = New System.Windows.Forms.Label()
        Me.ScanNowButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.StartCleanButton = New System.Windows.Forms.Button()
        Me.ScanCountLabel = New System.Windows.Forms.Label()
        Me.ScanProgressLabel = New System.Windows.Forms.Label()
        Me.RestorePointList = New System.Windows.Forms.ListView()
        Me.NameColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.DateColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.TypeColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.SizeColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.toolboxtab = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.BottomDockInfo = New System.Windows.Forms.Panel()
        Me.FooterStatusLabel = New System.Windows.Forms.Label()
        Me.FooterActionButton = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me._components)
        Me.ExpiryTimer = New System.Windows.Forms.Timer(Me._components)
        Me.ProtectionTimer = New System.Windows.Forms.Timer(Me._components)
        Me.TrayRefreshTimer = New System.Windows.Forms.Timer(Me._components)
        Me.ScanTimer = New System.Windows.Forms.Timer(Me._components)
        Me.FormMenu.SuspendLayout()
        Me.toolboxtab.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.BottomDockInfo.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FormMenu: the title panel; dragging it or AppTitle moves the window.
        '
        Me.FormMenu.BackColor = System.Drawing.Color.FromArgb(52, 52, 52)
        Me.FormMenu.Controls.Add(Me.AppTitle)
        Me.FormMenu.Controls.Add(Me.HeaderLogoPictureBox)
        Me.FormMenu.Controls.Add(Me.HeaderTitleLabel)
        Me.FormMenu.Controls.Add(Me.HeaderStatusLabel)
        Me.FormMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.FormMenu.Size = New System.Drawing.Size(760, 60)
        AddHandler Me.FormMenu.MouseDown, AddressOf Me.DragStart
        AddHandler Me.FormMenu.MouseMove, AddressOf Me.DragMove
        AddHandler Me.FormMenu.MouseUp, AddressOf Me.DragEnd
        '
        'AppTitle
        '
        Me.AppTitle.AutoSize = True
        Me.AppTitle.Font = New System.Drawing.Font(StringDecoder.aud("~MV^S"), 12.75!, System.Drawing.FontStyle.Bold)
        Me.AppTitle.ForeColor = System.Drawing.SystemColors.Control
        Me.AppTitle.Location = New System.Drawing.Point(8, 18)
        Me.AppTitle.Text = StringDecoder.aud("gIVMJL" & ChrW(31) & "oZMLPQ^S" & ChrW(31) & "|SZ^QZM")
        AddHandler Me.AppTitle.MouseDown, AddressOf Me.DragStart
        AddHandler Me.AppTitle.MouseMove, AddressOf Me.DragMove
        AddHandler Me.AppTitle.MouseUp, AddressOf Me.DragEnd
        '
        'HeaderLogoPictureBox, HeaderTitleLabel: the state of the last scan
        '
        Me.HeaderLogoPictureBox.Location = New System.Drawing.Point(440, 14)
        Me.HeaderLogoPictureBox.Size = New System.Drawing.Size(32, 32)
        Me.HeaderLogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.HeaderTitleLabel.AutoSize = True
        Me.HeaderTitleLabel.Font = New System.Drawing.Font(StringDecoder.aud("~MV^S"), 9.75!, System.Drawing.FontStyle.Bold)
        Me.HeaderTitleLabel.Location = New System.Drawing.Point(480, 22)
        '
        'HeaderStatusLabel: the update check
        '
        Me.HeaderStatusLabel.AutoSize = True
        Me.HeaderStatusLabel.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.HeaderStatusLabel.Location = New System.Drawing.Point(660, 22)
        Me.HeaderStatusLabel.Text = StringDecoder.Decode("jO[^KZ")
        '
        'ScanNowButton, CancelButton, StartCleanButton, ScanCountLabel, ScanProgressLabel
        '
        Me.ScanNowButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ScanNowButton.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.ScanNowButton.Location = New System.Drawing.Point(12, 76)
        Me.ScanNowButton.Size = New System.Drawing.Size(120, 35)
        Me.ScanNowButton.Text = "Scan"
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton.Location = New System.Drawing.Point(140, 76)
        Me.CancelButton.Size = New System.Drawing.Size(120, 35)
        Me.CancelButton.Text = "Cancel"
        Me.StartCleanButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.StartCleanButton.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.StartCleanButton.Location = New System.Drawing.Point(268, 76)
        Me.StartCleanButton.Size = New System.Drawing.Size(120, 35)
        Me.StartCleanButton.Text = "Clean"
        Me.ScanCountLabel.AutoSize = True
        Me.ScanCountLabel.Font = New System.Drawing.Font(StringDecoder.aud("~MV^S"), 12.75!, System.Drawing.FontStyle.Bold)
        Me.ScanCountLabel.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.ScanCountLabel.Location = New System.Drawing.Point(410, 82)
        Me.ScanCountLabel.Text = "0"
        Me.ScanProgressLabel.AutoSize = True
        Me.ScanProgressLabel.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.ScanProgressLabel.Location = New System.Drawing.Point(500, 86)
        '
        'RestorePointList
        '
        Me.RestorePointList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NameColumnHeader, Me.DateColumnHeader, Me.TypeColumnHeader, Me.SizeColumnHeader})
        Me.RestorePointList.FullRowSelect = True
        Me.RestorePointList.Location = New System.Drawing.Point(12, 124)
        Me.RestorePointList.Size = New System.Drawing.Size(560, 300)
        Me.RestorePointList.UseCompatibleStateImageBehavior = False
        Me.RestorePointList.View = System.Windows.Forms.View.Details
        Me.NameColumnHeader.Text = "Restore point"
        Me.NameColumnHeader.Width = 220
        Me.DateColumnHeader.Text = "Created"
        Me.DateColumnHeader.Width = 160
        Me.TypeColumnHeader.Text = "Type"
        Me.TypeColumnHeader.Width = 80
        Me.SizeColumnHeader.Text = "Number"
        Me.SizeColumnHeader.Width = 80
        '
        'toolboxtab: Panel13 with Label27 opens the installed programs
        '
        Me.toolboxtab.Controls.Add(Me.Panel13)
        Me.toolboxtab.Location = New System.Drawing.Point(584, 124)
        Me.toolboxtab.Size = New System.Drawing.Size(164, 300)
        Me.Panel13.BackColor = System.Drawing.Color.FromArgb(52, 52, 52)
        Me.Panel13.Controls.Add(Me.Label27)
        Me.Panel13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel13.Size = New System.Drawing.Size(164, 40)
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label27.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label27.Text = "Installed programs"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BottomDockInfo: the licence state and its button
        '
        Me.BottomDockInfo.BackColor = System.Drawing.Color.FromArgb(52, 52, 52)
        Me.BottomDockInfo.Controls.Add(Me.FooterStatusLabel)
        Me.BottomDockInfo.Controls.Add(Me.FooterActionButton)
        Me.BottomDockInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomDockInfo.Size = New System.Drawing.Size(760, 48)
        Me.FooterStatusLabel.AutoSize = True
        Me.FooterStatusLabel.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.FooterStatusLabel.Location = New System.Drawing.Point(12, 17)
        Me.FooterStatusLabel.Text = StringDecoder.Decode("fPJ" & ChrW(31) & "^MZ" & ChrW(31) & "JLVQX" & ChrW(31) & "YMZZ" & ChrW(31) & "IZMLVPQ")
        Me.FooterActionButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FooterActionButton.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.FooterActionButton.Location = New System.Drawing.Point(588, 7)
        Me.FooterActionButton.Size = New System.Drawing.Size(160, 34)
        Me.FooterActionButton.Text = StringDecoder.Decode("jOXM^[Z" & ChrW(31) & "KP" & ChrW(31) & "omp")
        AddHandler Me.FooterActionButton.Click, AddressOf Me.ShowLicenseDialog
        '
        'NotifyIcon1 with ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.CloseToolStripMenuItem})
        Me.OpenToolStripMenuItem.Text = "Open"
        Me.CloseToolStripMenuItem.Text = "Close"
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = Me.Icon
        Me.NotifyIcon1.Text = Me.AppTitle.Text
        Me.NotifyIcon1.Visible = True
        '
        'ExpiryTimer checks the trial every second.
        '
        Me.ExpiryTimer.Interval = 1000
        Me.ProtectionTimer.Interval = 1000
        '
        'Main
        '
        Me.BackColor = System.Drawing.Color.FromArgb(41, 41, 41)
        Me.ClientSize = New System.Drawing.Size(760, 480)
        Me.Controls.Add(Me.toolboxtab)
        Me.Controls.Add(Me.RestorePointList)
        Me.Controls.Add(Me.ScanProgressLabel)
        Me.Controls.Add(Me.ScanCountLabel)
        Me.Controls.Add(Me.StartCleanButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.ScanNowButton)
        Me.Controls.Add(Me.BottomDockInfo)
        Me.Controls.Add(Me.FormMenu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Me.AppTitle.Text
        Me.FormMenu.ResumeLayout(False)
        Me.FormMenu.PerformLayout()
        Me.toolboxtab.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.BottomDockInfo.ResumeLayout(False)
        Me.BottomDockInfo.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
End Namespace
