<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SplashForm))
        Me.MenuPanel = New System.Windows.Forms.Panel()
        Me.MinimizeButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.Subtitle = New System.Windows.Forms.Label()
        Me.AppTitle = New System.Windows.Forms.Label()
        Me.KeyLabelLower = New System.Windows.Forms.Label()
        Me.ValueLabelTop = New System.Windows.Forms.Label()
        Me.SerialLabel = New System.Windows.Forms.Label()
        Me.KeyLabelTop = New System.Windows.Forms.Label()
        Me.KeyLabelBottom = New System.Windows.Forms.Label()
        Me.ProtimeLabel = New System.Windows.Forms.Label()
        Me.MenuPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuPanel
        '
        Me.MenuPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.MenuPanel.Controls.Add(Me.MinimizeButton)
        Me.MenuPanel.Controls.Add(Me.CloseButton)
        Me.MenuPanel.Controls.Add(Me.Subtitle)
        Me.MenuPanel.Controls.Add(Me.AppTitle)
        Me.MenuPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.MenuPanel.Location = New System.Drawing.Point(0, 0)
        Me.MenuPanel.Name = StringDecoder.aud("yPMRrZQJ")
        Me.MenuPanel.Size = New System.Drawing.Size(615, 60)
        Me.MenuPanel.TabIndex = 67
        '
        'MinimizeButton
        '
        Me.MinimizeButton.FlatAppearance.BorderSize = 0
        Me.MinimizeButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Lime
        Me.MinimizeButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.MinimizeButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MinimizeButton.Font = New System.Drawing.Font(StringDecoder.aud("hZ][VQXL"), 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.MinimizeButton.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.MinimizeButton.Location = New System.Drawing.Point(523, 0)
        Me.MinimizeButton.Name = StringDecoder.aud("}JKKPQ" & vbCr)
        Me.MinimizeButton.Size = New System.Drawing.Size(43, 36)
        Me.MinimizeButton.TabIndex = 76
        Me.MinimizeButton.Text = StringDecoder.aud(ChrW(15))
        Me.MinimizeButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.FlatAppearance.BorderSize = 0
        Me.CloseButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Lime
        Me.CloseButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CloseButton.Font = New System.Drawing.Font(StringDecoder.aud("hZ][VQXL"), 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.CloseButton.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CloseButton.Location = New System.Drawing.Point(572, 0)
        Me.CloseButton.Name = StringDecoder.aud("}JKKPQ" & ChrW(14))
        Me.CloseButton.Size = New System.Drawing.Size(43, 36)
        Me.CloseButton.TabIndex = 72
        Me.CloseButton.Text = StringDecoder.aud("M")
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'Subtitle
        '
        Me.Subtitle.AutoSize = True
        Me.Subtitle.Font = New System.Drawing.Font(StringDecoder.aud("~MV^S"), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Subtitle.ForeColor = System.Drawing.SystemColors.Control
        Me.Subtitle.Location = New System.Drawing.Point(53, 35)
        Me.Subtitle.Name = StringDecoder.aud("s^]ZS" & vbLf)
        Me.Subtitle.Size = New System.Drawing.Size(112, 16)
        Me.Subtitle.TabIndex = 7
        Me.Subtitle.Text = StringDecoder.aud("r^Q^XZ" & ChrW(31) & "sV\ZQLZ")
        '
        'AppTitle
        '
        Me.AppTitle.AutoSize = True
        Me.AppTitle.Font = New System.Drawing.Font(StringDecoder.aud("~MV^S"), 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AppTitle.ForeColor = System.Drawing.SystemColors.Control
        Me.AppTitle.Location = New System.Drawing.Point(3, 9)
        Me.AppTitle.Name = StringDecoder.aud("~OOkVKSZ")
        Me.AppTitle.Size = New System.Drawing.Size(198, 19)
        Me.AppTitle.TabIndex = 2
        Me.AppTitle.Text = StringDecoder.aud("gIVMJL" & ChrW(31) & "oZMLPQ^S" & ChrW(31) & "|SZ^QZM")
        Me.AppTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'KeyLabelLower
        '
        Me.KeyLabelLower.AutoSize = True
        Me.KeyLabelLower.Font = New System.Drawing.Font(StringDecoder.aud("lZXPZ" & ChrW(31) & "jv"), 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyLabelLower.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.KeyLabelLower.Location = New System.Drawing.Point(12, 128)
        Me.KeyLabelLower.Name = StringDecoder.aud("s^]ZS" & ChrW(7))
        Me.KeyLabelLower.Size = New System.Drawing.Size(143, 30)
        Me.KeyLabelLower.TabIndex = 71
        Me.KeyLabelLower.Text = StringDecoder.aud("sV\ZQLZ" & ChrW(31) & "\P[Z" & ChrW(5) & ChrW(31))
        '
        'ValueLabelTop
        '
        Me.ValueLabelTop.AutoSize = True
        Me.ValueLabelTop.Font = New System.Drawing.Font(StringDecoder.aud("lZXPZ" & ChrW(31) & "jv"), 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueLabelTop.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.ValueLabelTop.Location = New System.Drawing.Point(166, 76)
        Me.ValueLabelTop.Name = StringDecoder.aud("s^]ZS" & vbTab)
        Me.ValueLabelTop.Size = New System.Drawing.Size(70, 30)
        Me.ValueLabelTop.TabIndex = 70
        Me.ValueLabelTop.Text = StringDecoder.aud("~\KVIZ")
        '
        'SerialLabel
        '
        Me.SerialLabel.AutoSize = True
        Me.SerialLabel.Font = New System.Drawing.Font(StringDecoder.aud("lZXPZ" & ChrW(31) & "jv"), 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SerialLabel.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.SerialLabel.Location = New System.Drawing.Point(166, 128)
        Me.SerialLabel.Name = StringDecoder.aud("s^]ZS" & ChrW(14))
        Me.SerialLabel.Size = New System.Drawing.Size(64, 30)
        Me.SerialLabel.TabIndex = 69
        Me.SerialLabel.Text = StringDecoder.aud("qPQZ")
        '
        'KeyLabelTop
        '
        Me.KeyLabelTop.AutoSize = True
        Me.KeyLabelTop.Font = New System.Drawing.Font(StringDecoder.aud("lZXPZ" & ChrW(31) & "jv"), 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyLabelTop.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.KeyLabelTop.Location = New System.Drawing.Point(12, 76)
        Me.KeyLabelTop.Name = StringDecoder.aud("s^]ZS" & ChrW(14) & ChrW(14))
        Me.KeyLabelTop.Size = New System.Drawing.Size(80, 30)
        Me.KeyLabelTop.TabIndex = 68
        Me.KeyLabelTop.Text = StringDecoder.aud("lK^KJL" & ChrW(5) & ChrW(31))
        '
        'KeyLabelBottom
        '
        Me.KeyLabelBottom.AutoSize = True
        Me.KeyLabelBottom.Font = New System.Drawing.Font(StringDecoder.aud("lZXPZ" & ChrW(31) & "jv"), 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyLabelBottom.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.KeyLabelBottom.Location = New System.Drawing.Point(12, 182)
        Me.KeyLabelBottom.Name = StringDecoder.aud("s^]ZS" & vbCr)
        Me.KeyLabelBottom.Size = New System.Drawing.Size(111, 30)
        Me.KeyLabelBottom.TabIndex = 73
        Me.KeyLabelBottom.Text = StringDecoder.aud("i^SV[" & ChrW(31) & "jQKVS" & ChrW(5))
        '
        'ProtimeLabel
        '
        Me.ProtimeLabel.AutoSize = True
        Me.ProtimeLabel.Font = New System.Drawing.Font(StringDecoder.aud("lZXPZ" & ChrW(31) & "jv"), 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProtimeLabel.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.ProtimeLabel.Location = New System.Drawing.Point(166, 182)
        Me.ProtimeLabel.Name = StringDecoder.aud("s^]ZS" & ChrW(12))
        Me.ProtimeLabel.Size = New System.Drawing.Size(87, 30)
        Me.ProtimeLabel.TabIndex = 72
        Me.ProtimeLabel.Text = ""
        '
        'SplashForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(615, 224)
        Me.Controls.Add(Me.KeyLabelBottom)
        Me.Controls.Add(Me.ProtimeLabel)
        Me.Controls.Add(Me.MenuPanel)
        Me.Controls.Add(Me.KeyLabelLower)
        Me.Controls.Add(Me.ValueLabelTop)
        Me.Controls.Add(Me.SerialLabel)
        Me.Controls.Add(Me.KeyLabelTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject(StringDecoder.aud(ChrW(27) & "KWVL" & ChrW(17) & "v\PQ")), System.Drawing.Icon)
        Me.Name = StringDecoder.aud("R^Q^XZSV\ZQLZ")
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringDecoder.aud("r^Q^XZ" & ChrW(31) & "sV\ZQLZ")
        Me.MenuPanel.ResumeLayout(False)
        Me.MenuPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuPanel As System.Windows.Forms.Panel
    Friend WithEvents MinimizeButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents Subtitle As System.Windows.Forms.Label
    Friend WithEvents AppTitle As System.Windows.Forms.Label
    Friend WithEvents KeyLabelLower As System.Windows.Forms.Label
    Friend WithEvents ValueLabelTop As System.Windows.Forms.Label
    Friend WithEvents SerialLabel As System.Windows.Forms.Label
    Friend WithEvents KeyLabelTop As System.Windows.Forms.Label
    Friend WithEvents KeyLabelBottom As System.Windows.Forms.Label
    Friend WithEvents ProtimeLabel As System.Windows.Forms.Label
End Class
