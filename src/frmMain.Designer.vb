<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.BIIEProperty = New DevComponents.DotNetBar.ButtonItem()
        Me.BIPlusin = New DevComponents.DotNetBar.ButtonItem()
        Me.BIPluginBlocker = New DevComponents.DotNetBar.ButtonItem()
        Me.BIFavoritesChecker = New DevComponents.DotNetBar.ButtonItem()
        Me.BIHosts = New DevComponents.DotNetBar.ButtonItem()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.biCreateToDesktop = New DevComponents.DotNetBar.ButtonItem()
        Me.biAddToCM = New DevComponents.DotNetBar.ButtonItem()
        Me.cbiRunAsAdministrator = New DevComponents.DotNetBar.CheckBoxItem()
        Me.biPinToTaskbar = New DevComponents.DotNetBar.ButtonItem()
        Me.biPinToStartScreen = New DevComponents.DotNetBar.ButtonItem()
        Me.biLaunch = New DevComponents.DotNetBar.ButtonItem()
        Me.biView = New DevComponents.DotNetBar.ButtonItem()
        Me.biViewLargeIcon = New DevComponents.DotNetBar.ButtonItem()
        Me.biViewList = New DevComponents.DotNetBar.ButtonItem()
        Me.biSort = New DevComponents.DotNetBar.ButtonItem()
        Me.biClose = New DevComponents.DotNetBar.ButtonItem()
        Me.ipWindowsUtilities = New DevComponents.DotNetBar.ItemPanel()
        Me.tbxFind = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.biShell = New DevComponents.DotNetBar.ButtonItem()
        Me.biCPApplets = New DevComponents.DotNetBar.ButtonItem()
        Me.biCommon = New DevComponents.DotNetBar.ButtonItem()
        Me.biOther = New DevComponents.DotNetBar.ButtonItem()
        Me.biCMD = New DevComponents.DotNetBar.ButtonItem()
        Me.biWindowsApps = New DevComponents.DotNetBar.ButtonItem()
        Me.biKnownFolder = New DevComponents.DotNetBar.ButtonItem()
        Me.biControlPanel = New DevComponents.DotNetBar.ButtonItem()
        Me.biSettings = New DevComponents.DotNetBar.ButtonItem()
        Me.biSettingsSecurity = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.TimerFindText = New System.Windows.Forms.Timer(Me.components)
        Me.ExpandableSplitter1 = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.biMMC = New DevComponents.DotNetBar.ButtonItem()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ipWindowsUtilities.SuspendLayout()
        Me.SuspendLayout()
        '
        'BIIEProperty
        '
        Me.BIIEProperty.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BIIEProperty.Image = CType(resources.GetObject("BIIEProperty.Image"), System.Drawing.Image)
        Me.BIIEProperty.Name = "BIIEProperty"
        Me.BIIEProperty.Text = "IE Property"
        '
        'BIPlusin
        '
        Me.BIPlusin.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BIPlusin.Image = CType(resources.GetObject("BIPlusin.Image"), System.Drawing.Image)
        Me.BIPlusin.Name = "BIPlusin"
        Me.BIPlusin.Text = ".NET Plus-in"
        '
        'BIPluginBlocker
        '
        Me.BIPluginBlocker.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BIPluginBlocker.Image = CType(resources.GetObject("BIPluginBlocker.Image"), System.Drawing.Image)
        Me.BIPluginBlocker.Name = "BIPluginBlocker"
        Me.BIPluginBlocker.Text = "Plugins Local Blocker"
        '
        'BIFavoritesChecker
        '
        Me.BIFavoritesChecker.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BIFavoritesChecker.Image = CType(resources.GetObject("BIFavoritesChecker.Image"), System.Drawing.Image)
        Me.BIFavoritesChecker.Name = "BIFavoritesChecker"
        Me.BIFavoritesChecker.Text = "Favorites Manage"
        '
        'BIHosts
        '
        Me.BIHosts.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BIHosts.Image = CType(resources.GetObject("BIHosts.Image"), System.Drawing.Image)
        Me.BIHosts.Name = "BIHosts"
        Me.BIHosts.Text = "Hosts File"
        '
        'Bar1
        '
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Bar1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Bar1.IsMaximized = False
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.biCreateToDesktop, Me.biAddToCM, Me.cbiRunAsAdministrator, Me.biPinToTaskbar, Me.biPinToStartScreen, Me.biLaunch, Me.biView, Me.biSort, Me.biClose})
        Me.Bar1.Location = New System.Drawing.Point(0, 0)
        Me.Bar1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(944, 53)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.Bar1.TabIndex = 62
        Me.Bar1.TabStop = False
        Me.Bar1.WrapItemsDock = True
        '
        'biCreateToDesktop
        '
        Me.biCreateToDesktop.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biCreateToDesktop.Enabled = False
        Me.biCreateToDesktop.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.biCreateToDesktop.Name = "biCreateToDesktop"
        Me.biCreateToDesktop.Symbol = ""
        Me.biCreateToDesktop.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biCreateToDesktop.Text = "To Desktop"
        '
        'biAddToCM
        '
        Me.biAddToCM.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biAddToCM.Enabled = False
        Me.biAddToCM.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.biAddToCM.Name = "biAddToCM"
        Me.biAddToCM.Symbol = ""
        Me.biAddToCM.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biAddToCM.Text = "To CM"
        '
        'cbiRunAsAdministrator
        '
        Me.cbiRunAsAdministrator.CheckSignSize = New System.Drawing.Size(16, 16)
        Me.cbiRunAsAdministrator.Enabled = False
        Me.cbiRunAsAdministrator.Name = "cbiRunAsAdministrator"
        Me.cbiRunAsAdministrator.Text = "Administrator"
        '
        'biPinToTaskbar
        '
        Me.biPinToTaskbar.BeginGroup = True
        Me.biPinToTaskbar.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biPinToTaskbar.Enabled = False
        Me.biPinToTaskbar.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.biPinToTaskbar.Name = "biPinToTaskbar"
        Me.biPinToTaskbar.Symbol = ""
        Me.biPinToTaskbar.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biPinToTaskbar.Text = "PIn To Taskbar"
        '
        'biPinToStartScreen
        '
        Me.biPinToStartScreen.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biPinToStartScreen.Enabled = False
        Me.biPinToStartScreen.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.biPinToStartScreen.Name = "biPinToStartScreen"
        Me.biPinToStartScreen.Symbol = ""
        Me.biPinToStartScreen.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biPinToStartScreen.Text = "Pin To Start Scree"
        '
        'biLaunch
        '
        Me.biLaunch.BeginGroup = True
        Me.biLaunch.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biLaunch.Enabled = False
        Me.biLaunch.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.biLaunch.Name = "biLaunch"
        Me.biLaunch.Symbol = ""
        Me.biLaunch.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biLaunch.Text = "Run"
        '
        'biView
        '
        Me.biView.AutoExpandOnClick = True
        Me.biView.BeginGroup = True
        Me.biView.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biView.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.biView.Name = "biView"
        Me.biView.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.biViewLargeIcon, Me.biViewList})
        Me.biView.Symbol = ""
        Me.biView.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biView.Text = "View"
        '
        'biViewLargeIcon
        '
        Me.biViewLargeIcon.Name = "biViewLargeIcon"
        Me.biViewLargeIcon.Symbol = ""
        Me.biViewLargeIcon.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biViewLargeIcon.SymbolSize = 16.0!
        Me.biViewLargeIcon.Text = "Large Icon"
        '
        'biViewList
        '
        Me.biViewList.Name = "biViewList"
        Me.biViewList.Symbol = ""
        Me.biViewList.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biViewList.SymbolSize = 16.0!
        Me.biViewList.Text = "List"
        '
        'biSort
        '
        Me.biSort.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biSort.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.biSort.Name = "biSort"
        Me.biSort.Symbol = ""
        Me.biSort.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biSort.Text = "Sort"
        '
        'biClose
        '
        Me.biClose.BeginGroup = True
        Me.biClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biClose.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.biClose.Name = "biClose"
        Me.biClose.Symbol = ""
        Me.biClose.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biClose.Text = "Close"
        '
        'ipWindowsUtilities
        '
        Me.ipWindowsUtilities.AutoScroll = True
        Me.ipWindowsUtilities.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.ipWindowsUtilities.BackgroundStyle.Class = "ItemPanel"
        Me.ipWindowsUtilities.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ipWindowsUtilities.ContainerControlProcessDialogKey = True
        Me.ipWindowsUtilities.Controls.Add(Me.tbxFind)
        Me.ipWindowsUtilities.Dock = System.Windows.Forms.DockStyle.Left
        Me.ipWindowsUtilities.DragDropSupport = True
        Me.ipWindowsUtilities.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.biShell, Me.biCPApplets, Me.biCommon, Me.biMMC, Me.biOther, Me.biCMD, Me.biWindowsApps, Me.biKnownFolder, Me.biControlPanel, Me.biSettings, Me.biSettingsSecurity, Me.ControlContainerItem1})
        Me.ipWindowsUtilities.ItemSpacing = 5
        Me.ipWindowsUtilities.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ipWindowsUtilities.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ipWindowsUtilities.Location = New System.Drawing.Point(0, 53)
        Me.ipWindowsUtilities.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ipWindowsUtilities.Name = "ipWindowsUtilities"
        Me.ipWindowsUtilities.ReserveLeftSpace = False
        Me.ipWindowsUtilities.Size = New System.Drawing.Size(190, 593)
        Me.ipWindowsUtilities.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ipWindowsUtilities.TabIndex = 0
        '
        'tbxFind
        '
        Me.tbxFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbxFind.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.tbxFind.Border.Class = "TextBoxBorder"
        Me.tbxFind.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tbxFind.ButtonCustom.Enabled = False
        Me.tbxFind.ButtonCustom.Symbol = ""
        Me.tbxFind.ButtonCustom.SymbolColor = System.Drawing.Color.Green
        Me.tbxFind.ButtonCustom.Visible = True
        Me.tbxFind.DisabledBackColor = System.Drawing.Color.White
        Me.tbxFind.ForeColor = System.Drawing.Color.Black
        Me.tbxFind.Location = New System.Drawing.Point(21, 410)
        Me.tbxFind.Margin = New System.Windows.Forms.Padding(2)
        Me.tbxFind.Name = "tbxFind"
        Me.tbxFind.PreventEnterBeep = True
        Me.tbxFind.Size = New System.Drawing.Size(148, 23)
        Me.tbxFind.TabIndex = 0
        Me.tbxFind.WatermarkText = "Enter Text To Find ..."
        '
        'biShell
        '
        Me.biShell.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biShell.Name = "biShell"
        Me.biShell.Symbol = ""
        Me.biShell.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biShell.Text = "Shell Tools"
        '
        'biCPApplets
        '
        Me.biCPApplets.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biCPApplets.Name = "biCPApplets"
        Me.biCPApplets.Symbol = ""
        Me.biCPApplets.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biCPApplets.Text = "CP Applets"
        '
        'biCommon
        '
        Me.biCommon.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biCommon.Name = "biCommon"
        Me.biCommon.Symbol = ""
        Me.biCommon.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biCommon.Text = "Common"
        '
        'biOther
        '
        Me.biOther.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biOther.Name = "biOther"
        Me.biOther.Symbol = ""
        Me.biOther.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biOther.Text = "Other"
        '
        'biCMD
        '
        Me.biCMD.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biCMD.Name = "biCMD"
        Me.biCMD.Symbol = ""
        Me.biCMD.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biCMD.Text = "CMD/PS"
        '
        'biWindowsApps
        '
        Me.biWindowsApps.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biWindowsApps.Name = "biWindowsApps"
        Me.biWindowsApps.Symbol = ""
        Me.biWindowsApps.SymbolSize = 16.0!
        Me.biWindowsApps.Text = "Windows Apps"
        '
        'biKnownFolder
        '
        Me.biKnownFolder.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biKnownFolder.Name = "biKnownFolder"
        Me.biKnownFolder.Symbol = ""
        Me.biKnownFolder.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biKnownFolder.Text = "Known Folder"
        '
        'biControlPanel
        '
        Me.biControlPanel.BeginGroup = True
        Me.biControlPanel.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biControlPanel.Name = "biControlPanel"
        Me.biControlPanel.Symbol = ""
        Me.biControlPanel.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biControlPanel.Text = "Control Panel"
        '
        'biSettings
        '
        Me.biSettings.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biSettings.Name = "biSettings"
        Me.biSettings.Symbol = ""
        Me.biSettings.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biSettings.Text = "Setting"
        '
        'biSettingsSecurity
        '
        Me.biSettingsSecurity.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biSettingsSecurity.Name = "biSettingsSecurity"
        Me.biSettingsSecurity.Symbol = ""
        Me.biSettingsSecurity.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biSettingsSecurity.Text = "Security"
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.BeginGroup = True
        Me.ControlContainerItem1.Control = Me.tbxFind
        Me.ControlContainerItem1.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Center
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        Me.ControlContainerItem1.Stretch = True
        '
        'TimerFindText
        '
        '
        'ExpandableSplitter1
        '
        Me.ExpandableSplitter1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ExpandableSplitter1.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandableSplitter1.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ExpandableSplitter1.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.ExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ExpandableSplitter1.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.GripDarkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ExpandableSplitter1.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ExpandableSplitter1.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter1.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.ExpandableSplitter1.HotBackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.ExpandableSplitter1.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ExpandableSplitter1.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExpandableSplitter1.HotExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ExpandableSplitter1.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.HotExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ExpandableSplitter1.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.HotGripDarkColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ExpandableSplitter1.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ExpandableSplitter1.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter1.Location = New System.Drawing.Point(190, 53)
        Me.ExpandableSplitter1.Name = "ExpandableSplitter1"
        Me.ExpandableSplitter1.Size = New System.Drawing.Size(2, 593)
        Me.ExpandableSplitter1.Style = DevComponents.DotNetBar.eSplitterStyle.Office2007
        Me.ExpandableSplitter1.TabIndex = 1
        Me.ExpandableSplitter1.TabStop = False
        '
        'biMMC
        '
        Me.biMMC.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.biMMC.Name = "biMMC"
        Me.biMMC.Symbol = ""
        Me.biMMC.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.biMMC.Text = "Microsoft 管理控制台"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(944, 646)
        Me.Controls.Add(Me.ExpandableSplitter1)
        Me.Controls.Add(Me.ipWindowsUtilities)
        Me.Controls.Add(Me.Bar1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Margin = New System.Windows.Forms.Padding(2, 4, 2, 4)
        Me.Name = "frmMain"
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ipWindowsUtilities.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BIIEProperty As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BIPlusin As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BIPluginBlocker As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BIFavoritesChecker As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BIHosts As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents biCreateToDesktop As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents biPinToTaskbar As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents biLaunch As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents biClose As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ipWindowsUtilities As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents biCommon As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents biCMD As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents biOther As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents biControlPanel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cbiRunAsAdministrator As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents biView As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents biViewLargeIcon As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents biViewList As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents biPinToStartScreen As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents biAddToCM As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents biCPApplets As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents biSettings As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents biSort As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents biShell As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents biWindowsApps As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents biKnownFolder As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TimerFindText As System.Windows.Forms.Timer
    Friend WithEvents ExpandableSplitter1 As DevComponents.DotNetBar.ExpandableSplitter
    Private WithEvents tbxFind As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents biSettingsSecurity As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents biMMC As DevComponents.DotNetBar.ButtonItem
End Class
