''' <summary>
''' The results of a scan: every trace found, checked for cleaning. After a clean it is shown again
''' as the report.
''' </summary>
Public NotInheritable Class clearlist
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows are read by index: the item text is the path or key, subitem 1 the size, and subitem 2
    ''' the section code that the cleaning reads to choose how a checked row is deleted.
    ''' </summary>
    Friend WithEvents registrylistview As System.Windows.Forms.ListView
    Friend WithEvents PathColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents SizeColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents SectionColumnHeader As System.Windows.Forms.ColumnHeader

    Public Sub New()
        Me.registrylistview = New System.Windows.Forms.ListView()
        Me.PathColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.SizeColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.SectionColumnHeader = New System.Windows.Forms.ColumnHeader()
        ' SuspendLayout holds layout back until every property is set. ResumeLayout(False) then
        ' skips an immediate layout pass, which is left to the first show.
        Me.SuspendLayout()
        Me.PathColumnHeader.Text = "Path"
        Me.PathColumnHeader.Width = 420
        Me.SizeColumnHeader.Text = "Size"
        Me.SizeColumnHeader.Width = 130
        Me.SectionColumnHeader.Text = "Section"
        Me.SectionColumnHeader.Width = 100
        ' Check boxes mark what gets cleaned: only checked rows are deleted, and an unchecked key
        ' is left standing.
        Me.registrylistview.CheckBoxes = True
        Me.registrylistview.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.PathColumnHeader, Me.SizeColumnHeader, Me.SectionColumnHeader})
        ' Fill makes the list cover the whole 680 by 420 client area and resize with the form.
        Me.registrylistview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.registrylistview.FullRowSelect = True
        Me.registrylistview.UseCompatibleStateImageBehavior = False
        Me.registrylistview.View = System.Windows.Forms.View.Details
        Me.BackColor = System.Drawing.Color.FromArgb(41, 41, 41)
        Me.ClientSize = New System.Drawing.Size(680, 420)
        Me.Controls.Add(Me.registrylistview)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Results"
        Me.ResumeLayout(False)
    End Sub

End Class
