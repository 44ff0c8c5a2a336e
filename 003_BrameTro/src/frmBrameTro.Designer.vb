<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBrameTro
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBrameTro))
        Me.tsMain = New System.Windows.Forms.ToolStrip
        Me.tsbNewSearch = New System.Windows.Forms.ToolStripButton
        Me.tsbAutoSearch = New System.Windows.Forms.ToolStripButton
        Me.barSearches = New DevComponents.DotNetBar.Bar
        Me.tmrAutoSearch = New System.Windows.Forms.Timer(Me.components)
        Me.tsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNewSearch, Me.tsbAutoSearch})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(1292, 25)
        Me.tsMain.TabIndex = 0
        '
        'tsbNewSearch
        '
        Me.tsbNewSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbNewSearch.Name = "tsbNewSearch"
        Me.tsbNewSearch.Text = "New Search"
        Me.tsbNewSearch.ToolTipText = "Open a new search in its own tab."
        '
        'tsbAutoSearch
        '
        Me.tsbAutoSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbAutoSearch.Name = "tsbAutoSearch"
        Me.tsbAutoSearch.Text = "Start Auto Search"
        Me.tsbAutoSearch.ToolTipText = "Run the searches set to Run as Auto Search now and every 15 minutes."
        '
        'barSearches
        '
        Me.barSearches.Dock = System.Windows.Forms.DockStyle.Fill
        Me.barSearches.Location = New System.Drawing.Point(0, 25)
        Me.barSearches.Name = "barSearches"
        Me.barSearches.Size = New System.Drawing.Size(1292, 860)
        Me.barSearches.TabIndex = 1
        '
        'tmrAutoSearch
        '
        Me.tmrAutoSearch.Interval = 900000
        '
        'frmBrameTro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1292, 885)
        Me.Controls.Add(Me.barSearches)
        Me.Controls.Add(Me.tsMain)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBrameTro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BrameTro"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNewSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbAutoSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents barSearches As DevComponents.DotNetBar.Bar
    Friend WithEvents tmrAutoSearch As System.Windows.Forms.Timer
End Class
