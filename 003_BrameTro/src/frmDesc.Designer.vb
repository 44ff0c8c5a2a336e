<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDesc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDesc))
        Me.pnlDesc = New DevComponents.DotNetBar.PanelEx
        Me.wbbListing = New System.Windows.Forms.WebBrowser
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtNotes = New System.Windows.Forms.RichTextBox
        Me.txtDesc = New System.Windows.Forms.RichTextBox
        Me.lblDate = New System.Windows.Forms.Label
        Me.llblTitle = New System.Windows.Forms.LinkLabel
        Me.btnRespondNow = New DevComponents.DotNetBar.ButtonX
        Me.btnDelete = New DevComponents.DotNetBar.ButtonX
        Me.btnOK = New DevComponents.DotNetBar.ButtonX
        Me.pnlDesc.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlDesc
        '
        Me.pnlDesc.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlDesc.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.pnlDesc.Controls.Add(Me.wbbListing)
        Me.pnlDesc.Controls.Add(Me.Label1)
        Me.pnlDesc.Controls.Add(Me.txtNotes)
        Me.pnlDesc.Controls.Add(Me.txtDesc)
        Me.pnlDesc.Controls.Add(Me.lblDate)
        Me.pnlDesc.Controls.Add(Me.llblTitle)
        Me.pnlDesc.Controls.Add(Me.btnRespondNow)
        Me.pnlDesc.Controls.Add(Me.btnDelete)
        Me.pnlDesc.Controls.Add(Me.btnOK)
        Me.pnlDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDesc.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlDesc.Location = New System.Drawing.Point(0, 0)
        Me.pnlDesc.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlDesc.Name = "pnlDesc"
        Me.pnlDesc.Size = New System.Drawing.Size(972, 710)
        Me.pnlDesc.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlDesc.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.pnlDesc.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.pnlDesc.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlDesc.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlDesc.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlDesc.Style.GradientAngle = 90
        Me.pnlDesc.TabIndex = 0
        '
        'wbbListing
        '
        Me.wbbListing.Dock = System.Windows.Forms.DockStyle.Top
        Me.wbbListing.Location = New System.Drawing.Point(0, 0)
        Me.wbbListing.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbbListing.Name = "wbbListing"
        Me.wbbListing.Size = New System.Drawing.Size(972, 540)
        Me.wbbListing.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(13, 543)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 19)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Notes"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNotes
        '
        Me.txtNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.BulletIndent = 2
        Me.txtNotes.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNotes.Location = New System.Drawing.Point(15, 566)
        Me.txtNotes.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNotes.MaxLength = 5000
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ShowSelectionMargin = True
        Me.txtNotes.Size = New System.Drawing.Size(940, 74)
        Me.txtNotes.TabIndex = 3
        Me.txtNotes.Text = ""
        '
        'txtDesc
        '
        Me.txtDesc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDesc.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc.Location = New System.Drawing.Point(15, 45)
        Me.txtDesc.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.ReadOnly = True
        Me.txtDesc.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtDesc.Size = New System.Drawing.Size(940, 398)
        Me.txtDesc.TabIndex = 2
        Me.txtDesc.Text = ""
        '
        'lblDate
        '
        Me.lblDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDate.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.ForeColor = System.Drawing.Color.Black
        Me.lblDate.Location = New System.Drawing.Point(550, 2)
        Me.lblDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(409, 28)
        Me.lblDate.TabIndex = 1
        Me.lblDate.Text = "Date"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'llblTitle
        '
        Me.llblTitle.AutoSize = True
        Me.llblTitle.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llblTitle.Location = New System.Drawing.Point(12, 12)
        Me.llblTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.llblTitle.Name = "llblTitle"
        Me.llblTitle.Size = New System.Drawing.Size(84, 19)
        Me.llblTitle.TabIndex = 0
        Me.llblTitle.TabStop = True
        Me.llblTitle.Text = "LinkLabel1"
        '
        'btnRespondNow
        '
        Me.btnRespondNow.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnRespondNow.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnRespondNow.BackColor = System.Drawing.Color.Transparent
        Me.btnRespondNow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnRespondNow.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnRespondNow.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRespondNow.ForeColor = System.Drawing.Color.Black
        Me.btnRespondNow.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btnRespondNow.HoverImage = My.Resources.Resources.respond_highlight
        Me.btnRespondNow.Image = My.Resources.Resources.respond_gray
        Me.btnRespondNow.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnRespondNow.Location = New System.Drawing.Point(426, 639)
        Me.btnRespondNow.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRespondNow.Name = "btnRespondNow"
        Me.btnRespondNow.PressedImage = My.Resources.Resources.respond_highlight
        Me.btnRespondNow.Size = New System.Drawing.Size(120, 46)
        Me.btnRespondNow.TabIndex = 7
        Me.btnRespondNow.Tooltip = "Open the Craig's List item web page."
        Me.btnRespondNow.Visible = False
        '
        'btnDelete
        '
        Me.btnDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnDelete.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.Black
        Me.btnDelete.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btnDelete.HoverImage = My.Resources.Resources.delete_highlight
        Me.btnDelete.Image = My.Resources.Resources.delete_gray
        Me.btnDelete.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnDelete.Location = New System.Drawing.Point(12, 639)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.PressedImage = My.Resources.Resources.delete_highlight
        Me.btnDelete.Size = New System.Drawing.Size(120, 46)
        Me.btnDelete.TabIndex = 6
        Me.btnDelete.Tooltip = "Delete the item from the list."
        '
        'btnOK
        '
        Me.btnOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnOK.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.Black
        Me.btnOK.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btnOK.HoverImage = My.Resources.Resources.ok_highlight
        Me.btnOK.Image = My.Resources.Resources.ok_gray
        Me.btnOK.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnOK.Location = New System.Drawing.Point(839, 639)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.PressedImage = My.Resources.Resources.ok_highlight
        Me.btnOK.Size = New System.Drawing.Size(120, 46)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Tooltip = "Save notes and return to list."
        '
        'frmDesc
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(972, 710)
        Me.Controls.Add(Me.pnlDesc)
        Me.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDesc"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Item Detail"
        Me.pnlDesc.ResumeLayout(False)
        Me.pnlDesc.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlDesc As DevComponents.DotNetBar.PanelEx
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents llblTitle As System.Windows.Forms.LinkLabel
    Friend WithEvents txtDesc As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.RichTextBox
    Friend WithEvents btnOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnDelete As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnRespondNow As DevComponents.DotNetBar.ButtonX
    Friend WithEvents wbbListing As System.Windows.Forms.WebBrowser
End Class
