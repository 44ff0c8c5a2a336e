<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSearchPackage
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.nplSearchCriteria = New DevComponents.DotNetBar.NavigationPane
        Me.nppLocation = New DevComponents.DotNetBar.NavigationPanePanel
        Me.lstStates = New System.Windows.Forms.ListBox
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX
        Me.lstCities = New System.Windows.Forms.ListBox
        Me.cboCountry = New System.Windows.Forms.ComboBox
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.btnLocation = New DevComponents.DotNetBar.ButtonItem
        Me.nppCriteria = New DevComponents.DotNetBar.NavigationPanePanel
        Me.txtExclude = New System.Windows.Forms.TextBox
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX
        Me.chkHasPicture = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkTitlesOnly = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.txtQuery = New System.Windows.Forms.TextBox
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX
        Me.lstSubCategories = New System.Windows.Forms.ListBox
        Me.cboCategory = New System.Windows.Forms.ComboBox
        Me.grpForSale = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX
        Me.mtxtMaxPrice = New System.Windows.Forms.MaskedTextBox
        Me.mtxtMinPrice = New System.Windows.Forms.MaskedTextBox
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX
        Me.grpJobs = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.chkNonProfit = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkPartTime = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkInternship = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkContract = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkTelecomute = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.grpGigs = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.rdoAllPay = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.rdoNoPay = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.rdoPay = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.btnCriteria = New DevComponents.DotNetBar.ButtonItem
        Me.nppOptions = New DevComponents.DotNetBar.NavigationPanePanel
        Me.chkEnabled = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkSaveOnExit = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.txtSearchDesc = New System.Windows.Forms.TextBox
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX
        Me.txtSearchName = New System.Windows.Forms.TextBox
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX
        Me.btnOptions = New DevComponents.DotNetBar.ButtonItem
        Me.tcSearchResults = New DevComponents.DotNetBar.TabControl
        Me.tcpAllResults = New DevComponents.DotNetBar.TabControlPanel
        Me.tabAllResults = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.tcpNewResults = New DevComponents.DotNetBar.TabControlPanel
        Me.tabNewResults = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnlUserFilter = New DevComponents.DotNetBar.PanelEx
        Me.prgSearchProgress = New System.Windows.Forms.ProgressBar
        Me.lblTitle = New DevComponents.DotNetBar.LabelX
        Me.sttSP = New DevComponents.DotNetBar.SuperTooltip
        Me.pnlResults = New DevComponents.DotNetBar.PanelEx
        Me.lblSearchStatus = New DevComponents.DotNetBar.LabelX
        Me.btnClearResults = New DevComponents.DotNetBar.ButtonX
        Me.btnRefresh = New DevComponents.DotNetBar.ButtonX
        Me.chkVisualAlert = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkAudioAlert = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.grdNewResults = New BrameTro.Controls.ctrlGrid
        Me.grdAllResults = New BrameTro.Controls.ctrlGrid
        Me.nplSearchCriteria.SuspendLayout()
        Me.nppLocation.SuspendLayout()
        Me.nppCriteria.SuspendLayout()
        Me.grpForSale.SuspendLayout()
        Me.grpJobs.SuspendLayout()
        Me.grpGigs.SuspendLayout()
        Me.nppOptions.SuspendLayout()
        CType(Me.tcSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcSearchResults.SuspendLayout()
        Me.tcpAllResults.SuspendLayout()
        Me.tcpNewResults.SuspendLayout()
        Me.pnlUserFilter.SuspendLayout()
        Me.pnlResults.SuspendLayout()
        Me.SuspendLayout()
        '
        'nplSearchCriteria
        '
        Me.nplSearchCriteria.AnimationTime = 0
        Me.nplSearchCriteria.AutoSizeButtonImage = False
        Me.nplSearchCriteria.BackColor = System.Drawing.SystemColors.Control
        Me.nplSearchCriteria.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nplSearchCriteria.CanCollapse = True
        Me.nplSearchCriteria.ConfigureAddRemoveVisible = False
        Me.nplSearchCriteria.ConfigureItemVisible = False
        Me.nplSearchCriteria.ConfigureNavOptionsVisible = False
        Me.nplSearchCriteria.ConfigureShowHideVisible = False
        Me.nplSearchCriteria.Controls.Add(Me.nppLocation)
        Me.nplSearchCriteria.Controls.Add(Me.nppCriteria)
        Me.nplSearchCriteria.Controls.Add(Me.nppOptions)
        Me.nplSearchCriteria.Dock = System.Windows.Forms.DockStyle.Left
        Me.nplSearchCriteria.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nplSearchCriteria.ForeColor = System.Drawing.Color.Black
        Me.nplSearchCriteria.ImageSizeSummaryLine = New System.Drawing.Size(32, 32)
        Me.nplSearchCriteria.ItemPaddingBottom = 2
        Me.nplSearchCriteria.ItemPaddingTop = 2
        Me.nplSearchCriteria.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnLocation, Me.btnCriteria, Me.btnOptions})
        Me.nplSearchCriteria.Location = New System.Drawing.Point(0, 0)
        Me.nplSearchCriteria.Name = "nplSearchCriteria"
        Me.nplSearchCriteria.NavigationBarHeight = 169
        Me.nplSearchCriteria.Padding = New System.Windows.Forms.Padding(1)
        Me.nplSearchCriteria.Size = New System.Drawing.Size(283, 833)
        Me.nplSearchCriteria.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.nplSearchCriteria.TabIndex = 0
        '
        '
        '
        Me.nplSearchCriteria.TitlePanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.nplSearchCriteria.TitlePanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.nplSearchCriteria.TitlePanel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nplSearchCriteria.TitlePanel.Location = New System.Drawing.Point(1, 1)
        Me.nplSearchCriteria.TitlePanel.Name = "panelTitle"
        Me.nplSearchCriteria.TitlePanel.Size = New System.Drawing.Size(279, 26)
        '
        '
        '
        Me.nplSearchCriteria.TitlePanel.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.nplSearchCriteria.TitlePanel.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.nplSearchCriteria.TitlePanel.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.nplSearchCriteria.TitlePanel.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.nplSearchCriteria.TitlePanel.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.nplSearchCriteria.TitlePanel.Style.ForeColor.Color = System.Drawing.Color.Black
        Me.nplSearchCriteria.TitlePanel.Style.GradientAngle = 90
        Me.nplSearchCriteria.TitlePanel.Style.MarginLeft = 4
        Me.nplSearchCriteria.TitlePanel.TabIndex = 0
        Me.nplSearchCriteria.TitlePanel.Text = "Step 1. Location"
        '
        'nppLocation
        '
        Me.nppLocation.AutoScroll = True
        Me.nppLocation.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.nppLocation.Controls.Add(Me.lstStates)
        Me.nppLocation.Controls.Add(Me.LabelX3)
        Me.nppLocation.Controls.Add(Me.lstCities)
        Me.nppLocation.Controls.Add(Me.cboCountry)
        Me.nppLocation.Controls.Add(Me.LabelX2)
        Me.nppLocation.Controls.Add(Me.LabelX1)
        Me.nppLocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nppLocation.Location = New System.Drawing.Point(1, 27)
        Me.nppLocation.Name = "nppLocation"
        Me.nppLocation.ParentItem = Me.btnLocation
        Me.nppLocation.Size = New System.Drawing.Size(279, 634)
        '
        '
        '
        Me.nppLocation.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.nppLocation.Style.BackColor1.Color = System.Drawing.Color.Silver
        Me.nppLocation.Style.BackColor2.Color = System.Drawing.Color.Silver
        Me.nppLocation.Style.BorderColor.Color = System.Drawing.Color.Black
        Me.nppLocation.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.nppLocation.Style.GradientAngle = 90
        Me.nppLocation.TabIndex = 2
        '
        'lstStates
        '
        Me.lstStates.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstStates.ItemHeight = 19
        Me.lstStates.Location = New System.Drawing.Point(9, 27)
        Me.lstStates.Name = "lstStates"
        Me.lstStates.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstStates.Size = New System.Drawing.Size(237, 194)
        Me.lstStates.Sorted = True
        Me.lstStates.TabIndex = 2
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX3.ForeColor = System.Drawing.Color.Black
        Me.LabelX3.Location = New System.Drawing.Point(11, 237)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(47, 20)
        Me.LabelX3.TabIndex = 6
        Me.LabelX3.Text = "Cities"
        '
        'lstCities
        '
        Me.lstCities.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCities.ItemHeight = 19
        Me.lstCities.Location = New System.Drawing.Point(10, 263)
        Me.lstCities.Name = "lstCities"
        Me.lstCities.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCities.Size = New System.Drawing.Size(236, 346)
        Me.lstCities.TabIndex = 3
        '
        'cboCountry
        '
        Me.cboCountry.FormattingEnabled = True
        Me.cboCountry.Location = New System.Drawing.Point(10, 27)
        Me.cboCountry.Name = "cboCountry"
        Me.cboCountry.Size = New System.Drawing.Size(236, 27)
        Me.cboCountry.TabIndex = 1
        Me.cboCountry.Visible = False
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Location = New System.Drawing.Point(10, 5)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(53, 20)
        Me.LabelX2.TabIndex = 3
        Me.LabelX2.Text = "States"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX1.Location = New System.Drawing.Point(10, 6)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(66, 20)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "Country"
        Me.LabelX1.Visible = False
        '
        'btnLocation
        '
        Me.btnLocation.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnLocation.Checked = True
        Me.btnLocation.FontBold = True
        Me.btnLocation.ImagePaddingHorizontal = 8
        Me.btnLocation.ImagePaddingVertical = 20
        Me.btnLocation.Name = "btnLocation"
        Me.btnLocation.OptionGroup = "navBar"
        Me.btnLocation.Text = "Step 1. Location"
        '
        'nppCriteria
        '
        Me.nppCriteria.AutoScroll = True
        Me.nppCriteria.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.nppCriteria.Controls.Add(Me.txtExclude)
        Me.nppCriteria.Controls.Add(Me.LabelX11)
        Me.nppCriteria.Controls.Add(Me.chkHasPicture)
        Me.nppCriteria.Controls.Add(Me.chkTitlesOnly)
        Me.nppCriteria.Controls.Add(Me.txtQuery)
        Me.nppCriteria.Controls.Add(Me.LabelX6)
        Me.nppCriteria.Controls.Add(Me.LabelX5)
        Me.nppCriteria.Controls.Add(Me.LabelX4)
        Me.nppCriteria.Controls.Add(Me.lstSubCategories)
        Me.nppCriteria.Controls.Add(Me.cboCategory)
        Me.nppCriteria.Controls.Add(Me.grpGigs)
        Me.nppCriteria.Controls.Add(Me.grpForSale)
        Me.nppCriteria.Controls.Add(Me.grpJobs)
        Me.nppCriteria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nppCriteria.Location = New System.Drawing.Point(1, 1)
        Me.nppCriteria.Name = "nppCriteria"
        Me.nppCriteria.ParentItem = Me.btnCriteria
        Me.nppCriteria.Size = New System.Drawing.Size(279, 660)
        '
        '
        '
        Me.nppCriteria.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.nppCriteria.Style.BackColor1.Color = System.Drawing.Color.Silver
        Me.nppCriteria.Style.BackColor2.Color = System.Drawing.Color.Silver
        Me.nppCriteria.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.nppCriteria.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.nppCriteria.Style.GradientAngle = 90
        Me.nppCriteria.TabIndex = 3
        '
        'txtExclude
        '
        Me.txtExclude.Location = New System.Drawing.Point(11, 421)
        Me.txtExclude.Name = "txtExclude"
        Me.txtExclude.Size = New System.Drawing.Size(235, 27)
        Me.txtExclude.TabIndex = 12
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = True
        '
        '
        '
        Me.LabelX11.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX11.BackgroundStyle.BorderBottomColor = System.Drawing.Color.Black
        Me.LabelX11.BackgroundStyle.BorderBottomWidth = 2
        Me.LabelX11.BackgroundStyle.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX11.BackgroundStyle.TextColor = System.Drawing.Color.Black
        Me.LabelX11.Location = New System.Drawing.Point(11, 400)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(104, 20)
        Me.LabelX11.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.LabelX11.TabIndex = 11
        Me.LabelX11.Text = "Exclusion Text"
        '
        'chkHasPicture
        '
        Me.chkHasPicture.AutoSize = True
        Me.chkHasPicture.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
        Me.chkHasPicture.Location = New System.Drawing.Point(126, 452)
        Me.chkHasPicture.Name = "chkHasPicture"
        Me.chkHasPicture.Size = New System.Drawing.Size(101, 22)
        Me.chkHasPicture.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chkHasPicture.TabIndex = 8
        Me.chkHasPicture.Text = "Has Picture"
        '
        'chkTitlesOnly
        '
        Me.chkTitlesOnly.AutoSize = True
        Me.chkTitlesOnly.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
        Me.chkTitlesOnly.Location = New System.Drawing.Point(11, 452)
        Me.chkTitlesOnly.Name = "chkTitlesOnly"
        Me.chkTitlesOnly.Size = New System.Drawing.Size(96, 22)
        Me.chkTitlesOnly.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chkTitlesOnly.TabIndex = 7
        Me.chkTitlesOnly.Text = "Titles Only"
        '
        'txtQuery
        '
        Me.txtQuery.Location = New System.Drawing.Point(11, 372)
        Me.txtQuery.Name = "txtQuery"
        Me.txtQuery.Size = New System.Drawing.Size(235, 27)
        Me.txtQuery.TabIndex = 6
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        Me.LabelX6.Location = New System.Drawing.Point(11, 351)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(86, 20)
        Me.LabelX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.LabelX6.TabIndex = 4
        Me.LabelX6.Text = "Search Text"
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.Location = New System.Drawing.Point(10, 57)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(108, 20)
        Me.LabelX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.LabelX5.TabIndex = 3
        Me.LabelX5.Text = "Sub Categories"
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.Location = New System.Drawing.Point(10, 10)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(66, 20)
        Me.LabelX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.LabelX4.TabIndex = 2
        Me.LabelX4.Text = "Category"
        '
        'lstSubCategories
        '
        Me.lstSubCategories.FormattingEnabled = True
        Me.lstSubCategories.ItemHeight = 19
        Me.lstSubCategories.Location = New System.Drawing.Point(10, 76)
        Me.lstSubCategories.Name = "lstSubCategories"
        Me.lstSubCategories.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstSubCategories.Size = New System.Drawing.Size(236, 251)
        Me.lstSubCategories.Sorted = True
        Me.lstSubCategories.TabIndex = 5
        '
        'cboCategory
        '
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Location = New System.Drawing.Point(10, 29)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(236, 27)
        Me.cboCategory.TabIndex = 4
        '
        'grpForSale
        '
        Me.grpForSale.CanvasColor = System.Drawing.SystemColors.Control
        Me.grpForSale.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpForSale.Controls.Add(Me.LabelX8)
        Me.grpForSale.Controls.Add(Me.mtxtMaxPrice)
        Me.grpForSale.Controls.Add(Me.mtxtMinPrice)
        Me.grpForSale.Controls.Add(Me.LabelX7)
        Me.grpForSale.Location = New System.Drawing.Point(11, 507)
        Me.grpForSale.Name = "grpForSale"
        Me.grpForSale.Size = New System.Drawing.Size(235, 106)
        '
        '
        '
        Me.grpForSale.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grpForSale.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grpForSale.Style.BackColorGradientAngle = 90
        Me.grpForSale.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpForSale.Style.BorderBottomWidth = 1
        Me.grpForSale.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.grpForSale.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpForSale.Style.BorderLeftWidth = 1
        Me.grpForSale.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpForSale.Style.BorderRightWidth = 1
        Me.grpForSale.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpForSale.Style.BorderTopWidth = 1
        Me.grpForSale.Style.CornerDiameter = 4
        Me.grpForSale.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.grpForSale.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.grpForSale.Style.TextColor = System.Drawing.Color.Black
        Me.grpForSale.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.grpForSale.TabIndex = 8
        Me.grpForSale.Text = "For Sale Options"
        '
        'LabelX8
        '
        Me.LabelX8.AutoSize = True
        Me.LabelX8.Location = New System.Drawing.Point(139, 13)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(70, 20)
        Me.LabelX8.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.LabelX8.TabIndex = 8
        Me.LabelX8.Text = "Max Price"
        '
        'mtxtMaxPrice
        '
        Me.mtxtMaxPrice.AsciiOnly = True
        Me.mtxtMaxPrice.BeepOnError = True
        Me.mtxtMaxPrice.Location = New System.Drawing.Point(133, 39)
        Me.mtxtMaxPrice.Mask = "0000000000"
        Me.mtxtMaxPrice.Name = "mtxtMaxPrice"
        Me.mtxtMaxPrice.Size = New System.Drawing.Size(80, 27)
        Me.mtxtMaxPrice.TabIndex = 7
        Me.mtxtMaxPrice.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mtxtMaxPrice.ValidatingType = GetType(Integer)
        '
        'mtxtMinPrice
        '
        Me.mtxtMinPrice.AsciiOnly = True
        Me.mtxtMinPrice.BeepOnError = True
        Me.mtxtMinPrice.Location = New System.Drawing.Point(11, 39)
        Me.mtxtMinPrice.Mask = "0000000000"
        Me.mtxtMinPrice.Name = "mtxtMinPrice"
        Me.mtxtMinPrice.Size = New System.Drawing.Size(80, 27)
        Me.mtxtMinPrice.TabIndex = 6
        Me.mtxtMinPrice.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mtxtMinPrice.ValidatingType = GetType(Integer)
        '
        'LabelX7
        '
        Me.LabelX7.AutoSize = True
        Me.LabelX7.Location = New System.Drawing.Point(17, 13)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(66, 20)
        Me.LabelX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.LabelX7.TabIndex = 5
        Me.LabelX7.Text = "Min Price"
        '
        'grpJobs
        '
        Me.grpJobs.CanvasColor = System.Drawing.SystemColors.Control
        Me.grpJobs.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpJobs.Controls.Add(Me.chkNonProfit)
        Me.grpJobs.Controls.Add(Me.chkPartTime)
        Me.grpJobs.Controls.Add(Me.chkInternship)
        Me.grpJobs.Controls.Add(Me.chkContract)
        Me.grpJobs.Controls.Add(Me.chkTelecomute)
        Me.grpJobs.Location = New System.Drawing.Point(11, 507)
        Me.grpJobs.Name = "grpJobs"
        Me.grpJobs.Size = New System.Drawing.Size(235, 106)
        '
        '
        '
        Me.grpJobs.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grpJobs.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grpJobs.Style.BackColorGradientAngle = 90
        Me.grpJobs.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpJobs.Style.BorderBottomWidth = 1
        Me.grpJobs.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.grpJobs.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpJobs.Style.BorderLeftWidth = 1
        Me.grpJobs.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpJobs.Style.BorderRightWidth = 1
        Me.grpJobs.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpJobs.Style.BorderTopWidth = 1
        Me.grpJobs.Style.CornerDiameter = 4
        Me.grpJobs.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.grpJobs.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.grpJobs.Style.TextColor = System.Drawing.Color.Black
        Me.grpJobs.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.grpJobs.TabIndex = 9
        Me.grpJobs.Text = "Jobs Options"
        '
        'chkNonProfit
        '
        Me.chkNonProfit.AutoSize = True
        Me.chkNonProfit.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
        Me.chkNonProfit.Location = New System.Drawing.Point(121, 44)
        Me.chkNonProfit.Name = "chkNonProfit"
        Me.chkNonProfit.Size = New System.Drawing.Size(93, 22)
        Me.chkNonProfit.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chkNonProfit.TabIndex = 13
        Me.chkNonProfit.Text = "Non-Profit"
        '
        'chkPartTime
        '
        Me.chkPartTime.AutoSize = True
        Me.chkPartTime.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
        Me.chkPartTime.Location = New System.Drawing.Point(123, 11)
        Me.chkPartTime.Name = "chkPartTime"
        Me.chkPartTime.Size = New System.Drawing.Size(91, 22)
        Me.chkPartTime.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chkPartTime.TabIndex = 12
        Me.chkPartTime.Text = "Part-Time"
        '
        'chkInternship
        '
        Me.chkInternship.AutoSize = True
        Me.chkInternship.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
        Me.chkInternship.Location = New System.Drawing.Point(22, 47)
        Me.chkInternship.Name = "chkInternship"
        Me.chkInternship.Size = New System.Drawing.Size(93, 22)
        Me.chkInternship.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chkInternship.TabIndex = 11
        Me.chkInternship.Text = "Internship"
        '
        'chkContract
        '
        Me.chkContract.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
        Me.chkContract.Location = New System.Drawing.Point(11, 25)
        Me.chkContract.Name = "chkContract"
        Me.chkContract.Size = New System.Drawing.Size(104, 22)
        Me.chkContract.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chkContract.TabIndex = 10
        Me.chkContract.Text = "Contract"
        '
        'chkTelecomute
        '
        Me.chkTelecomute.AutoSize = True
        Me.chkTelecomute.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
        Me.chkTelecomute.Location = New System.Drawing.Point(11, 3)
        Me.chkTelecomute.Name = "chkTelecomute"
        Me.chkTelecomute.Size = New System.Drawing.Size(104, 22)
        Me.chkTelecomute.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.chkTelecomute.TabIndex = 9
        Me.chkTelecomute.Text = "Telecomute"
        '
        'grpGigs
        '
        Me.grpGigs.CanvasColor = System.Drawing.SystemColors.Control
        Me.grpGigs.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpGigs.Controls.Add(Me.rdoAllPay)
        Me.grpGigs.Controls.Add(Me.rdoNoPay)
        Me.grpGigs.Controls.Add(Me.rdoPay)
        Me.grpGigs.Location = New System.Drawing.Point(11, 507)
        Me.grpGigs.Name = "grpGigs"
        Me.grpGigs.Size = New System.Drawing.Size(235, 106)
        '
        '
        '
        Me.grpGigs.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grpGigs.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grpGigs.Style.BackColorGradientAngle = 90
        Me.grpGigs.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpGigs.Style.BorderBottomWidth = 1
        Me.grpGigs.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.grpGigs.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpGigs.Style.BorderLeftWidth = 1
        Me.grpGigs.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpGigs.Style.BorderRightWidth = 1
        Me.grpGigs.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpGigs.Style.BorderTopWidth = 1
        Me.grpGigs.Style.CornerDiameter = 4
        Me.grpGigs.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.grpGigs.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.grpGigs.Style.TextColor = System.Drawing.Color.Black
        Me.grpGigs.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.grpGigs.TabIndex = 10
        Me.grpGigs.Text = "Gigs Options"
        '
        'rdoAllPay
        '
        Me.rdoAllPay.AutoSize = True
        Me.rdoAllPay.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.rdoAllPay.Checked = True
        Me.rdoAllPay.CheckState = System.Windows.Forms.CheckState.Checked
        Me.rdoAllPay.CheckValue = "Y"
        Me.rdoAllPay.Location = New System.Drawing.Point(176, 26)
        Me.rdoAllPay.Name = "rdoAllPay"
        Me.rdoAllPay.Size = New System.Drawing.Size(38, 22)
        Me.rdoAllPay.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.rdoAllPay.TabIndex = 2
        Me.rdoAllPay.Text = "All"
        '
        'rdoNoPay
        '
        Me.rdoNoPay.AutoSize = True
        Me.rdoNoPay.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.rdoNoPay.Location = New System.Drawing.Point(79, 26)
        Me.rdoNoPay.Name = "rdoNoPay"
        Me.rdoNoPay.Size = New System.Drawing.Size(71, 22)
        Me.rdoNoPay.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.rdoNoPay.TabIndex = 1
        Me.rdoNoPay.Text = "No Pay"
        '
        'rdoPay
        '
        Me.rdoPay.AutoSize = True
        Me.rdoPay.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.rdoPay.Location = New System.Drawing.Point(4, 26)
        Me.rdoPay.Name = "rdoPay"
        Me.rdoPay.Size = New System.Drawing.Size(47, 22)
        Me.rdoPay.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.rdoPay.TabIndex = 0
        Me.rdoPay.Text = "Pay"
        '
        'btnCriteria
        '
        Me.btnCriteria.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnCriteria.FontBold = True
        Me.btnCriteria.ImagePaddingHorizontal = 8
        Me.btnCriteria.ImagePaddingVertical = 20
        Me.btnCriteria.Name = "btnCriteria"
        Me.btnCriteria.OptionGroup = "navBar"
        Me.btnCriteria.Text = "Step 2. Criteria"
        '
        'nppOptions
        '
        Me.nppOptions.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.nppOptions.Controls.Add(Me.chkAudioAlert)
        Me.nppOptions.Controls.Add(Me.chkVisualAlert)
        Me.nppOptions.Controls.Add(Me.chkEnabled)
        Me.nppOptions.Controls.Add(Me.chkSaveOnExit)
        Me.nppOptions.Controls.Add(Me.txtSearchDesc)
        Me.nppOptions.Controls.Add(Me.LabelX10)
        Me.nppOptions.Controls.Add(Me.txtSearchName)
        Me.nppOptions.Controls.Add(Me.LabelX9)
        Me.nppOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nppOptions.Location = New System.Drawing.Point(1, 1)
        Me.nppOptions.Name = "nppOptions"
        Me.nppOptions.ParentItem = Me.btnOptions
        Me.nppOptions.Size = New System.Drawing.Size(279, 829)
        '
        '
        '
        Me.nppOptions.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.nppOptions.Style.BackColor1.Color = System.Drawing.Color.Silver
        Me.nppOptions.Style.BackColor2.Color = System.Drawing.Color.Silver
        Me.nppOptions.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.nppOptions.Style.ForeColor.Color = System.Drawing.Color.Black
        Me.nppOptions.Style.GradientAngle = 90
        Me.nppOptions.TabIndex = 4
        '
        'chkEnabled
        '
        Me.chkEnabled.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
        Me.chkEnabled.Location = New System.Drawing.Point(3, 165)
        Me.chkEnabled.Name = "chkEnabled"
        Me.chkEnabled.Size = New System.Drawing.Size(161, 22)
        Me.chkEnabled.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.sttSP.SetSuperTooltip(Me.chkEnabled, New DevComponents.DotNetBar.SuperTooltipInfo("Run as Auto Search", "", "Allows this search to be run when <Start Auto Search> is pressed. ", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Gray, True, False, New System.Drawing.Size(0, 0)))
        Me.chkEnabled.TabIndex = 18
        Me.chkEnabled.Text = "Run as Auto Search"
        '
        'chkSaveOnExit
        '
        Me.chkSaveOnExit.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
        Me.chkSaveOnExit.Checked = True
        Me.chkSaveOnExit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaveOnExit.CheckValue = "Y"
        Me.chkSaveOnExit.Location = New System.Drawing.Point(3, 193)
        Me.chkSaveOnExit.Name = "chkSaveOnExit"
        Me.chkSaveOnExit.Size = New System.Drawing.Size(112, 23)
        Me.chkSaveOnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.sttSP.SetSuperTooltip(Me.chkSaveOnExit, New DevComponents.DotNetBar.SuperTooltipInfo("Save on Exit", "", "If you turn off save on exit, you will lose all your search criteria and result" & _
                "s.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Gray, True, False, New System.Drawing.Size(0, 0)))
        Me.chkSaveOnExit.TabIndex = 17
        Me.chkSaveOnExit.Text = "Save on exit "
        '
        'txtSearchDesc
        '
        Me.txtSearchDesc.Location = New System.Drawing.Point(9, 89)
        Me.txtSearchDesc.Multiline = True
        Me.txtSearchDesc.Name = "txtSearchDesc"
        Me.txtSearchDesc.Size = New System.Drawing.Size(237, 63)
        Me.txtSearchDesc.TabIndex = 15
        '
        'LabelX10
        '
        Me.LabelX10.AutoSize = True
        Me.LabelX10.Location = New System.Drawing.Point(9, 68)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(134, 20)
        Me.LabelX10.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.LabelX10.TabIndex = 10
        Me.LabelX10.Text = "Search Description"
        '
        'txtSearchName
        '
        Me.txtSearchName.Location = New System.Drawing.Point(9, 31)
        Me.txtSearchName.Name = "txtSearchName"
        Me.txtSearchName.Size = New System.Drawing.Size(237, 27)
        Me.txtSearchName.TabIndex = 14
        '
        'LabelX9
        '
        Me.LabelX9.AutoSize = True
        Me.LabelX9.Location = New System.Drawing.Point(9, 10)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(96, 20)
        Me.LabelX9.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.LabelX9.TabIndex = 8
        Me.LabelX9.Text = "Search Name"
        '
        'btnOptions
        '
        Me.btnOptions.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnOptions.FontBold = True
        Me.btnOptions.HotForeColor = System.Drawing.Color.Black
        Me.btnOptions.ImagePaddingHorizontal = 8
        Me.btnOptions.ImagePaddingVertical = 20
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.OptionGroup = "navBar"
        Me.btnOptions.Text = "Step 3. Options"
        '
        'tcSearchResults
        '
        Me.tcSearchResults.BackColor = System.Drawing.Color.DarkOrange
        Me.tcSearchResults.CanReorderTabs = True
        '
        '
        '
        Me.tcSearchResults.ColorScheme.TabBackground = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tcSearchResults.ColorScheme.TabBackground2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tcSearchResults.ColorScheme.TabBorder = System.Drawing.Color.Black
        Me.tcSearchResults.ColorScheme.TabItemBackground = System.Drawing.Color.Black
        Me.tcSearchResults.ColorScheme.TabItemBackground2 = System.Drawing.Color.Black
        Me.tcSearchResults.ColorScheme.TabItemBackgroundColorBlend.AddRange(New DevComponents.DotNetBar.BackgroundColorBlend() {New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.Black, 0.0!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.Black, 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.Black, 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.Black, 1.0!)})
        Me.tcSearchResults.ColorScheme.TabItemBorder = System.Drawing.Color.Black
        Me.tcSearchResults.ColorScheme.TabItemBorderDark = System.Drawing.Color.Black
        Me.tcSearchResults.ColorScheme.TabItemBorderLight = System.Drawing.Color.Black
        Me.tcSearchResults.ColorScheme.TabItemHotBackground = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tcSearchResults.ColorScheme.TabItemHotBackground2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tcSearchResults.ColorScheme.TabItemHotBorder = System.Drawing.Color.Black
        Me.tcSearchResults.ColorScheme.TabItemHotBorderDark = System.Drawing.Color.Black
        Me.tcSearchResults.ColorScheme.TabItemHotBorderLight = System.Drawing.Color.Black
        Me.tcSearchResults.ColorScheme.TabItemHotText = System.Drawing.Color.Black
        Me.tcSearchResults.ColorScheme.TabItemSelectedBackground = System.Drawing.Color.Silver
        Me.tcSearchResults.ColorScheme.TabItemSelectedBackground2 = System.Drawing.Color.Silver
        Me.tcSearchResults.ColorScheme.TabItemSelectedBorder = System.Drawing.Color.Black
        Me.tcSearchResults.ColorScheme.TabItemSelectedBorderDark = System.Drawing.Color.Black
        Me.tcSearchResults.ColorScheme.TabItemSelectedBorderLight = System.Drawing.Color.Black
        Me.tcSearchResults.ColorScheme.TabItemSelectedText = System.Drawing.Color.Black
        Me.tcSearchResults.ColorScheme.TabItemText = System.Drawing.Color.White
        Me.tcSearchResults.ColorScheme.TabPanelBackground = System.Drawing.Color.Silver
        Me.tcSearchResults.ColorScheme.TabPanelBackground2 = System.Drawing.Color.Silver
        Me.tcSearchResults.ColorScheme.TabPanelBorder = System.Drawing.Color.Black
        Me.tcSearchResults.Controls.Add(Me.tcpNewResults)
        Me.tcSearchResults.Controls.Add(Me.tcpAllResults)
        Me.tcSearchResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcSearchResults.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcSearchResults.ForeColor = System.Drawing.Color.Black
        Me.tcSearchResults.Location = New System.Drawing.Point(0, 78)
        Me.tcSearchResults.Name = "tcSearchResults"
        Me.tcSearchResults.SelectedTabFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcSearchResults.SelectedTabIndex = 0
        Me.tcSearchResults.Size = New System.Drawing.Size(1005, 755)
        Me.tcSearchResults.Style = DevComponents.DotNetBar.eTabStripStyle.Office2007Document
        Me.tcSearchResults.TabIndex = 2
        Me.tcSearchResults.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.tcSearchResults.Tabs.Add(Me.tabNewResults)
        Me.tcSearchResults.Tabs.Add(Me.tabAllResults)
        '
        'tcpAllResults
        '
        Me.tcpAllResults.Controls.Add(Me.grdAllResults)
        Me.tcpAllResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcpAllResults.Location = New System.Drawing.Point(0, 29)
        Me.tcpAllResults.Name = "tcpAllResults"
        Me.tcpAllResults.Padding = New System.Windows.Forms.Padding(1)
        Me.tcpAllResults.Size = New System.Drawing.Size(1005, 726)
        '
        '
        '
        Me.tcpAllResults.Style.BackColor1.Color = System.Drawing.Color.Silver
        Me.tcpAllResults.Style.BackColor2.Color = System.Drawing.Color.Silver
        Me.tcpAllResults.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.tcpAllResults.Style.BorderColor.Color = System.Drawing.Color.Black
        Me.tcpAllResults.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.tcpAllResults.Style.GradientAngle = 90
        Me.tcpAllResults.TabIndex = 2
        Me.tcpAllResults.TabItem = Me.tabAllResults
        '
        'tabAllResults
        '
        Me.tabAllResults.AttachedControl = Me.tcpAllResults
        Me.tabAllResults.Name = "tabAllResults"
        Me.tabAllResults.Text = "All Results"
        '
        'tcpNewResults
        '
        Me.tcpNewResults.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.tcpNewResults.Controls.Add(Me.grdNewResults)
        Me.tcpNewResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcpNewResults.Location = New System.Drawing.Point(0, 29)
        Me.tcpNewResults.Name = "tcpNewResults"
        Me.tcpNewResults.Padding = New System.Windows.Forms.Padding(1)
        Me.tcpNewResults.Size = New System.Drawing.Size(1005, 726)
        '
        '
        '
        Me.tcpNewResults.Style.BackColor1.Color = System.Drawing.Color.Silver
        Me.tcpNewResults.Style.BackColor2.Color = System.Drawing.Color.Silver
        Me.tcpNewResults.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.tcpNewResults.Style.BorderColor.Color = System.Drawing.Color.Black
        Me.tcpNewResults.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.tcpNewResults.Style.GradientAngle = 90
        Me.tcpNewResults.TabIndex = 1
        Me.tcpNewResults.TabItem = Me.tabNewResults
        '
        'tabNewResults
        '
        Me.tabNewResults.AttachedControl = Me.tcpNewResults
        Me.tabNewResults.Name = "tabNewResults"
        Me.tabNewResults.Text = "New Results"
        Me.tabNewResults.Tooltip = "Results from last Search"
        '
        'pnlUserFilter
        '
        Me.pnlUserFilter.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlUserFilter.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.pnlUserFilter.Controls.Add(Me.lblSearchStatus)
        Me.pnlUserFilter.Controls.Add(Me.prgSearchProgress)
        Me.pnlUserFilter.Controls.Add(Me.lblTitle)
        Me.pnlUserFilter.Controls.Add(Me.btnClearResults)
        Me.pnlUserFilter.Controls.Add(Me.btnRefresh)
        Me.pnlUserFilter.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUserFilter.Location = New System.Drawing.Point(0, 0)
        Me.pnlUserFilter.Name = "pnlUserFilter"
        Me.pnlUserFilter.Size = New System.Drawing.Size(1005, 78)
        '
        '
        '
        Me.pnlUserFilter.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlUserFilter.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.pnlUserFilter.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.pnlUserFilter.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlUserFilter.Style.BorderColor.Color = System.Drawing.Color.Black
        Me.pnlUserFilter.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlUserFilter.Style.GradientAngle = 90
        Me.pnlUserFilter.TabIndex = 3
        '
        'prgSearchProgress
        '
        Me.prgSearchProgress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.prgSearchProgress.BackColor = System.Drawing.Color.Orange
        Me.prgSearchProgress.ForeColor = System.Drawing.Color.Black
        Me.prgSearchProgress.Location = New System.Drawing.Point(6, 46)
        Me.prgSearchProgress.Name = "prgSearchProgress"
        Me.prgSearchProgress.Size = New System.Drawing.Size(985, 22)
        Me.prgSearchProgress.Step = 1
        Me.prgSearchProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.prgSearchProgress.TabIndex = 6
        Me.prgSearchProgress.Visible = False
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(488, 3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(38, 20)
        Me.lblTitle.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2000
        Me.lblTitle.TabIndex = 5
        Me.lblTitle.Text = "Title"
        Me.lblTitle.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'sttSP
        '
        Me.sttSP.LicenseKey = "00000000-0000-0000-0000-000000000000"
        '
        'pnlResults
        '
        Me.pnlResults.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlResults.Controls.Add(Me.tcSearchResults)
        Me.pnlResults.Controls.Add(Me.pnlUserFilter)
        Me.pnlResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlResults.Location = New System.Drawing.Point(283, 0)
        Me.pnlResults.Name = "pnlResults"
        Me.pnlResults.Size = New System.Drawing.Size(1005, 833)
        '
        '
        '
        Me.pnlResults.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlResults.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlResults.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlResults.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlResults.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlResults.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlResults.Style.GradientAngle = 90
        Me.pnlResults.TabIndex = 2
        '
        'lblSearchStatus
        '
        Me.lblSearchStatus.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblSearchStatus.AutoSize = True
        Me.lblSearchStatus.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchStatus.Location = New System.Drawing.Point(488, 28)
        Me.lblSearchStatus.Name = "lblSearchStatus"
        Me.lblSearchStatus.Size = New System.Drawing.Size(33, 20)
        Me.lblSearchStatus.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2000
        Me.lblSearchStatus.TabIndex = 7
        Me.lblSearchStatus.Text = "Title"
        Me.lblSearchStatus.TextAlignment = System.Drawing.StringAlignment.Center
        Me.lblSearchStatus.Visible = False
        '
        'btnClearResults
        '
        Me.btnClearResults.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnClearResults.BackColor = System.Drawing.Color.Transparent
        Me.btnClearResults.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnClearResults.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnClearResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearResults.ForeColor = System.Drawing.Color.Black
        Me.btnClearResults.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btnClearResults.HoverImage = My.Resources.Resources.button_highlight_clear
        Me.btnClearResults.Image = My.Resources.Resources.button_gray_clear
        Me.btnClearResults.ImagePosition = DevComponents.DotNetBar.eImagePosition.Bottom
        Me.btnClearResults.Location = New System.Drawing.Point(121, 0)
        Me.btnClearResults.Name = "btnClearResults"
        Me.btnClearResults.PressedImage = My.Resources.Resources.button_highlight_clear
        Me.btnClearResults.Size = New System.Drawing.Size(119, 40)
        Me.btnClearResults.TabIndex = 4
        Me.btnClearResults.Tooltip = "Clear all search Results"
        '
        'btnRefresh
        '
        Me.btnRefresh.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnRefresh.BackColor = System.Drawing.Color.Transparent
        Me.btnRefresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnRefresh.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnRefresh.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.ForeColor = System.Drawing.Color.Black
        Me.btnRefresh.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btnRefresh.HoverImage = My.Resources.Resources.button_highlight_search
        Me.btnRefresh.Image = My.Resources.Resources.button_gray_search
        Me.btnRefresh.ImagePosition = DevComponents.DotNetBar.eImagePosition.Bottom
        Me.btnRefresh.Location = New System.Drawing.Point(6, 0)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.PressedImage = My.Resources.Resources.button_highlight_search
        Me.btnRefresh.Size = New System.Drawing.Size(119, 40)
        Me.btnRefresh.TabIndex = 1
        Me.btnRefresh.Tag = "SEARCH"
        Me.btnRefresh.Tooltip = "Refresh Search Results"
        '
        'chkVisualAlert
        '
        Me.chkVisualAlert.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
        Me.chkVisualAlert.Location = New System.Drawing.Point(6, 237)
        Me.chkVisualAlert.Name = "chkVisualAlert"
        Me.chkVisualAlert.Size = New System.Drawing.Size(240, 23)
        Me.chkVisualAlert.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.sttSP.SetSuperTooltip(Me.chkVisualAlert, New DevComponents.DotNetBar.SuperTooltipInfo("Save on Exit", "", "If you turn off save on exit, you will lose all your search criteria and result" & _
                "s.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Gray, True, False, New System.Drawing.Size(0, 0)))
        Me.chkVisualAlert.TabIndex = 19
        Me.chkVisualAlert.Text = "Display alert when new results "
        '
        'chkAudioAlert
        '
        Me.chkAudioAlert.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
        Me.chkAudioAlert.Location = New System.Drawing.Point(-2, 266)
        Me.chkAudioAlert.Name = "chkAudioAlert"
        Me.chkAudioAlert.Size = New System.Drawing.Size(235, 23)
        Me.chkAudioAlert.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.sttSP.SetSuperTooltip(Me.chkAudioAlert, New DevComponents.DotNetBar.SuperTooltipInfo("Save on Exit", "", "If you turn off save on exit, you will lose all your search criteria and result" & _
                "s.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Gray, True, False, New System.Drawing.Size(0, 0)))
        Me.chkAudioAlert.TabIndex = 20
        Me.chkAudioAlert.Text = "Play sound when new results "
        '
        'grdNewResults
        '
        Me.grdNewResults.AutoSize = True
        Me.grdNewResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdNewResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdNewResults.FromStmt = Nothing
        Me.grdNewResults.Loaded = False
        Me.grdNewResults.Location = New System.Drawing.Point(1, 1)
        Me.grdNewResults.Name = "grdNewResults"
        Me.grdNewResults.RecordsToReturn = 0
        Me.grdNewResults.SearchName = "New Search Results"
        Me.grdNewResults.SelectedRow = 0
        Me.grdNewResults.SelectStmt = Nothing
        Me.grdNewResults.ShowCheckBox = False
        Me.grdNewResults.ShowExport = True
        Me.grdNewResults.ShowOpen = False
        Me.grdNewResults.ShowRemove = False
        Me.grdNewResults.SingleSelect = False
        Me.grdNewResults.Size = New System.Drawing.Size(1003, 724)
        Me.grdNewResults.TabIndex = 0
        Me.grdNewResults.WhereStmt = Nothing
        '
        'grdAllResults
        '
        Me.grdAllResults.AutoSize = True
        Me.grdAllResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdAllResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdAllResults.FromStmt = Nothing
        Me.grdAllResults.Loaded = False
        Me.grdAllResults.Location = New System.Drawing.Point(1, 1)
        Me.grdAllResults.Name = "grdAllResults"
        Me.grdAllResults.RecordsToReturn = 0
        Me.grdAllResults.SearchName = "All Search Results"
        Me.grdAllResults.SelectedRow = 0
        Me.grdAllResults.SelectStmt = Nothing
        Me.grdAllResults.ShowCheckBox = False
        Me.grdAllResults.ShowExport = True
        Me.grdAllResults.ShowOpen = False
        Me.grdAllResults.ShowRemove = False
        Me.grdAllResults.SingleSelect = False
        Me.grdAllResults.Size = New System.Drawing.Size(1003, 724)
        Me.grdAllResults.TabIndex = 0
        Me.grdAllResults.WhereStmt = Nothing
        '
        'ucSearchPackage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlResults)
        Me.Controls.Add(Me.nplSearchCriteria)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucSearchPackage"
        Me.Size = New System.Drawing.Size(1288, 833)
        Me.nplSearchCriteria.ResumeLayout(False)
        Me.nppLocation.ResumeLayout(False)
        Me.nppLocation.PerformLayout()
        Me.nppCriteria.ResumeLayout(False)
        Me.nppCriteria.PerformLayout()
        Me.grpForSale.ResumeLayout(False)
        Me.grpForSale.PerformLayout()
        Me.grpJobs.ResumeLayout(False)
        Me.grpJobs.PerformLayout()
        Me.grpGigs.ResumeLayout(False)
        Me.grpGigs.PerformLayout()
        Me.nppOptions.ResumeLayout(False)
        Me.nppOptions.PerformLayout()
        CType(Me.tcSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcSearchResults.ResumeLayout(False)
        Me.tcpAllResults.ResumeLayout(False)
        Me.tcpAllResults.PerformLayout()
        Me.tcpNewResults.ResumeLayout(False)
        Me.tcpNewResults.PerformLayout()
        Me.pnlUserFilter.ResumeLayout(False)
        Me.pnlUserFilter.PerformLayout()
        Me.pnlResults.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents nplSearchCriteria As DevComponents.DotNetBar.NavigationPane
    Friend WithEvents nppLocation As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents btnLocation As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents nppCriteria As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents btnCriteria As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents nppOptions As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents btnOptions As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lstStates As System.Windows.Forms.ListBox
    Friend WithEvents cboCountry As System.Windows.Forms.ComboBox
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lstSubCategories As System.Windows.Forms.ListBox
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lstCities As System.Windows.Forms.ListBox
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents chkTitlesOnly As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents txtQuery As System.Windows.Forms.TextBox
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents grpForSale As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents chkHasPicture As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents mtxtMinPrice As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents mtxtMaxPrice As System.Windows.Forms.MaskedTextBox
    Friend WithEvents grpJobs As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents chkTelecomute As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents grpGigs As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents chkNonProfit As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkPartTime As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkInternship As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkContract As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents rdoPay As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents rdoAllPay As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents rdoNoPay As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents btnRefresh As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tcSearchResults As DevComponents.DotNetBar.TabControl
    Friend WithEvents tcpNewResults As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents tabNewResults As DevComponents.DotNetBar.TabItem
    Friend WithEvents txtSearchName As System.Windows.Forms.TextBox
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtSearchDesc As System.Windows.Forms.TextBox
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents tcpAllResults As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents tabAllResults As DevComponents.DotNetBar.TabItem
    Friend WithEvents pnlUserFilter As DevComponents.DotNetBar.PanelEx
    Friend WithEvents sttSP As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents chkSaveOnExit As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents grdAllResults As BrameTro.Controls.ctrlGrid
    Friend WithEvents grdNewResults As BrameTro.Controls.ctrlGrid
    Friend WithEvents btnClearResults As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lblTitle As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnlResults As DevComponents.DotNetBar.PanelEx
    Friend WithEvents txtExclude As System.Windows.Forms.TextBox
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents chkEnabled As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents prgSearchProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents lblSearchStatus As DevComponents.DotNetBar.LabelX
    Friend WithEvents chkAudioAlert As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkVisualAlert As DevComponents.DotNetBar.Controls.CheckBoxX
End Class
