Namespace ___codefort
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InstalledProgramsForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InstalledProgramsForm))
        Me.IconList = New System.Windows.Forms.ImageList(Me.components)
        Me.UninstallButton = New System.Windows.Forms.Button()
        Me.TitleBar = New System.Windows.Forms.Panel()
        Me.MinimizeButton = New System.Windows.Forms.Button()
        Me.SubtitleLabel = New System.Windows.Forms.Label()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.ListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RemoveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecondSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FirstSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SearchOnlineMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThirdSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ProgramListView = New System.Windows.Forms.ListView()
        Me.FileNameColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.PublisherColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.ThirdColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.FourthColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.FifthColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.SixthColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.TitleBar.SuspendLayout()
        Me.ListContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'IconList
        '
        Me.IconList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.IconList.ImageSize = New System.Drawing.Size(18, 18)
        Me.IconList.TransparentColor = System.Drawing.Color.Transparent
        '
        'UninstallButton
        '
        Me.UninstallButton.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.UninstallButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.UninstallButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.UninstallButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UninstallButton.Font = New System.Drawing.Font(StringDecoder.aud("lZXPZ" & ChrW(31) & "jv"), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UninstallButton.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.UninstallButton.Location = New System.Drawing.Point(12, 434)
        Me.UninstallButton.Name = StringDecoder.aud("}JKKPQ" & ChrW(6))
        Me.UninstallButton.Size = New System.Drawing.Size(634, 35)
        Me.UninstallButton.TabIndex = 73
        Me.UninstallButton.Text = StringDecoder.aud("jQVQLK^SS" & ChrW(31) & "|WZ\TZ[" & ChrW(31) & "oMPXM^R")
        Me.UninstallButton.UseVisualStyleBackColor = True
        '
        'TitleBar
        '
        Me.TitleBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.TitleBar.Controls.Add(Me.MinimizeButton)
        Me.TitleBar.Controls.Add(Me.SubtitleLabel)
        Me.TitleBar.Controls.Add(Me.CloseButton)
        Me.TitleBar.Controls.Add(Me.TitleLabel)
        Me.TitleBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.TitleBar.Location = New System.Drawing.Point(0, 0)
        Me.TitleBar.Name = StringDecoder.aud("yPMRrZQJ")
        Me.TitleBar.Size = New System.Drawing.Size(658, 67)
        Me.TitleBar.TabIndex = 74
        '
        'MinimizeButton
        '
        Me.MinimizeButton.BackColor = System.Drawing.Color.Transparent
        Me.MinimizeButton.FlatAppearance.BorderSize = 0
        Me.MinimizeButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MinimizeButton.Font = New System.Drawing.Font(StringDecoder.aud("hZ][VQXL"), 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.MinimizeButton.ForeColor = System.Drawing.Color.White
        Me.MinimizeButton.Location = New System.Drawing.Point(587, 4)
        Me.MinimizeButton.Name = StringDecoder.aud("}JKKPQ" & ChrW(14) & ChrW(10))
        Me.MinimizeButton.Size = New System.Drawing.Size(30, 30)
        Me.MinimizeButton.TabIndex = 74
        Me.MinimizeButton.Text = StringDecoder.aud(ChrW(15))
        Me.MinimizeButton.UseVisualStyleBackColor = False
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.AutoSize = True
        Me.SubtitleLabel.Font = New System.Drawing.Font(StringDecoder.aud("~MV^S"), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubtitleLabel.ForeColor = System.Drawing.SystemColors.Control
        Me.SubtitleLabel.Location = New System.Drawing.Point(37, 35)
        Me.SubtitleLabel.Name = StringDecoder.aud("s^]ZS" & ChrW(10))
        Me.SubtitleLabel.Size = New System.Drawing.Size(76, 16)
        Me.SubtitleLabel.TabIndex = 7
        Me.SubtitleLabel.Text = StringDecoder.aud("jQVQLK^SSZM")
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.Color.Transparent
        Me.CloseButton.FlatAppearance.BorderSize = 0
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CloseButton.Font = New System.Drawing.Font(StringDecoder.aud("hZ][VQXL"), 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.CloseButton.ForeColor = System.Drawing.Color.White
        Me.CloseButton.Location = New System.Drawing.Point(622, 4)
        Me.CloseButton.Name = StringDecoder.aud("}JKKPQ" & ChrW(14) & ChrW(8))
        Me.CloseButton.Size = New System.Drawing.Size(30, 30)
        Me.CloseButton.TabIndex = 73
        Me.CloseButton.Text = StringDecoder.aud("M")
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font(StringDecoder.aud("~MV^S"), 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.SystemColors.Control
        Me.TitleLabel.Location = New System.Drawing.Point(3, 9)
        Me.TitleLabel.Name = StringDecoder.aud("~OOkVKSZ")
        Me.TitleLabel.Size = New System.Drawing.Size(187, 19)
        Me.TitleLabel.TabIndex = 2
        Me.TitleLabel.Text = StringDecoder.aud("gIVMJL" & ChrW(31) & "oZMLPQ^S" & ChrW(31) & "|SZ^QZM")
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ListContextMenu
        '
        Me.ListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveMenuItem, Me.SecondSeparator, Me.RefreshMenuItem, Me.FirstSeparator, Me.SearchOnlineMenuItem, Me.ThirdSeparator})
        Me.ListContextMenu.Name = StringDecoder.aud("|PQKZGKrZQJlKMVO" & ChrW(14))
        Me.ListContextMenu.Size = New System.Drawing.Size(148, 88)
        '
        'RemoveMenuItem
        '
        Me.RemoveMenuItem.Name = StringDecoder.aud("mZRPIZkWVLx^RZkPPSlKMVOrZQJvKZR")
        Me.RemoveMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.RemoveMenuItem.Text = StringDecoder.aud("jQVQLK^SS")
        '
        'SecondSeparator
        '
        Me.SecondSeparator.Name = StringDecoder.aud("kPPSlKMVOlZO^M^KPM" & ChrW(13))
        Me.SecondSeparator.Size = New System.Drawing.Size(144, 6)
        '
        'RefreshMenuItem
        '
        Me.RefreshMenuItem.Name = StringDecoder.aud("mZYMZLWkPPSlKMVOrZQJvKZR")
        Me.RefreshMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.RefreshMenuItem.Text = StringDecoder.aud("mZYMZLW")
        '
        'FirstSeparator
        '
        Me.FirstSeparator.Name = StringDecoder.aud("kPPSlKMVOlZO^M^KPM" & ChrW(14))
        Me.FirstSeparator.Size = New System.Drawing.Size(144, 6)
        '
        'SearchOnlineMenuItem
        '
        Me.SearchOnlineMenuItem.Name = StringDecoder.aud("lZ^M\WpQSVQZkPPSlKMVOrZQJvKZR")
        Me.SearchOnlineMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.SearchOnlineMenuItem.Text = StringDecoder.aud("lZ^M\W" & ChrW(31) & "pQSVQZ")
        '
        'ThirdSeparator
        '
        Me.ThirdSeparator.Name = StringDecoder.aud("kPPSlKMVOlZO^M^KPM" & ChrW(12))
        Me.ThirdSeparator.Size = New System.Drawing.Size(144, 6)
        '
        'ProgramListView
        '
        Me.ProgramListView.CheckBoxes = True
        Me.ProgramListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.FileNameColumnHeader, Me.PublisherColumnHeader, Me.ThirdColumnHeader, Me.FourthColumnHeader, Me.FifthColumnHeader, Me.SixthColumnHeader})
        Me.ProgramListView.ContextMenuStrip = Me.ListContextMenu
        Me.ProgramListView.Font = New System.Drawing.Font(StringDecoder.aud("rV\MPLPYK" & ChrW(31) & "l^QL" & ChrW(31) & "lZMVY"), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramListView.FullRowSelect = True
        Me.ProgramListView.GridLines = True
        Me.ProgramListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ProgramListView.Location = New System.Drawing.Point(0, 69)
        Me.ProgramListView.MultiSelect = False
        Me.ProgramListView.Name = StringDecoder.aud("sVLKiVZH" & ChrW(14))
        Me.ProgramListView.Size = New System.Drawing.Size(658, 359)
        Me.ProgramListView.SmallImageList = Me.IconList
        Me.ProgramListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ProgramListView.TabIndex = 76
        Me.ProgramListView.UseCompatibleStateImageBehavior = False
        Me.ProgramListView.View = System.Windows.Forms.View.Details
        '
        'FileNameColumnHeader
        '
        Me.FileNameColumnHeader.Text = StringDecoder.aud("yVSZ" & ChrW(31) & "q^RZ")
        Me.FileNameColumnHeader.Width = 166
        '
        'PublisherColumnHeader
        '
        Me.PublisherColumnHeader.Text = ""
        Me.PublisherColumnHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PublisherColumnHeader.Width = 147
        '
        'ThirdColumnHeader
        '
        Me.ThirdColumnHeader.Text = StringDecoder.aud("lVEZ")
        Me.ThirdColumnHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ThirdColumnHeader.Width = 89
        '
        'FourthColumnHeader
        '
        Me.FourthColumnHeader.Text = ""
        Me.FourthColumnHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.FourthColumnHeader.Width = 122
        '
        'FifthColumnHeader
        '
        Me.FifthColumnHeader.DisplayIndex = 5
        Me.FifthColumnHeader.Text = StringDecoder.aud("vQLK^SS" & ChrW(31) & "{^KZ")
        Me.FifthColumnHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.FifthColumnHeader.Width = 130
        '
        'SixthColumnHeader
        '
        Me.SixthColumnHeader.DisplayIndex = 4
        Me.SixthColumnHeader.Text = StringDecoder.aud("JQVQ")
        Me.SixthColumnHeader.Width = 0
        '
        'InstalledProgramsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(658, 481)
        Me.Controls.Add(Me.ProgramListView)
        Me.Controls.Add(Me.TitleBar)
        Me.Controls.Add(Me.UninstallButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject(StringDecoder.aud(ChrW(27) & "KWVL" & ChrW(17) & "v\PQ")), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = StringDecoder.aud("jQVQLK^SZM")
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringDecoder.aud("jQVQLK^SSZM")
        Me.TitleBar.ResumeLayout(False)
        Me.TitleBar.PerformLayout()
        Me.ListContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents IconList As System.Windows.Forms.ImageList
    Friend WithEvents UninstallButton As System.Windows.Forms.Button
    Friend WithEvents TitleBar As System.Windows.Forms.Panel
    Friend WithEvents MinimizeButton As System.Windows.Forms.Button
    Friend WithEvents SubtitleLabel As System.Windows.Forms.Label
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents ListContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecondSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FirstSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SearchOnlineMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThirdSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProgramListView As System.Windows.Forms.ListView
    Friend WithEvents FileNameColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents PublisherColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ThirdColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents FourthColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents SixthColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents FifthColumnHeader As System.Windows.Forms.ColumnHeader
End Class
End Namespace
