Partial Class frmMain
    Inherits DevComponents.DotNetBar.Metro.MetroAppForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.StManMain = New DevComponents.DotNetBar.StyleManager(Me.components)
        Me.meShellHeader = New DevComponents.DotNetBar.Metro.MetroShell()
        Me.sideNavigation = New DevComponents.DotNetBar.Controls.SideNav()
        Me.SideNavPanel5 = New DevComponents.DotNetBar.Controls.SideNavPanel()
        Me.grpSettingesNotifications = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.textSettingsIntervallPopup = New System.Windows.Forms.NumericUpDown()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.combSettingsPosPopup = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem3 = New DevComponents.Editors.ComboItem()
        Me.ComboItem4 = New DevComponents.Editors.ComboItem()
        Me.ComboItem5 = New DevComponents.Editors.ComboItem()
        Me.ComboItem6 = New DevComponents.Editors.ComboItem()
        Me.chkSettingsNtfReservation = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.chkSettingsNtfDelivery = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkSettingsNtfPickup = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.grpStatusLogin = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.btnLogOut = New DevComponents.DotNetBar.ButtonX()
        Me.btnLogIn = New DevComponents.DotNetBar.ButtonX()
        Me.grpSettingRest = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.chkSettingsHideReject = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkSettingsAutoConfirm = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.textSettingsIntervallRestart = New System.Windows.Forms.NumericUpDown()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.btnSettingsSpecialMode = New DevComponents.DotNetBar.ButtonX()
        Me.textSettingsSpecialMode = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.chkSettingsOnTop = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.grpSettingsSound = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.btnSettingsMuteDays = New DevComponents.DotNetBar.ButtonX()
        Me.textSettingsMuteDays = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.combSettingsMuteTo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.combSettingsMuteFrom = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.btnSettingsSoundPlay = New DevComponents.DotNetBar.ButtonX()
        Me.combSettingsSound = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.sliderSettingsSound = New DevComponents.DotNetBar.Controls.Slider()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.grpSettingesPrinter = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.btnSettingsPrinterPortGet = New DevComponents.DotNetBar.ButtonX()
        Me.btnSettingsPrinterPortSave = New DevComponents.DotNetBar.ButtonX()
        Me.textSettingsPrinterPort = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.combSettingsPrinter = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.combSettingsPrinterFormat = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.btnSettingsPrinterBorderSave = New DevComponents.DotNetBar.ButtonX()
        Me.pnlSettingsPrinterBorder = New DevComponents.DotNetBar.PanelEx()
        Me.textSettingsPrinterBorderB = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.textSettingsPrinterBorderT = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.textSettingsPrinterBorderR = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.textSettingsPrinterBorderL = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.snpOrders = New DevComponents.DotNetBar.Controls.SideNavPanel()
        Me.btnMenuPrint = New DevComponents.DotNetBar.ButtonX()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.tabOrderNav = New DevComponents.DotNetBar.TabControl()
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel()
        Me.labOrderConfirmWarning = New DevComponents.DotNetBar.LabelX()
        Me.btnTextOrderConfirmKeypad = New DevComponents.DotNetBar.ButtonX()
        Me.combOrderConfirmReason = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem2 = New DevComponents.Editors.ComboItem()
        Me.btnOrderNavConfirmFinishPrint = New DevComponents.DotNetBar.ButtonX()
        Me.textOrderConfirmMsg = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.pnlOrderConfirmTime = New DevComponents.DotNetBar.PanelEx()
        Me.labOrderConfirmTimeInfo = New DevComponents.DotNetBar.LabelX()
        Me.labOrderConfirmMinutes = New DevComponents.DotNetBar.LabelX()
        Me.labTimeASAP = New DevComponents.DotNetBar.LabelX()
        Me.btnOrderTimeMinus = New DevComponents.DotNetBar.ButtonX()
        Me.btnOrderTimeAdd = New DevComponents.DotNetBar.ButtonX()
        Me.labOrderConfirmTimeAsap = New DevComponents.DotNetBar.LabelX()
        Me.labOrderConfirmTime = New DevComponents.DotNetBar.LabelX()
        Me.pnlOrderTimeInfo = New System.Windows.Forms.Panel()
        Me.labOrderTimeText = New DevComponents.DotNetBar.LabelX()
        Me.labOrderTimeAdd = New DevComponents.DotNetBar.LabelX()
        Me.labOrderTimeMinus = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.tabItemOrderConfirm = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel()
        Me.btnTextOrderRejectKeypad = New DevComponents.DotNetBar.ButtonX()
        Me.btnOrderRejectFinish = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.textOrderRejectReason = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.combOrderRejectReason = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem1 = New DevComponents.Editors.ComboItem()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.tabItemOrderReject = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel3 = New DevComponents.DotNetBar.TabControlPanel()
        Me.btnReservationBlock = New DevComponents.DotNetBar.ButtonX()
        Me.btnOrderVisible = New DevComponents.DotNetBar.ButtonX()
        Me.tabItemOrderVisible = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.UcOrderData = New garrarel.ucOrder()
        Me.itemPnlOrders = New DevComponents.DotNetBar.ItemPanel()
        Me.btnOrdersReload = New DevComponents.DotNetBar.ButtonItem()
        Me.SideNavPanel7 = New DevComponents.DotNetBar.Controls.SideNavPanel()
        Me.SideNavPanel3 = New DevComponents.DotNetBar.Controls.SideNavPanel()
        Me.SideNavPanel2 = New DevComponents.DotNetBar.Controls.SideNavPanel()
        Me.SideNavPanel6 = New DevComponents.DotNetBar.Controls.SideNavPanel()
        Me.SideNavPanel1 = New DevComponents.DotNetBar.Controls.SideNavPanel()
        Me.snMain = New DevComponents.DotNetBar.Controls.SideNavItem()
        Me.btnLogo = New DevComponents.DotNetBar.Controls.SideNavItem()
        Me.Separator1 = New DevComponents.DotNetBar.Separator()
        Me.snOrders = New DevComponents.DotNetBar.Controls.SideNavItem()
        Me.Separator8 = New DevComponents.DotNetBar.Separator()
        Me.btnBlockReservation = New DevComponents.DotNetBar.Controls.SideNavItem()
        Me.Separator7 = New DevComponents.DotNetBar.Separator()
        Me.btnOpenWeb = New DevComponents.DotNetBar.Controls.SideNavItem()
        Me.Separator5 = New DevComponents.DotNetBar.Separator()
        Me.snRemote = New DevComponents.DotNetBar.Controls.SideNavItem()
        Me.Separator6 = New DevComponents.DotNetBar.Separator()
        Me.snProperties = New DevComponents.DotNetBar.Controls.SideNavItem()
        Me.Separator2 = New DevComponents.DotNetBar.Separator()
        Me.btnMaximize = New DevComponents.DotNetBar.Controls.SideNavItem()
        Me.Separator3 = New DevComponents.DotNetBar.Separator()
        Me.btnEndApp = New DevComponents.DotNetBar.Controls.SideNavItem()
        Me.Separator4 = New DevComponents.DotNetBar.Separator()
        Me.btnMinimize = New DevComponents.DotNetBar.Controls.SideNavItem()
        Me.Separator9 = New DevComponents.DotNetBar.Separator()
        Me.btnOpenTimes = New DevComponents.DotNetBar.Controls.SideNavItem()
        Me.TimerOrders = New System.Windows.Forms.Timer(Me.components)
        Me.TimerRuntime = New System.Windows.Forms.Timer(Me.components)
        Me.TimerFlash = New System.Windows.Forms.Timer(Me.components)
        Me.TimerOrderMinutes = New System.Windows.Forms.Timer(Me.components)
        Me.TimerFlashWarning = New System.Windows.Forms.Timer(Me.components)
        Me.TimerAutoConfirm = New System.Windows.Forms.Timer(Me.components)
        Me.sideNavigation.SuspendLayout()
        Me.SideNavPanel5.SuspendLayout()
        Me.grpSettingesNotifications.SuspendLayout()
        CType(Me.textSettingsIntervallPopup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpStatusLogin.SuspendLayout()
        Me.grpSettingRest.SuspendLayout()
        CType(Me.textSettingsIntervallRestart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSettingsSound.SuspendLayout()
        Me.grpSettingesPrinter.SuspendLayout()
        Me.pnlSettingsPrinterBorder.SuspendLayout()
        Me.snpOrders.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        CType(Me.tabOrderNav, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabOrderNav.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        Me.pnlOrderConfirmTime.SuspendLayout()
        Me.pnlOrderTimeInfo.SuspendLayout()
        Me.TabControlPanel2.SuspendLayout()
        Me.TabControlPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'StManMain
        '
        Me.StManMain.ManagerStyle = CType(13, DevComponents.DotNetBar.eStyle)
        Me.StManMain.MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(System.Drawing.Color.White, System.Drawing.Color.SteelBlue)
        '
        'meShellHeader
        '
        Me.meShellHeader.BackColor = System.Drawing.Color.White
        Me.meShellHeader.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.meShellHeader.CaptionVisible = True
        Me.meShellHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.meShellHeader.ForeColor = System.Drawing.Color.Black
        Me.meShellHeader.HelpButtonText = Nothing
        Me.meShellHeader.HelpButtonVisible = False
        Me.meShellHeader.KeyTipsFont = New System.Drawing.Font("Tahoma", 7.0!)
        Me.meShellHeader.Location = New System.Drawing.Point(2, 2)
        Me.meShellHeader.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.meShellHeader.Name = "meShellHeader"
        Me.meShellHeader.SettingsButtonVisible = False
        Me.meShellHeader.Size = New System.Drawing.Size(1255, 28)
        Me.meShellHeader.SystemText.MaximizeRibbonText = "&Maximize the Ribbon"
        Me.meShellHeader.SystemText.MinimizeRibbonText = "Mi&nimize the Ribbon"
        Me.meShellHeader.SystemText.QatAddItemText = "&Add to Quick Access Toolbar"
        Me.meShellHeader.SystemText.QatCustomizeMenuLabel = "<b>Customize Quick Access Toolbar</b>"
        Me.meShellHeader.SystemText.QatCustomizeText = "&Customize Quick Access Toolbar..."
        Me.meShellHeader.SystemText.QatDialogAddButton = "&Add >>"
        Me.meShellHeader.SystemText.QatDialogCancelButton = "Cancel"
        Me.meShellHeader.SystemText.QatDialogCaption = "Customize Quick Access Toolbar"
        Me.meShellHeader.SystemText.QatDialogCategoriesLabel = "&Choose commands from:"
        Me.meShellHeader.SystemText.QatDialogOkButton = "OK"
        Me.meShellHeader.SystemText.QatDialogPlacementCheckbox = "&Place Quick Access Toolbar below the Ribbon"
        Me.meShellHeader.SystemText.QatDialogRemoveButton = "&Remove"
        Me.meShellHeader.SystemText.QatPlaceAboveRibbonText = "&Place Quick Access Toolbar above the Ribbon"
        Me.meShellHeader.SystemText.QatPlaceBelowRibbonText = "&Place Quick Access Toolbar below the Ribbon"
        Me.meShellHeader.SystemText.QatRemoveItemText = "&Remove from Quick Access Toolbar"
        Me.meShellHeader.TabIndex = 63
        Me.meShellHeader.TabStripFont = New System.Drawing.Font("Segoe UI", 10.25!, System.Drawing.FontStyle.Bold)
        '
        'sideNavigation
        '
        Me.sideNavigation.Controls.Add(Me.snpOrders)
        Me.sideNavigation.Controls.Add(Me.SideNavPanel5)
        Me.sideNavigation.Controls.Add(Me.SideNavPanel7)
        Me.sideNavigation.Controls.Add(Me.SideNavPanel3)
        Me.sideNavigation.Controls.Add(Me.SideNavPanel2)
        Me.sideNavigation.Controls.Add(Me.SideNavPanel6)
        Me.sideNavigation.Controls.Add(Me.SideNavPanel1)
        Me.sideNavigation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sideNavigation.EnableClose = False
        Me.sideNavigation.EnableMaximize = False
        Me.sideNavigation.EnableSplitter = False
        Me.sideNavigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.snMain, Me.btnLogo, Me.Separator1, Me.snOrders, Me.Separator8, Me.btnBlockReservation, Me.Separator7, Me.btnOpenWeb, Me.Separator5, Me.snRemote, Me.Separator6, Me.snProperties, Me.Separator2, Me.btnMaximize, Me.Separator3, Me.btnEndApp, Me.Separator4, Me.btnMinimize, Me.Separator9, Me.btnOpenTimes})
        Me.sideNavigation.Location = New System.Drawing.Point(2, 30)
        Me.sideNavigation.Name = "sideNavigation"
        Me.sideNavigation.Padding = New System.Windows.Forms.Padding(1)
        Me.sideNavigation.Size = New System.Drawing.Size(1255, 562)
        Me.sideNavigation.TabIndex = 64
        Me.sideNavigation.Text = "Navigation"
        '
        'SideNavPanel5
        '
        Me.SideNavPanel5.Controls.Add(Me.grpSettingesNotifications)
        Me.SideNavPanel5.Controls.Add(Me.grpStatusLogin)
        Me.SideNavPanel5.Controls.Add(Me.grpSettingRest)
        Me.SideNavPanel5.Controls.Add(Me.grpSettingsSound)
        Me.SideNavPanel5.Controls.Add(Me.grpSettingesPrinter)
        Me.SideNavPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SideNavPanel5.Location = New System.Drawing.Point(169, 31)
        Me.SideNavPanel5.Name = "SideNavPanel5"
        Me.SideNavPanel5.Size = New System.Drawing.Size(1085, 530)
        Me.SideNavPanel5.TabIndex = 32
        Me.SideNavPanel5.Visible = False
        '
        'grpSettingesNotifications
        '
        Me.grpSettingesNotifications.BackColor = System.Drawing.Color.White
        Me.grpSettingesNotifications.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpSettingesNotifications.Controls.Add(Me.textSettingsIntervallPopup)
        Me.grpSettingesNotifications.Controls.Add(Me.LabelX17)
        Me.grpSettingesNotifications.Controls.Add(Me.combSettingsPosPopup)
        Me.grpSettingesNotifications.Controls.Add(Me.chkSettingsNtfReservation)
        Me.grpSettingesNotifications.Controls.Add(Me.LabelX16)
        Me.grpSettingesNotifications.Controls.Add(Me.chkSettingsNtfDelivery)
        Me.grpSettingesNotifications.Controls.Add(Me.chkSettingsNtfPickup)
        Me.grpSettingesNotifications.DisabledBackColor = System.Drawing.Color.Empty
        Me.grpSettingesNotifications.Location = New System.Drawing.Point(419, 7)
        Me.grpSettingesNotifications.Name = "grpSettingesNotifications"
        Me.grpSettingesNotifications.Size = New System.Drawing.Size(165, 232)
        '
        '
        '
        Me.grpSettingesNotifications.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.grpSettingesNotifications.Style.BackColorGradientAngle = 90
        Me.grpSettingesNotifications.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.grpSettingesNotifications.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpSettingesNotifications.Style.BorderBottomWidth = 1
        Me.grpSettingesNotifications.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.grpSettingesNotifications.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpSettingesNotifications.Style.BorderLeftWidth = 1
        Me.grpSettingesNotifications.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpSettingesNotifications.Style.BorderRightWidth = 1
        Me.grpSettingesNotifications.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpSettingesNotifications.Style.BorderTopWidth = 1
        Me.grpSettingesNotifications.Style.CornerDiameter = 4
        Me.grpSettingesNotifications.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.grpSettingesNotifications.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.grpSettingesNotifications.Style.TextColor = System.Drawing.Color.SteelBlue
        Me.grpSettingesNotifications.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.grpSettingesNotifications.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.grpSettingesNotifications.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpSettingesNotifications.TabIndex = 30
        Me.grpSettingesNotifications.Text = "Benachrichtigungen"
        '
        'textSettingsIntervallPopup
        '
        Me.textSettingsIntervallPopup.BackColor = System.Drawing.Color.White
        Me.textSettingsIntervallPopup.ForeColor = System.Drawing.Color.Black
        Me.textSettingsIntervallPopup.Location = New System.Drawing.Point(79, 168)
        Me.textSettingsIntervallPopup.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.textSettingsIntervallPopup.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.textSettingsIntervallPopup.Name = "textSettingsIntervallPopup"
        Me.textSettingsIntervallPopup.Size = New System.Drawing.Size(72, 29)
        Me.textSettingsIntervallPopup.TabIndex = 31
        Me.textSettingsIntervallPopup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.textSettingsIntervallPopup.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'LabelX17
        '
        Me.LabelX17.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.ForeColor = System.Drawing.Color.Black
        Me.LabelX17.Location = New System.Drawing.Point(3, 169)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(84, 23)
        Me.LabelX17.TabIndex = 32
        Me.LabelX17.Text = "Intervall"
        '
        'combSettingsPosPopup
        '
        Me.combSettingsPosPopup.DisplayMember = "Text"
        Me.combSettingsPosPopup.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combSettingsPosPopup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combSettingsPosPopup.ForeColor = System.Drawing.Color.Black
        Me.combSettingsPosPopup.FormattingEnabled = True
        Me.combSettingsPosPopup.ItemHeight = 23
        Me.combSettingsPosPopup.Items.AddRange(New Object() {Me.ComboItem3, Me.ComboItem4, Me.ComboItem5, Me.ComboItem6})
        Me.combSettingsPosPopup.Location = New System.Drawing.Point(3, 134)
        Me.combSettingsPosPopup.Name = "combSettingsPosPopup"
        Me.combSettingsPosPopup.Size = New System.Drawing.Size(148, 29)
        Me.combSettingsPosPopup.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.combSettingsPosPopup.TabIndex = 31
        '
        'ComboItem3
        '
        Me.ComboItem3.Text = "Links oben"
        Me.ComboItem3.Value = "0"
        '
        'ComboItem4
        '
        Me.ComboItem4.Text = "Links unten"
        Me.ComboItem4.Value = "1"
        '
        'ComboItem5
        '
        Me.ComboItem5.Text = "Rechts oben"
        Me.ComboItem5.Value = "2"
        '
        'ComboItem6
        '
        Me.ComboItem6.Text = "Rechts unten"
        Me.ComboItem6.Value = "3"
        '
        'chkSettingsNtfReservation
        '
        Me.chkSettingsNtfReservation.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.chkSettingsNtfReservation.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkSettingsNtfReservation.Checked = True
        Me.chkSettingsNtfReservation.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSettingsNtfReservation.CheckValue = "Y"
        Me.chkSettingsNtfReservation.ForeColor = System.Drawing.Color.Black
        Me.chkSettingsNtfReservation.Location = New System.Drawing.Point(3, 78)
        Me.chkSettingsNtfReservation.Name = "chkSettingsNtfReservation"
        Me.chkSettingsNtfReservation.Size = New System.Drawing.Size(120, 26)
        Me.chkSettingsNtfReservation.Style = CType(6, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.chkSettingsNtfReservation.TabIndex = 9
        Me.chkSettingsNtfReservation.Text = "Reservierung"
        '
        'LabelX16
        '
        Me.LabelX16.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX16.ForeColor = System.Drawing.Color.Black
        Me.LabelX16.Location = New System.Drawing.Point(3, 110)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(128, 23)
        Me.LabelX16.TabIndex = 20
        Me.LabelX16.Text = "Position Popup"
        '
        'chkSettingsNtfDelivery
        '
        Me.chkSettingsNtfDelivery.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.chkSettingsNtfDelivery.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkSettingsNtfDelivery.Checked = True
        Me.chkSettingsNtfDelivery.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSettingsNtfDelivery.CheckValue = "Y"
        Me.chkSettingsNtfDelivery.ForeColor = System.Drawing.Color.Black
        Me.chkSettingsNtfDelivery.Location = New System.Drawing.Point(3, 46)
        Me.chkSettingsNtfDelivery.Name = "chkSettingsNtfDelivery"
        Me.chkSettingsNtfDelivery.Size = New System.Drawing.Size(120, 26)
        Me.chkSettingsNtfDelivery.Style = CType(6, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.chkSettingsNtfDelivery.TabIndex = 8
        Me.chkSettingsNtfDelivery.Text = "Zustellung"
        '
        'chkSettingsNtfPickup
        '
        Me.chkSettingsNtfPickup.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.chkSettingsNtfPickup.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkSettingsNtfPickup.Checked = True
        Me.chkSettingsNtfPickup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSettingsNtfPickup.CheckValue = "Y"
        Me.chkSettingsNtfPickup.ForeColor = System.Drawing.Color.Black
        Me.chkSettingsNtfPickup.Location = New System.Drawing.Point(3, 14)
        Me.chkSettingsNtfPickup.Name = "chkSettingsNtfPickup"
        Me.chkSettingsNtfPickup.Size = New System.Drawing.Size(120, 26)
        Me.chkSettingsNtfPickup.Style = CType(6, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.chkSettingsNtfPickup.TabIndex = 7
        Me.chkSettingsNtfPickup.Text = "Abholung"
        '
        'grpStatusLogin
        '
        Me.grpStatusLogin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpStatusLogin.BackColor = System.Drawing.Color.White
        Me.grpStatusLogin.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpStatusLogin.Controls.Add(Me.btnLogOut)
        Me.grpStatusLogin.Controls.Add(Me.btnLogIn)
        Me.grpStatusLogin.DisabledBackColor = System.Drawing.Color.Empty
        Me.grpStatusLogin.Location = New System.Drawing.Point(900, 356)
        Me.grpStatusLogin.Name = "grpStatusLogin"
        Me.grpStatusLogin.Size = New System.Drawing.Size(181, 170)
        '
        '
        '
        Me.grpStatusLogin.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.grpStatusLogin.Style.BackColorGradientAngle = 90
        Me.grpStatusLogin.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.grpStatusLogin.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpStatusLogin.Style.BorderBottomWidth = 1
        Me.grpStatusLogin.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.grpStatusLogin.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpStatusLogin.Style.BorderLeftWidth = 1
        Me.grpStatusLogin.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpStatusLogin.Style.BorderRightWidth = 1
        Me.grpStatusLogin.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpStatusLogin.Style.BorderTopWidth = 1
        Me.grpStatusLogin.Style.CornerDiameter = 4
        Me.grpStatusLogin.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.grpStatusLogin.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.grpStatusLogin.Style.TextColor = System.Drawing.Color.SteelBlue
        Me.grpStatusLogin.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.grpStatusLogin.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.grpStatusLogin.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpStatusLogin.TabIndex = 29
        Me.grpStatusLogin.Text = "Status Anmeldung"
        '
        'btnLogOut
        '
        Me.btnLogOut.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnLogOut.BackColor = System.Drawing.Color.Red
        Me.btnLogOut.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.btnLogOut.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLogOut.Location = New System.Drawing.Point(11, 15)
        Me.btnLogOut.Name = "btnLogOut"
        Me.btnLogOut.Size = New System.Drawing.Size(153, 51)
        Me.btnLogOut.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnLogOut.TabIndex = 27
        Me.btnLogOut.Text = "Abmelden"
        Me.btnLogOut.TextColor = System.Drawing.Color.White
        '
        'btnLogIn
        '
        Me.btnLogIn.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnLogIn.BackColor = System.Drawing.Color.Green
        Me.btnLogIn.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.btnLogIn.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLogIn.Location = New System.Drawing.Point(11, 86)
        Me.btnLogIn.Name = "btnLogIn"
        Me.btnLogIn.Size = New System.Drawing.Size(153, 51)
        Me.btnLogIn.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnLogIn.TabIndex = 28
        Me.btnLogIn.Text = "Anmelden"
        Me.btnLogIn.TextColor = System.Drawing.Color.White
        '
        'grpSettingRest
        '
        Me.grpSettingRest.BackColor = System.Drawing.Color.White
        Me.grpSettingRest.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpSettingRest.Controls.Add(Me.chkSettingsHideReject)
        Me.grpSettingRest.Controls.Add(Me.chkSettingsAutoConfirm)
        Me.grpSettingRest.Controls.Add(Me.textSettingsIntervallRestart)
        Me.grpSettingRest.Controls.Add(Me.LabelX20)
        Me.grpSettingRest.Controls.Add(Me.btnSettingsSpecialMode)
        Me.grpSettingRest.Controls.Add(Me.textSettingsSpecialMode)
        Me.grpSettingRest.Controls.Add(Me.chkSettingsOnTop)
        Me.grpSettingRest.DisabledBackColor = System.Drawing.Color.Empty
        Me.grpSettingRest.Location = New System.Drawing.Point(419, 249)
        Me.grpSettingRest.Name = "grpSettingRest"
        Me.grpSettingRest.Size = New System.Drawing.Size(165, 212)
        '
        '
        '
        Me.grpSettingRest.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.grpSettingRest.Style.BackColorGradientAngle = 90
        Me.grpSettingRest.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.grpSettingRest.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpSettingRest.Style.BorderBottomWidth = 1
        Me.grpSettingRest.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.grpSettingRest.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpSettingRest.Style.BorderLeftWidth = 1
        Me.grpSettingRest.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpSettingRest.Style.BorderRightWidth = 1
        Me.grpSettingRest.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpSettingRest.Style.BorderTopWidth = 1
        Me.grpSettingRest.Style.CornerDiameter = 4
        Me.grpSettingRest.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.grpSettingRest.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.grpSettingRest.Style.TextColor = System.Drawing.Color.SteelBlue
        Me.grpSettingRest.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.grpSettingRest.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.grpSettingRest.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpSettingRest.TabIndex = 26
        Me.grpSettingRest.Text = "Diverses"
        '
        'chkSettingsHideReject
        '
        Me.chkSettingsHideReject.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.chkSettingsHideReject.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkSettingsHideReject.ForeColor = System.Drawing.Color.Black
        Me.chkSettingsHideReject.Location = New System.Drawing.Point(8, 119)
        Me.chkSettingsHideReject.Name = "chkSettingsHideReject"
        Me.chkSettingsHideReject.Size = New System.Drawing.Size(154, 26)
        Me.chkSettingsHideReject.Style = CType(6, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.chkSettingsHideReject.TabIndex = 37
        Me.chkSettingsHideReject.Text = "Reject ausblenden"
        '
        'chkSettingsAutoConfirm
        '
        Me.chkSettingsAutoConfirm.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.chkSettingsAutoConfirm.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkSettingsAutoConfirm.ForeColor = System.Drawing.Color.Black
        Me.chkSettingsAutoConfirm.Location = New System.Drawing.Point(8, 87)
        Me.chkSettingsAutoConfirm.Name = "chkSettingsAutoConfirm"
        Me.chkSettingsAutoConfirm.Size = New System.Drawing.Size(143, 26)
        Me.chkSettingsAutoConfirm.Style = CType(6, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.chkSettingsAutoConfirm.TabIndex = 31
        Me.chkSettingsAutoConfirm.Text = "Auto-Bestätigung"
        '
        'textSettingsIntervallRestart
        '
        Me.textSettingsIntervallRestart.BackColor = System.Drawing.Color.White
        Me.textSettingsIntervallRestart.ForeColor = System.Drawing.Color.Black
        Me.textSettingsIntervallRestart.Location = New System.Drawing.Point(95, 31)
        Me.textSettingsIntervallRestart.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.textSettingsIntervallRestart.Name = "textSettingsIntervallRestart"
        Me.textSettingsIntervallRestart.Size = New System.Drawing.Size(61, 29)
        Me.textSettingsIntervallRestart.TabIndex = 35
        Me.textSettingsIntervallRestart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelX20
        '
        Me.LabelX20.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX20.ForeColor = System.Drawing.Color.Black
        Me.LabelX20.Location = New System.Drawing.Point(8, 30)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(145, 51)
        Me.LabelX20.TabIndex = 36
        Me.LabelX20.Text = "PC-Neustart " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(ohne Verbindung)"
        '
        'btnSettingsSpecialMode
        '
        Me.btnSettingsSpecialMode.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSettingsSpecialMode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSettingsSpecialMode.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.btnSettingsSpecialMode.Location = New System.Drawing.Point(122, 151)
        Me.btnSettingsSpecialMode.Name = "btnSettingsSpecialMode"
        Me.btnSettingsSpecialMode.Size = New System.Drawing.Size(36, 29)
        Me.btnSettingsSpecialMode.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnSettingsSpecialMode.Symbol = ChrW(&HF0C7)
        Me.btnSettingsSpecialMode.TabIndex = 34
        '
        'textSettingsSpecialMode
        '
        Me.textSettingsSpecialMode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.textSettingsSpecialMode.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.textSettingsSpecialMode.Border.Class = "TextBoxBorder"
        Me.textSettingsSpecialMode.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.textSettingsSpecialMode.DisabledBackColor = System.Drawing.Color.White
        Me.textSettingsSpecialMode.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.textSettingsSpecialMode.ForeColor = System.Drawing.Color.Black
        Me.textSettingsSpecialMode.Location = New System.Drawing.Point(8, 151)
        Me.textSettingsSpecialMode.MaxLength = 500
        Me.textSettingsSpecialMode.Name = "textSettingsSpecialMode"
        Me.textSettingsSpecialMode.PreventEnterBeep = True
        Me.textSettingsSpecialMode.Size = New System.Drawing.Size(115, 29)
        Me.textSettingsSpecialMode.TabIndex = 32
        Me.textSettingsSpecialMode.WatermarkText = "Spezial-Modus"
        '
        'chkSettingsOnTop
        '
        Me.chkSettingsOnTop.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.chkSettingsOnTop.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkSettingsOnTop.ForeColor = System.Drawing.Color.Black
        Me.chkSettingsOnTop.Location = New System.Drawing.Point(8, 1)
        Me.chkSettingsOnTop.Name = "chkSettingsOnTop"
        Me.chkSettingsOnTop.Size = New System.Drawing.Size(148, 26)
        Me.chkSettingsOnTop.Style = CType(6, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.chkSettingsOnTop.TabIndex = 7
        Me.chkSettingsOnTop.Text = "Im Vordergrund"
        '
        'grpSettingsSound
        '
        Me.grpSettingsSound.BackColor = System.Drawing.Color.White
        Me.grpSettingsSound.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpSettingsSound.Controls.Add(Me.btnSettingsMuteDays)
        Me.grpSettingsSound.Controls.Add(Me.textSettingsMuteDays)
        Me.grpSettingsSound.Controls.Add(Me.LabelX18)
        Me.grpSettingsSound.Controls.Add(Me.combSettingsMuteTo)
        Me.grpSettingsSound.Controls.Add(Me.combSettingsMuteFrom)
        Me.grpSettingsSound.Controls.Add(Me.LabelX6)
        Me.grpSettingsSound.Controls.Add(Me.btnSettingsSoundPlay)
        Me.grpSettingsSound.Controls.Add(Me.combSettingsSound)
        Me.grpSettingsSound.Controls.Add(Me.sliderSettingsSound)
        Me.grpSettingsSound.Controls.Add(Me.LabelX14)
        Me.grpSettingsSound.Controls.Add(Me.LabelX13)
        Me.grpSettingsSound.DisabledBackColor = System.Drawing.Color.Empty
        Me.grpSettingsSound.Location = New System.Drawing.Point(18, 249)
        Me.grpSettingsSound.Name = "grpSettingsSound"
        Me.grpSettingsSound.Size = New System.Drawing.Size(395, 212)
        '
        '
        '
        Me.grpSettingsSound.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.grpSettingsSound.Style.BackColorGradientAngle = 90
        Me.grpSettingsSound.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.grpSettingsSound.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpSettingsSound.Style.BorderBottomWidth = 1
        Me.grpSettingsSound.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.grpSettingsSound.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpSettingsSound.Style.BorderLeftWidth = 1
        Me.grpSettingsSound.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpSettingsSound.Style.BorderRightWidth = 1
        Me.grpSettingsSound.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpSettingsSound.Style.BorderTopWidth = 1
        Me.grpSettingsSound.Style.CornerDiameter = 4
        Me.grpSettingsSound.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.grpSettingsSound.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.grpSettingsSound.Style.TextColor = System.Drawing.Color.SteelBlue
        Me.grpSettingsSound.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.grpSettingsSound.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.grpSettingsSound.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpSettingsSound.TabIndex = 25
        Me.grpSettingsSound.Text = "Audiobenachrichtigung"
        '
        'btnSettingsMuteDays
        '
        Me.btnSettingsMuteDays.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSettingsMuteDays.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.btnSettingsMuteDays.Location = New System.Drawing.Point(345, 149)
        Me.btnSettingsMuteDays.Name = "btnSettingsMuteDays"
        Me.btnSettingsMuteDays.Size = New System.Drawing.Size(36, 29)
        Me.btnSettingsMuteDays.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnSettingsMuteDays.Symbol = ChrW(&HF0C7)
        Me.btnSettingsMuteDays.TabIndex = 32
        '
        'textSettingsMuteDays
        '
        Me.textSettingsMuteDays.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.textSettingsMuteDays.Border.Class = "TextBoxBorder"
        Me.textSettingsMuteDays.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.textSettingsMuteDays.DisabledBackColor = System.Drawing.Color.White
        Me.textSettingsMuteDays.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.textSettingsMuteDays.ForeColor = System.Drawing.Color.Black
        Me.textSettingsMuteDays.Location = New System.Drawing.Point(138, 149)
        Me.textSettingsMuteDays.MaxLength = 20
        Me.textSettingsMuteDays.Name = "textSettingsMuteDays"
        Me.textSettingsMuteDays.PreventEnterBeep = True
        Me.textSettingsMuteDays.Size = New System.Drawing.Size(203, 29)
        Me.textSettingsMuteDays.TabIndex = 31
        Me.textSettingsMuteDays.WatermarkText = "1=Mo -> z.B. 1,3,5"
        '
        'LabelX18
        '
        Me.LabelX18.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.ForeColor = System.Drawing.Color.Black
        Me.LabelX18.Location = New System.Drawing.Point(8, 150)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(124, 23)
        Me.LabelX18.TabIndex = 30
        Me.LabelX18.Text = "Lautlos an Tagen:"
        '
        'combSettingsMuteTo
        '
        Me.combSettingsMuteTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.combSettingsMuteTo.DisplayMember = "Text"
        Me.combSettingsMuteTo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combSettingsMuteTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combSettingsMuteTo.ForeColor = System.Drawing.Color.Black
        Me.combSettingsMuteTo.FormattingEnabled = True
        Me.combSettingsMuteTo.ItemHeight = 23
        Me.combSettingsMuteTo.Location = New System.Drawing.Point(294, 109)
        Me.combSettingsMuteTo.Name = "combSettingsMuteTo"
        Me.combSettingsMuteTo.Size = New System.Drawing.Size(87, 29)
        Me.combSettingsMuteTo.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.combSettingsMuteTo.TabIndex = 28
        '
        'combSettingsMuteFrom
        '
        Me.combSettingsMuteFrom.DisplayMember = "Text"
        Me.combSettingsMuteFrom.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combSettingsMuteFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combSettingsMuteFrom.ForeColor = System.Drawing.Color.Black
        Me.combSettingsMuteFrom.FormattingEnabled = True
        Me.combSettingsMuteFrom.ItemHeight = 23
        Me.combSettingsMuteFrom.Location = New System.Drawing.Point(96, 109)
        Me.combSettingsMuteFrom.Name = "combSettingsMuteFrom"
        Me.combSettingsMuteFrom.Size = New System.Drawing.Size(87, 29)
        Me.combSettingsMuteFrom.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.combSettingsMuteFrom.TabIndex = 27
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.ForeColor = System.Drawing.Color.Black
        Me.LabelX6.Location = New System.Drawing.Point(8, 8)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(324, 23)
        Me.LabelX6.TabIndex = 2
        Me.LabelX6.Text = "Sound für Benachrichtigung"
        '
        'btnSettingsSoundPlay
        '
        Me.btnSettingsSoundPlay.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSettingsSoundPlay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSettingsSoundPlay.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.btnSettingsSoundPlay.Location = New System.Drawing.Point(347, 31)
        Me.btnSettingsSoundPlay.Name = "btnSettingsSoundPlay"
        Me.btnSettingsSoundPlay.Size = New System.Drawing.Size(36, 29)
        Me.btnSettingsSoundPlay.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnSettingsSoundPlay.Symbol = ChrW(&HF04B)
        Me.btnSettingsSoundPlay.TabIndex = 4
        '
        'combSettingsSound
        '
        Me.combSettingsSound.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.combSettingsSound.DisplayMember = "Text"
        Me.combSettingsSound.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combSettingsSound.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combSettingsSound.ForeColor = System.Drawing.Color.Black
        Me.combSettingsSound.FormattingEnabled = True
        Me.combSettingsSound.ItemHeight = 23
        Me.combSettingsSound.Location = New System.Drawing.Point(8, 31)
        Me.combSettingsSound.Name = "combSettingsSound"
        Me.combSettingsSound.Size = New System.Drawing.Size(333, 29)
        Me.combSettingsSound.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.combSettingsSound.TabIndex = 3
        '
        'sliderSettingsSound
        '
        Me.sliderSettingsSound.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sliderSettingsSound.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.sliderSettingsSound.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sliderSettingsSound.ForeColor = System.Drawing.Color.Black
        Me.sliderSettingsSound.LabelWidth = 90
        Me.sliderSettingsSound.Location = New System.Drawing.Point(6, 72)
        Me.sliderSettingsSound.Name = "sliderSettingsSound"
        Me.sliderSettingsSound.Size = New System.Drawing.Size(375, 23)
        Me.sliderSettingsSound.Style = CType(6, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.sliderSettingsSound.TabIndex = 6
        Me.sliderSettingsSound.Text = "Lautstärke"
        Me.sliderSettingsSound.Value = 0
        '
        'LabelX14
        '
        Me.LabelX14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX14.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.ForeColor = System.Drawing.Color.Black
        Me.LabelX14.Location = New System.Drawing.Point(252, 109)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(46, 23)
        Me.LabelX14.TabIndex = 29
        Me.LabelX14.Text = "bis"
        Me.LabelX14.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX13
        '
        Me.LabelX13.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.ForeColor = System.Drawing.Color.Black
        Me.LabelX13.Location = New System.Drawing.Point(8, 109)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(100, 23)
        Me.LabelX13.TabIndex = 20
        Me.LabelX13.Text = "Lautlos von"
        '
        'grpSettingesPrinter
        '
        Me.grpSettingesPrinter.BackColor = System.Drawing.Color.White
        Me.grpSettingesPrinter.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpSettingesPrinter.Controls.Add(Me.btnSettingsPrinterPortGet)
        Me.grpSettingesPrinter.Controls.Add(Me.btnSettingsPrinterPortSave)
        Me.grpSettingesPrinter.Controls.Add(Me.textSettingsPrinterPort)
        Me.grpSettingesPrinter.Controls.Add(Me.LabelX15)
        Me.grpSettingesPrinter.Controls.Add(Me.combSettingsPrinter)
        Me.grpSettingesPrinter.Controls.Add(Me.LabelX5)
        Me.grpSettingesPrinter.Controls.Add(Me.combSettingsPrinterFormat)
        Me.grpSettingesPrinter.Controls.Add(Me.btnSettingsPrinterBorderSave)
        Me.grpSettingesPrinter.Controls.Add(Me.pnlSettingsPrinterBorder)
        Me.grpSettingesPrinter.Controls.Add(Me.LabelX11)
        Me.grpSettingesPrinter.Controls.Add(Me.LabelX12)
        Me.grpSettingesPrinter.DisabledBackColor = System.Drawing.Color.Empty
        Me.grpSettingesPrinter.Location = New System.Drawing.Point(18, 7)
        Me.grpSettingesPrinter.Name = "grpSettingesPrinter"
        Me.grpSettingesPrinter.Size = New System.Drawing.Size(395, 232)
        '
        '
        '
        Me.grpSettingesPrinter.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.grpSettingesPrinter.Style.BackColorGradientAngle = 90
        Me.grpSettingesPrinter.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.grpSettingesPrinter.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpSettingesPrinter.Style.BorderBottomWidth = 1
        Me.grpSettingesPrinter.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.grpSettingesPrinter.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpSettingesPrinter.Style.BorderLeftWidth = 1
        Me.grpSettingesPrinter.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpSettingesPrinter.Style.BorderRightWidth = 1
        Me.grpSettingesPrinter.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpSettingesPrinter.Style.BorderTopWidth = 1
        Me.grpSettingesPrinter.Style.CornerDiameter = 4
        Me.grpSettingesPrinter.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.grpSettingesPrinter.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.grpSettingesPrinter.Style.TextColor = System.Drawing.Color.SteelBlue
        Me.grpSettingesPrinter.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.grpSettingesPrinter.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.grpSettingesPrinter.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpSettingesPrinter.TabIndex = 24
        Me.grpSettingesPrinter.Text = "Druckeinstellungen"
        '
        'btnSettingsPrinterPortGet
        '
        Me.btnSettingsPrinterPortGet.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSettingsPrinterPortGet.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.btnSettingsPrinterPortGet.Location = New System.Drawing.Point(167, 162)
        Me.btnSettingsPrinterPortGet.Name = "btnSettingsPrinterPortGet"
        Me.btnSettingsPrinterPortGet.Size = New System.Drawing.Size(36, 29)
        Me.btnSettingsPrinterPortGet.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnSettingsPrinterPortGet.Symbol = ChrW(&HF129)
        Me.btnSettingsPrinterPortGet.TabIndex = 34
        '
        'btnSettingsPrinterPortSave
        '
        Me.btnSettingsPrinterPortSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSettingsPrinterPortSave.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.btnSettingsPrinterPortSave.Location = New System.Drawing.Point(347, 162)
        Me.btnSettingsPrinterPortSave.Name = "btnSettingsPrinterPortSave"
        Me.btnSettingsPrinterPortSave.Size = New System.Drawing.Size(36, 29)
        Me.btnSettingsPrinterPortSave.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnSettingsPrinterPortSave.Symbol = ChrW(&HF0C7)
        Me.btnSettingsPrinterPortSave.TabIndex = 30
        '
        'textSettingsPrinterPort
        '
        Me.textSettingsPrinterPort.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.textSettingsPrinterPort.Border.Class = "TextBoxBorder"
        Me.textSettingsPrinterPort.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.textSettingsPrinterPort.DisabledBackColor = System.Drawing.Color.White
        Me.textSettingsPrinterPort.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.textSettingsPrinterPort.ForeColor = System.Drawing.Color.Black
        Me.textSettingsPrinterPort.Location = New System.Drawing.Point(206, 162)
        Me.textSettingsPrinterPort.MaxLength = 100
        Me.textSettingsPrinterPort.Name = "textSettingsPrinterPort"
        Me.textSettingsPrinterPort.PreventEnterBeep = True
        Me.textSettingsPrinterPort.Size = New System.Drawing.Size(135, 29)
        Me.textSettingsPrinterPort.TabIndex = 29
        '
        'LabelX15
        '
        Me.LabelX15.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX15.ForeColor = System.Drawing.Color.Black
        Me.LabelX15.Location = New System.Drawing.Point(8, 163)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(156, 23)
        Me.LabelX15.TabIndex = 24
        Me.LabelX15.Text = "Port während Druck"
        '
        'combSettingsPrinter
        '
        Me.combSettingsPrinter.DisplayMember = "Text"
        Me.combSettingsPrinter.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combSettingsPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combSettingsPrinter.ForeColor = System.Drawing.Color.Black
        Me.combSettingsPrinter.FormattingEnabled = True
        Me.combSettingsPrinter.ItemHeight = 23
        Me.combSettingsPrinter.Location = New System.Drawing.Point(8, 23)
        Me.combSettingsPrinter.Name = "combSettingsPrinter"
        Me.combSettingsPrinter.Size = New System.Drawing.Size(375, 29)
        Me.combSettingsPrinter.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.combSettingsPrinter.TabIndex = 1
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.ForeColor = System.Drawing.Color.Black
        Me.LabelX5.Location = New System.Drawing.Point(8, 2)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(91, 23)
        Me.LabelX5.TabIndex = 0
        Me.LabelX5.Text = "Drucker"
        '
        'combSettingsPrinterFormat
        '
        Me.combSettingsPrinterFormat.DisplayMember = "Text"
        Me.combSettingsPrinterFormat.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combSettingsPrinterFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combSettingsPrinterFormat.ForeColor = System.Drawing.Color.Black
        Me.combSettingsPrinterFormat.FormattingEnabled = True
        Me.combSettingsPrinterFormat.ItemHeight = 23
        Me.combSettingsPrinterFormat.Location = New System.Drawing.Point(106, 120)
        Me.combSettingsPrinterFormat.Name = "combSettingsPrinterFormat"
        Me.combSettingsPrinterFormat.Size = New System.Drawing.Size(277, 29)
        Me.combSettingsPrinterFormat.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.combSettingsPrinterFormat.TabIndex = 20
        '
        'btnSettingsPrinterBorderSave
        '
        Me.btnSettingsPrinterBorderSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSettingsPrinterBorderSave.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.btnSettingsPrinterBorderSave.Location = New System.Drawing.Point(308, 76)
        Me.btnSettingsPrinterBorderSave.Name = "btnSettingsPrinterBorderSave"
        Me.btnSettingsPrinterBorderSave.Size = New System.Drawing.Size(75, 29)
        Me.btnSettingsPrinterBorderSave.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnSettingsPrinterBorderSave.Symbol = ChrW(&HF0C7)
        Me.btnSettingsPrinterBorderSave.TabIndex = 14
        '
        'pnlSettingsPrinterBorder
        '
        Me.pnlSettingsPrinterBorder.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlSettingsPrinterBorder.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.pnlSettingsPrinterBorder.Controls.Add(Me.textSettingsPrinterBorderB)
        Me.pnlSettingsPrinterBorder.Controls.Add(Me.LabelX10)
        Me.pnlSettingsPrinterBorder.Controls.Add(Me.textSettingsPrinterBorderT)
        Me.pnlSettingsPrinterBorder.Controls.Add(Me.LabelX9)
        Me.pnlSettingsPrinterBorder.Controls.Add(Me.textSettingsPrinterBorderR)
        Me.pnlSettingsPrinterBorder.Controls.Add(Me.LabelX8)
        Me.pnlSettingsPrinterBorder.Controls.Add(Me.textSettingsPrinterBorderL)
        Me.pnlSettingsPrinterBorder.Controls.Add(Me.LabelX7)
        Me.pnlSettingsPrinterBorder.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlSettingsPrinterBorder.Location = New System.Drawing.Point(8, 76)
        Me.pnlSettingsPrinterBorder.Name = "pnlSettingsPrinterBorder"
        Me.pnlSettingsPrinterBorder.Size = New System.Drawing.Size(375, 29)
        '
        '
        '
        Me.pnlSettingsPrinterBorder.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlSettingsPrinterBorder.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlSettingsPrinterBorder.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlSettingsPrinterBorder.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlSettingsPrinterBorder.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlSettingsPrinterBorder.Style.GradientAngle = 90
        Me.pnlSettingsPrinterBorder.TabIndex = 9
        '
        'textSettingsPrinterBorderB
        '
        Me.textSettingsPrinterBorderB.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.textSettingsPrinterBorderB.Border.Class = "TextBoxBorder"
        Me.textSettingsPrinterBorderB.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.textSettingsPrinterBorderB.DisabledBackColor = System.Drawing.Color.White
        Me.textSettingsPrinterBorderB.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.textSettingsPrinterBorderB.ForeColor = System.Drawing.Color.Black
        Me.textSettingsPrinterBorderB.Location = New System.Drawing.Point(230, 3)
        Me.textSettingsPrinterBorderB.Name = "textSettingsPrinterBorderB"
        Me.textSettingsPrinterBorderB.PreventEnterBeep = True
        Me.textSettingsPrinterBorderB.Size = New System.Drawing.Size(53, 23)
        Me.textSettingsPrinterBorderB.TabIndex = 7
        '
        'LabelX10
        '
        '
        '
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.ForeColor = System.Drawing.Color.Black
        Me.LabelX10.Location = New System.Drawing.Point(218, 3)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(14, 22)
        Me.LabelX10.TabIndex = 6
        Me.LabelX10.Text = "B"
        '
        'textSettingsPrinterBorderT
        '
        Me.textSettingsPrinterBorderT.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.textSettingsPrinterBorderT.Border.Class = "TextBoxBorder"
        Me.textSettingsPrinterBorderT.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.textSettingsPrinterBorderT.DisabledBackColor = System.Drawing.Color.White
        Me.textSettingsPrinterBorderT.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.textSettingsPrinterBorderT.ForeColor = System.Drawing.Color.Black
        Me.textSettingsPrinterBorderT.Location = New System.Drawing.Point(159, 3)
        Me.textSettingsPrinterBorderT.Name = "textSettingsPrinterBorderT"
        Me.textSettingsPrinterBorderT.PreventEnterBeep = True
        Me.textSettingsPrinterBorderT.Size = New System.Drawing.Size(53, 23)
        Me.textSettingsPrinterBorderT.TabIndex = 5
        '
        'LabelX9
        '
        '
        '
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.ForeColor = System.Drawing.Color.Black
        Me.LabelX9.Location = New System.Drawing.Point(147, 3)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(14, 22)
        Me.LabelX9.TabIndex = 4
        Me.LabelX9.Text = "T"
        '
        'textSettingsPrinterBorderR
        '
        Me.textSettingsPrinterBorderR.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.textSettingsPrinterBorderR.Border.Class = "TextBoxBorder"
        Me.textSettingsPrinterBorderR.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.textSettingsPrinterBorderR.DisabledBackColor = System.Drawing.Color.White
        Me.textSettingsPrinterBorderR.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.textSettingsPrinterBorderR.ForeColor = System.Drawing.Color.Black
        Me.textSettingsPrinterBorderR.Location = New System.Drawing.Point(87, 3)
        Me.textSettingsPrinterBorderR.Name = "textSettingsPrinterBorderR"
        Me.textSettingsPrinterBorderR.PreventEnterBeep = True
        Me.textSettingsPrinterBorderR.Size = New System.Drawing.Size(53, 23)
        Me.textSettingsPrinterBorderR.TabIndex = 3
        '
        'LabelX8
        '
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.ForeColor = System.Drawing.Color.Black
        Me.LabelX8.Location = New System.Drawing.Point(75, 3)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(14, 22)
        Me.LabelX8.TabIndex = 2
        Me.LabelX8.Text = "R"
        '
        'textSettingsPrinterBorderL
        '
        Me.textSettingsPrinterBorderL.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.textSettingsPrinterBorderL.Border.Class = "TextBoxBorder"
        Me.textSettingsPrinterBorderL.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.textSettingsPrinterBorderL.DisabledBackColor = System.Drawing.Color.White
        Me.textSettingsPrinterBorderL.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.textSettingsPrinterBorderL.ForeColor = System.Drawing.Color.Black
        Me.textSettingsPrinterBorderL.Location = New System.Drawing.Point(16, 3)
        Me.textSettingsPrinterBorderL.Name = "textSettingsPrinterBorderL"
        Me.textSettingsPrinterBorderL.PreventEnterBeep = True
        Me.textSettingsPrinterBorderL.Size = New System.Drawing.Size(53, 23)
        Me.textSettingsPrinterBorderL.TabIndex = 1
        '
        'LabelX7
        '
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.ForeColor = System.Drawing.Color.Black
        Me.LabelX7.Location = New System.Drawing.Point(4, 3)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(14, 22)
        Me.LabelX7.TabIndex = 0
        Me.LabelX7.Text = "L"
        '
        'LabelX11
        '
        Me.LabelX11.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.ForeColor = System.Drawing.Color.Black
        Me.LabelX11.Location = New System.Drawing.Point(8, 55)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(324, 23)
        Me.LabelX11.TabIndex = 18
        Me.LabelX11.Text = "Seitenränder - LEER = Standard (0.275590)"
        '
        'LabelX12
        '
        Me.LabelX12.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.ForeColor = System.Drawing.Color.Black
        Me.LabelX12.Location = New System.Drawing.Point(8, 120)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(177, 23)
        Me.LabelX12.TabIndex = 19
        Me.LabelX12.Text = "Papierformat"
        '
        'snpOrders
        '
        Me.snpOrders.AutoScroll = True
        Me.snpOrders.Controls.Add(Me.btnMenuPrint)
        Me.snpOrders.Controls.Add(Me.PanelEx1)
        Me.snpOrders.Controls.Add(Me.UcOrderData)
        Me.snpOrders.Controls.Add(Me.itemPnlOrders)
        Me.snpOrders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.snpOrders.Location = New System.Drawing.Point(169, 31)
        Me.snpOrders.Name = "snpOrders"
        Me.snpOrders.Size = New System.Drawing.Size(1085, 530)
        Me.snpOrders.TabIndex = 6
        '
        'btnMenuPrint
        '
        Me.btnMenuPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnMenuPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnMenuPrint.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.btnMenuPrint.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMenuPrint.Location = New System.Drawing.Point(262, 3)
        Me.btnMenuPrint.Name = "btnMenuPrint"
        Me.btnMenuPrint.Size = New System.Drawing.Size(46, 41)
        Me.btnMenuPrint.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnMenuPrint.Symbol = ChrW(&HF02F)
        Me.btnMenuPrint.SymbolColor = System.Drawing.Color.SteelBlue
        Me.btnMenuPrint.SymbolSize = 30.0!
        Me.btnMenuPrint.TabIndex = 16
        Me.btnMenuPrint.TextColor = System.Drawing.Color.White
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.PanelEx1.Controls.Add(Me.tabOrderNav)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(665, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(420, 530)
        '
        '
        '
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 12
        '
        'tabOrderNav
        '
        Me.tabOrderNav.BackColor = System.Drawing.Color.White
        Me.tabOrderNav.CanReorderTabs = False
        Me.tabOrderNav.Controls.Add(Me.TabControlPanel2)
        Me.tabOrderNav.Controls.Add(Me.TabControlPanel1)
        Me.tabOrderNav.Controls.Add(Me.TabControlPanel3)
        Me.tabOrderNav.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabOrderNav.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabOrderNav.ForeColor = System.Drawing.Color.Black
        Me.tabOrderNav.Location = New System.Drawing.Point(0, 0)
        Me.tabOrderNav.Name = "tabOrderNav"
        Me.tabOrderNav.SelectedTabFont = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.tabOrderNav.SelectedTabIndex = 0
        Me.tabOrderNav.Size = New System.Drawing.Size(420, 530)
        Me.tabOrderNav.Style = CType(11, DevComponents.DotNetBar.eTabStripStyle)
        Me.tabOrderNav.TabIndex = 10
        Me.tabOrderNav.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.tabOrderNav.Tabs.Add(Me.tabItemOrderConfirm)
        Me.tabOrderNav.Tabs.Add(Me.tabItemOrderReject)
        Me.tabOrderNav.Tabs.Add(Me.tabItemOrderVisible)
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.TabControlPanel1.Controls.Add(Me.labOrderConfirmWarning)
        Me.TabControlPanel1.Controls.Add(Me.btnTextOrderConfirmKeypad)
        Me.TabControlPanel1.Controls.Add(Me.combOrderConfirmReason)
        Me.TabControlPanel1.Controls.Add(Me.btnOrderNavConfirmFinishPrint)
        Me.TabControlPanel1.Controls.Add(Me.textOrderConfirmMsg)
        Me.TabControlPanel1.Controls.Add(Me.pnlOrderConfirmTime)
        Me.TabControlPanel1.Controls.Add(Me.LabelX1)
        Me.TabControlPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControlPanel1.Location = New System.Drawing.Point(0, 47)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel1.Size = New System.Drawing.Size(420, 483)
        '
        '
        '
        Me.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.White
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel1.Style.GradientAngle = 90
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.tabItemOrderConfirm
        '
        'labOrderConfirmWarning
        '
        Me.labOrderConfirmWarning.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labOrderConfirmWarning.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.labOrderConfirmWarning.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.labOrderConfirmWarning.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labOrderConfirmWarning.FontBold = True
        Me.labOrderConfirmWarning.ForeColor = System.Drawing.Color.Black
        Me.labOrderConfirmWarning.Location = New System.Drawing.Point(2, 319)
        Me.labOrderConfirmWarning.Name = "labOrderConfirmWarning"
        Me.labOrderConfirmWarning.SingleLineColor = System.Drawing.Color.Empty
        Me.labOrderConfirmWarning.Size = New System.Drawing.Size(419, 52)
        Me.labOrderConfirmWarning.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.labOrderConfirmWarning.TabIndex = 23
        Me.labOrderConfirmWarning.Text = "Warnung / Info"
        Me.labOrderConfirmWarning.TextAlignment = System.Drawing.StringAlignment.Center
        Me.labOrderConfirmWarning.Visible = False
        Me.labOrderConfirmWarning.WordWrap = True
        '
        'btnTextOrderConfirmKeypad
        '
        Me.btnTextOrderConfirmKeypad.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnTextOrderConfirmKeypad.BackColor = System.Drawing.Color.SteelBlue
        Me.btnTextOrderConfirmKeypad.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.btnTextOrderConfirmKeypad.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTextOrderConfirmKeypad.Location = New System.Drawing.Point(1, 44)
        Me.btnTextOrderConfirmKeypad.Name = "btnTextOrderConfirmKeypad"
        Me.btnTextOrderConfirmKeypad.Size = New System.Drawing.Size(68, 51)
        Me.btnTextOrderConfirmKeypad.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnTextOrderConfirmKeypad.Symbol = ChrW(&HF11C)
        Me.btnTextOrderConfirmKeypad.SymbolSize = 40.0!
        Me.btnTextOrderConfirmKeypad.TabIndex = 19
        Me.btnTextOrderConfirmKeypad.TextColor = System.Drawing.Color.White
        Me.btnTextOrderConfirmKeypad.Tooltip = "Bildschirmtastatur aktivieren"
        '
        'combOrderConfirmReason
        '
        Me.combOrderConfirmReason.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.combOrderConfirmReason.DisplayMember = "Text"
        Me.combOrderConfirmReason.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combOrderConfirmReason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combOrderConfirmReason.ForeColor = System.Drawing.Color.Black
        Me.combOrderConfirmReason.FormattingEnabled = True
        Me.combOrderConfirmReason.ItemHeight = 23
        Me.combOrderConfirmReason.Items.AddRange(New Object() {Me.ComboItem2})
        Me.combOrderConfirmReason.Location = New System.Drawing.Point(3, 11)
        Me.combOrderConfirmReason.Name = "combOrderConfirmReason"
        Me.combOrderConfirmReason.Size = New System.Drawing.Size(415, 29)
        Me.combOrderConfirmReason.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.combOrderConfirmReason.TabIndex = 15
        '
        'ComboItem2
        '
        Me.ComboItem2.Text = "Nichts gefunden"
        Me.ComboItem2.Value = "Leider konnten wir Ihre Reservierung nicht finden."
        '
        'btnOrderNavConfirmFinishPrint
        '
        Me.btnOrderNavConfirmFinishPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnOrderNavConfirmFinishPrint.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOrderNavConfirmFinishPrint.BackColor = System.Drawing.Color.SteelBlue
        Me.btnOrderNavConfirmFinishPrint.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOrderNavConfirmFinishPrint.Location = New System.Drawing.Point(0, 375)
        Me.btnOrderNavConfirmFinishPrint.Name = "btnOrderNavConfirmFinishPrint"
        Me.btnOrderNavConfirmFinishPrint.Size = New System.Drawing.Size(420, 50)
        Me.btnOrderNavConfirmFinishPrint.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnOrderNavConfirmFinishPrint.TabIndex = 11
        Me.btnOrderNavConfirmFinishPrint.Text = "SERVICE BESTÄTIGEN und DRUCKEN"
        Me.btnOrderNavConfirmFinishPrint.TextColor = System.Drawing.Color.White
        '
        'textOrderConfirmMsg
        '
        Me.textOrderConfirmMsg.AcceptsReturn = True
        Me.textOrderConfirmMsg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.textOrderConfirmMsg.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.textOrderConfirmMsg.Border.Class = "TextBoxBorder"
        Me.textOrderConfirmMsg.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.textOrderConfirmMsg.DisabledBackColor = System.Drawing.Color.White
        Me.textOrderConfirmMsg.ForeColor = System.Drawing.Color.Black
        Me.textOrderConfirmMsg.Location = New System.Drawing.Point(69, 44)
        Me.textOrderConfirmMsg.MaxLength = 500
        Me.textOrderConfirmMsg.Multiline = True
        Me.textOrderConfirmMsg.Name = "textOrderConfirmMsg"
        Me.textOrderConfirmMsg.PreventEnterBeep = True
        Me.textOrderConfirmMsg.Size = New System.Drawing.Size(349, 51)
        Me.textOrderConfirmMsg.TabIndex = 2
        Me.textOrderConfirmMsg.WatermarkText = "Hier können Sie dem Kunden noch etwas mitteilen"
        '
        'pnlOrderConfirmTime
        '
        Me.pnlOrderConfirmTime.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlOrderConfirmTime.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.pnlOrderConfirmTime.Controls.Add(Me.labOrderConfirmTimeInfo)
        Me.pnlOrderConfirmTime.Controls.Add(Me.labOrderConfirmMinutes)
        Me.pnlOrderConfirmTime.Controls.Add(Me.labTimeASAP)
        Me.pnlOrderConfirmTime.Controls.Add(Me.btnOrderTimeMinus)
        Me.pnlOrderConfirmTime.Controls.Add(Me.btnOrderTimeAdd)
        Me.pnlOrderConfirmTime.Controls.Add(Me.labOrderConfirmTimeAsap)
        Me.pnlOrderConfirmTime.Controls.Add(Me.labOrderConfirmTime)
        Me.pnlOrderConfirmTime.Controls.Add(Me.pnlOrderTimeInfo)
        Me.pnlOrderConfirmTime.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlOrderConfirmTime.Location = New System.Drawing.Point(3, 99)
        Me.pnlOrderConfirmTime.Name = "pnlOrderConfirmTime"
        Me.pnlOrderConfirmTime.Size = New System.Drawing.Size(349, 215)
        '
        '
        '
        Me.pnlOrderConfirmTime.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlOrderConfirmTime.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlOrderConfirmTime.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlOrderConfirmTime.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlOrderConfirmTime.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlOrderConfirmTime.Style.GradientAngle = 90
        Me.pnlOrderConfirmTime.TabIndex = 7
        '
        'labOrderConfirmTimeInfo
        '
        Me.labOrderConfirmTimeInfo.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.labOrderConfirmTimeInfo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.labOrderConfirmTimeInfo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labOrderConfirmTimeInfo.ForeColor = System.Drawing.Color.Black
        Me.labOrderConfirmTimeInfo.Location = New System.Drawing.Point(0, 175)
        Me.labOrderConfirmTimeInfo.Name = "labOrderConfirmTimeInfo"
        Me.labOrderConfirmTimeInfo.SingleLineColor = System.Drawing.Color.Empty
        Me.labOrderConfirmTimeInfo.Size = New System.Drawing.Size(347, 39)
        Me.labOrderConfirmTimeInfo.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.labOrderConfirmTimeInfo.TabIndex = 6
        Me.labOrderConfirmTimeInfo.Text = "Sie können die Abhol-Zeit hier ändern (+/- 5 Minuten)"
        Me.labOrderConfirmTimeInfo.TextAlignment = System.Drawing.StringAlignment.Center
        Me.labOrderConfirmTimeInfo.WordWrap = True
        '
        'labOrderConfirmMinutes
        '
        '
        '
        '
        Me.labOrderConfirmMinutes.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.labOrderConfirmMinutes.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labOrderConfirmMinutes.FontBold = True
        Me.labOrderConfirmMinutes.ForeColor = System.Drawing.Color.Black
        Me.labOrderConfirmMinutes.Location = New System.Drawing.Point(135, 109)
        Me.labOrderConfirmMinutes.Name = "labOrderConfirmMinutes"
        Me.labOrderConfirmMinutes.Size = New System.Drawing.Size(145, 20)
        Me.labOrderConfirmMinutes.TabIndex = 9
        Me.labOrderConfirmMinutes.Text = "in X Minuten"
        Me.labOrderConfirmMinutes.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'labTimeASAP
        '
        '
        '
        '
        Me.labTimeASAP.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.labTimeASAP.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTimeASAP.FontBold = True
        Me.labTimeASAP.ForeColor = System.Drawing.Color.Black
        Me.labTimeASAP.Location = New System.Drawing.Point(69, 109)
        Me.labTimeASAP.Name = "labTimeASAP"
        Me.labTimeASAP.Size = New System.Drawing.Size(60, 20)
        Me.labTimeASAP.TabIndex = 8
        Me.labTimeASAP.Text = "ASAP"
        '
        'btnOrderTimeMinus
        '
        Me.btnOrderTimeMinus.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnOrderTimeMinus.BackColor = System.Drawing.Color.Red
        Me.btnOrderTimeMinus.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.btnOrderTimeMinus.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOrderTimeMinus.Location = New System.Drawing.Point(0, 73)
        Me.btnOrderTimeMinus.Name = "btnOrderTimeMinus"
        Me.btnOrderTimeMinus.Size = New System.Drawing.Size(61, 50)
        Me.btnOrderTimeMinus.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnOrderTimeMinus.Symbol = ChrW(&HF068)
        Me.btnOrderTimeMinus.TabIndex = 4
        Me.btnOrderTimeMinus.TextColor = System.Drawing.Color.White
        '
        'btnOrderTimeAdd
        '
        Me.btnOrderTimeAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnOrderTimeAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOrderTimeAdd.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.btnOrderTimeAdd.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOrderTimeAdd.Location = New System.Drawing.Point(286, 73)
        Me.btnOrderTimeAdd.Name = "btnOrderTimeAdd"
        Me.btnOrderTimeAdd.Size = New System.Drawing.Size(61, 50)
        Me.btnOrderTimeAdd.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnOrderTimeAdd.Symbol = ChrW(&HF067)
        Me.btnOrderTimeAdd.TabIndex = 5
        Me.btnOrderTimeAdd.TextColor = System.Drawing.Color.White
        '
        'labOrderConfirmTimeAsap
        '
        Me.labOrderConfirmTimeAsap.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.labOrderConfirmTimeAsap.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.labOrderConfirmTimeAsap.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labOrderConfirmTimeAsap.ForeColor = System.Drawing.Color.Black
        Me.labOrderConfirmTimeAsap.Location = New System.Drawing.Point(0, 2)
        Me.labOrderConfirmTimeAsap.Name = "labOrderConfirmTimeAsap"
        Me.labOrderConfirmTimeAsap.SingleLineColor = System.Drawing.Color.Empty
        Me.labOrderConfirmTimeAsap.Size = New System.Drawing.Size(347, 69)
        Me.labOrderConfirmTimeAsap.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.labOrderConfirmTimeAsap.TabIndex = 7
        Me.labOrderConfirmTimeAsap.Text = "Kunde hat 'sobald wie möglich' angegeben. Sie können die Zeit also auch verringer" & _
            "n."
        Me.labOrderConfirmTimeAsap.TextAlignment = System.Drawing.StringAlignment.Center
        Me.labOrderConfirmTimeAsap.WordWrap = True
        '
        'labOrderConfirmTime
        '
        Me.labOrderConfirmTime.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.labOrderConfirmTime.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.labOrderConfirmTime.Font = New System.Drawing.Font("Segoe UI", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labOrderConfirmTime.FontBold = True
        Me.labOrderConfirmTime.ForeColor = System.Drawing.Color.Black
        Me.labOrderConfirmTime.Location = New System.Drawing.Point(66, 73)
        Me.labOrderConfirmTime.Name = "labOrderConfirmTime"
        Me.labOrderConfirmTime.Size = New System.Drawing.Size(216, 50)
        Me.labOrderConfirmTime.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.labOrderConfirmTime.TabIndex = 3
        Me.labOrderConfirmTime.Text = "01.01.1999 00:00"
        Me.labOrderConfirmTime.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'pnlOrderTimeInfo
        '
        Me.pnlOrderTimeInfo.Controls.Add(Me.labOrderTimeText)
        Me.pnlOrderTimeInfo.Controls.Add(Me.labOrderTimeAdd)
        Me.pnlOrderTimeInfo.Controls.Add(Me.labOrderTimeMinus)
        Me.pnlOrderTimeInfo.ForeColor = System.Drawing.Color.Black
        Me.pnlOrderTimeInfo.Location = New System.Drawing.Point(3, 130)
        Me.pnlOrderTimeInfo.Name = "pnlOrderTimeInfo"
        Me.pnlOrderTimeInfo.Size = New System.Drawing.Size(346, 47)
        Me.pnlOrderTimeInfo.TabIndex = 10
        '
        'labOrderTimeText
        '
        '
        '
        '
        Me.labOrderTimeText.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.labOrderTimeText.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.labOrderTimeText.ForeColor = System.Drawing.Color.Black
        Me.labOrderTimeText.Location = New System.Drawing.Point(61, 4)
        Me.labOrderTimeText.Name = "labOrderTimeText"
        Me.labOrderTimeText.Size = New System.Drawing.Size(227, 42)
        Me.labOrderTimeText.TabIndex = 2
        Me.labOrderTimeText.Text = "Info"
        Me.labOrderTimeText.TextAlignment = System.Drawing.StringAlignment.Center
        Me.labOrderTimeText.WordWrap = True
        '
        'labOrderTimeAdd
        '
        '
        '
        '
        Me.labOrderTimeAdd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.labOrderTimeAdd.ForeColor = System.Drawing.Color.Black
        Me.labOrderTimeAdd.Location = New System.Drawing.Point(294, 3)
        Me.labOrderTimeAdd.Name = "labOrderTimeAdd"
        Me.labOrderTimeAdd.Size = New System.Drawing.Size(48, 40)
        Me.labOrderTimeAdd.Symbol = ChrW(&HF062)
        Me.labOrderTimeAdd.SymbolColor = System.Drawing.Color.LimeGreen
        Me.labOrderTimeAdd.SymbolSize = 30.0!
        Me.labOrderTimeAdd.TabIndex = 1
        '
        'labOrderTimeMinus
        '
        '
        '
        '
        Me.labOrderTimeMinus.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.labOrderTimeMinus.ForeColor = System.Drawing.Color.Black
        Me.labOrderTimeMinus.Location = New System.Drawing.Point(7, 3)
        Me.labOrderTimeMinus.Name = "labOrderTimeMinus"
        Me.labOrderTimeMinus.Size = New System.Drawing.Size(48, 40)
        Me.labOrderTimeMinus.Symbol = ChrW(&HF062)
        Me.labOrderTimeMinus.SymbolColor = System.Drawing.Color.Red
        Me.labOrderTimeMinus.SymbolSize = 30.0!
        Me.labOrderTimeMinus.TabIndex = 0
        '
        'LabelX1
        '
        Me.LabelX1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX1.FontBold = True
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(0, 422)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.SingleLineColor = System.Drawing.Color.Empty
        Me.LabelX1.Size = New System.Drawing.Size(420, 57)
        Me.LabelX1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "Sollte ein Drucker hinterlegt sein, erfolgt Ausdruck automatisch." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "Kunde wird nach Bestätigung automatisch informiert"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Center
        Me.LabelX1.WordWrap = True
        '
        'tabItemOrderConfirm
        '
        Me.tabItemOrderConfirm.AttachedControl = Me.TabControlPanel1
        Me.tabItemOrderConfirm.Name = "tabItemOrderConfirm"
        Me.tabItemOrderConfirm.Text = "Bestätigen"
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.TabControlPanel2.Controls.Add(Me.btnTextOrderRejectKeypad)
        Me.TabControlPanel2.Controls.Add(Me.btnOrderRejectFinish)
        Me.TabControlPanel2.Controls.Add(Me.LabelX4)
        Me.TabControlPanel2.Controls.Add(Me.textOrderRejectReason)
        Me.TabControlPanel2.Controls.Add(Me.LabelX3)
        Me.TabControlPanel2.Controls.Add(Me.combOrderRejectReason)
        Me.TabControlPanel2.Controls.Add(Me.LabelX2)
        Me.TabControlPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControlPanel2.Location = New System.Drawing.Point(0, 47)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel2.Size = New System.Drawing.Size(420, 483)
        '
        '
        '
        Me.TabControlPanel2.Style.BackColor1.Color = System.Drawing.Color.White
        Me.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.TabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel2.Style.GradientAngle = 90
        Me.TabControlPanel2.TabIndex = 5
        Me.TabControlPanel2.TabItem = Me.tabItemOrderReject
        '
        'btnTextOrderRejectKeypad
        '
        Me.btnTextOrderRejectKeypad.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnTextOrderRejectKeypad.BackColor = System.Drawing.Color.SteelBlue
        Me.btnTextOrderRejectKeypad.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.btnTextOrderRejectKeypad.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.btnTextOrderRejectKeypad.Location = New System.Drawing.Point(2, 150)
        Me.btnTextOrderRejectKeypad.Name = "btnTextOrderRejectKeypad"
        Me.btnTextOrderRejectKeypad.Size = New System.Drawing.Size(68, 74)
        Me.btnTextOrderRejectKeypad.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnTextOrderRejectKeypad.Symbol = ChrW(&HF11C)
        Me.btnTextOrderRejectKeypad.SymbolSize = 40.0!
        Me.btnTextOrderRejectKeypad.TabIndex = 20
        Me.btnTextOrderRejectKeypad.TextColor = System.Drawing.Color.White
        Me.btnTextOrderRejectKeypad.Tooltip = "Bildschirmtastatur aktivieren"
        '
        'btnOrderRejectFinish
        '
        Me.btnOrderRejectFinish.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnOrderRejectFinish.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOrderRejectFinish.BackColor = System.Drawing.Color.Red
        Me.btnOrderRejectFinish.ColorTable = CType(0, DevComponents.DotNetBar.eButtonColor)
        Me.btnOrderRejectFinish.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOrderRejectFinish.Location = New System.Drawing.Point(3, 285)
        Me.btnOrderRejectFinish.Name = "btnOrderRejectFinish"
        Me.btnOrderRejectFinish.Size = New System.Drawing.Size(420, 50)
        Me.btnOrderRejectFinish.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnOrderRejectFinish.TabIndex = 6
        Me.btnOrderRejectFinish.Text = "SERVICE ABLEHNEN"
        Me.btnOrderRejectFinish.TextColor = System.Drawing.Color.White
        '
        'LabelX4
        '
        Me.LabelX4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.ForeColor = System.Drawing.Color.Black
        Me.LabelX4.Location = New System.Drawing.Point(3, 229)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.SingleLineColor = System.Drawing.Color.Empty
        Me.LabelX4.Size = New System.Drawing.Size(420, 48)
        Me.LabelX4.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.LabelX4.TabIndex = 5
        Me.LabelX4.Text = "Kunde wird nach Bestätigung automatisch informiert"
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Center
        Me.LabelX4.WordWrap = True
        '
        'textOrderRejectReason
        '
        Me.textOrderRejectReason.AcceptsReturn = True
        Me.textOrderRejectReason.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.textOrderRejectReason.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.textOrderRejectReason.Border.Class = "TextBoxBorder"
        Me.textOrderRejectReason.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.textOrderRejectReason.DisabledBackColor = System.Drawing.Color.White
        Me.textOrderRejectReason.ForeColor = System.Drawing.Color.Black
        Me.textOrderRejectReason.Location = New System.Drawing.Point(67, 150)
        Me.textOrderRejectReason.MaxLength = 500
        Me.textOrderRejectReason.Multiline = True
        Me.textOrderRejectReason.Name = "textOrderRejectReason"
        Me.textOrderRejectReason.PreventEnterBeep = True
        Me.textOrderRejectReason.Size = New System.Drawing.Size(356, 74)
        Me.textOrderRejectReason.TabIndex = 4
        Me.textOrderRejectReason.WatermarkText = "Grund der Ablehnung"
        '
        'LabelX3
        '
        Me.LabelX3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.ForeColor = System.Drawing.Color.Black
        Me.LabelX3.Location = New System.Drawing.Point(3, 96)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.SingleLineColor = System.Drawing.Color.Empty
        Me.LabelX3.Size = New System.Drawing.Size(420, 48)
        Me.LabelX3.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.LabelX3.TabIndex = 3
        Me.LabelX3.Text = "Ausgewählter Grund. Sie können den Text noch bearbeiten oder einen eigenen Grund " & _
            "eingeben"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Center
        Me.LabelX3.WordWrap = True
        '
        'combOrderRejectReason
        '
        Me.combOrderRejectReason.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.combOrderRejectReason.DisplayMember = "Text"
        Me.combOrderRejectReason.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combOrderRejectReason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combOrderRejectReason.ForeColor = System.Drawing.Color.Black
        Me.combOrderRejectReason.FormattingEnabled = True
        Me.combOrderRejectReason.ItemHeight = 23
        Me.combOrderRejectReason.Items.AddRange(New Object() {Me.ComboItem1})
        Me.combOrderRejectReason.Location = New System.Drawing.Point(4, 61)
        Me.combOrderRejectReason.Name = "combOrderRejectReason"
        Me.combOrderRejectReason.Size = New System.Drawing.Size(417, 29)
        Me.combOrderRejectReason.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.combOrderRejectReason.TabIndex = 2
        '
        'ComboItem1
        '
        Me.ComboItem1.Text = "Geschlossen"
        Me.ComboItem1.Value = "Leider haben wir momentan für Sie geschlossen."
        '
        'LabelX2
        '
        Me.LabelX2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Location = New System.Drawing.Point(3, 7)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.SingleLineColor = System.Drawing.Color.Empty
        Me.LabelX2.Size = New System.Drawing.Size(420, 48)
        Me.LabelX2.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.LabelX2.TabIndex = 1
        Me.LabelX2.Text = "Wählen Sie einen Grund für die Ablehnung aus oder geben Sie darunter einen eigene" & _
            "n ein."
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Center
        Me.LabelX2.WordWrap = True
        '
        'tabItemOrderReject
        '
        Me.tabItemOrderReject.AttachedControl = Me.TabControlPanel2
        Me.tabItemOrderReject.Name = "tabItemOrderReject"
        Me.tabItemOrderReject.Text = "Ablehnen"
        '
        'TabControlPanel3
        '
        Me.TabControlPanel3.Controls.Add(Me.btnReservationBlock)
        Me.TabControlPanel3.Controls.Add(Me.btnOrderVisible)
        Me.TabControlPanel3.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel3.Location = New System.Drawing.Point(0, 47)
        Me.TabControlPanel3.Name = "TabControlPanel3"
        Me.TabControlPanel3.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel3.Size = New System.Drawing.Size(420, 483)
        '
        '
        '
        Me.TabControlPanel3.Style.BackColor1.Color = System.Drawing.Color.White
        Me.TabControlPanel3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel3.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.TabControlPanel3.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel3.Style.GradientAngle = 90
        Me.TabControlPanel3.TabIndex = 9
        Me.TabControlPanel3.TabItem = Me.tabItemOrderVisible
        '
        'btnReservationBlock
        '
        Me.btnReservationBlock.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnReservationBlock.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReservationBlock.BackColor = System.Drawing.Color.SteelBlue
        Me.btnReservationBlock.ColorTable = CType(0, DevComponents.DotNetBar.eButtonColor)
        Me.btnReservationBlock.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReservationBlock.Location = New System.Drawing.Point(0, 107)
        Me.btnReservationBlock.Name = "btnReservationBlock"
        Me.btnReservationBlock.Size = New System.Drawing.Size(420, 50)
        Me.btnReservationBlock.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnReservationBlock.TabIndex = 7
        Me.btnReservationBlock.Text = "Datum für Reservierungen sperren"
        Me.btnReservationBlock.TextColor = System.Drawing.Color.White
        Me.btnReservationBlock.Visible = False
        '
        'btnOrderVisible
        '
        Me.btnOrderVisible.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnOrderVisible.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOrderVisible.BackColor = System.Drawing.Color.SteelBlue
        Me.btnOrderVisible.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOrderVisible.Location = New System.Drawing.Point(1, 31)
        Me.btnOrderVisible.Name = "btnOrderVisible"
        Me.btnOrderVisible.Size = New System.Drawing.Size(420, 50)
        Me.btnOrderVisible.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnOrderVisible.TabIndex = 3
        Me.btnOrderVisible.Text = "Auftrag ausblenden"
        Me.btnOrderVisible.TextColor = System.Drawing.Color.White
        '
        'tabItemOrderVisible
        '
        Me.tabItemOrderVisible.AttachedControl = Me.TabControlPanel3
        Me.tabItemOrderVisible.Name = "tabItemOrderVisible"
        Me.tabItemOrderVisible.Text = "Ausblenden"
        Me.tabItemOrderVisible.Visible = False
        '
        'UcOrderData
        '
        Me.UcOrderData.BackColor = System.Drawing.Color.White
        Me.UcOrderData.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.UcOrderData.Dock = System.Windows.Forms.DockStyle.Left
        Me.UcOrderData.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UcOrderData.ForeColor = System.Drawing.Color.Black
        Me.UcOrderData.Location = New System.Drawing.Point(259, 0)
        Me.UcOrderData.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.UcOrderData.Name = "UcOrderData"
        Me.UcOrderData.Size = New System.Drawing.Size(406, 530)
        Me.UcOrderData.TabIndex = 1
        '
        'itemPnlOrders
        '
        Me.itemPnlOrders.AutoScroll = True
        Me.itemPnlOrders.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.itemPnlOrders.BackgroundStyle.Class = "ItemPanel"
        Me.itemPnlOrders.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.itemPnlOrders.ContainerControlProcessDialogKey = True
        Me.itemPnlOrders.Dock = System.Windows.Forms.DockStyle.Left
        Me.itemPnlOrders.DragDropSupport = True
        Me.itemPnlOrders.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.itemPnlOrders.ForeColor = System.Drawing.Color.Black
        Me.itemPnlOrders.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnOrdersReload})
        Me.itemPnlOrders.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.itemPnlOrders.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.itemPnlOrders.Location = New System.Drawing.Point(0, 0)
        Me.itemPnlOrders.Name = "itemPnlOrders"
        Me.itemPnlOrders.Size = New System.Drawing.Size(259, 530)
        Me.itemPnlOrders.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.itemPnlOrders.TabIndex = 0
        '
        'btnOrdersReload
        '
        Me.btnOrdersReload.Name = "btnOrdersReload"
        Me.btnOrdersReload.Symbol = ChrW(&HF021)
        Me.btnOrdersReload.SymbolColor = System.Drawing.Color.SteelBlue
        Me.btnOrdersReload.SymbolSize = 30.0!
        Me.btnOrdersReload.Text = "ButtonItem1"
        '
        'SideNavPanel7
        '
        Me.SideNavPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SideNavPanel7.Location = New System.Drawing.Point(169, 31)
        Me.SideNavPanel7.Name = "SideNavPanel7"
        Me.SideNavPanel7.Size = New System.Drawing.Size(1085, 530)
        Me.SideNavPanel7.TabIndex = 68
        Me.SideNavPanel7.Visible = False
        '
        'SideNavPanel3
        '
        Me.SideNavPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SideNavPanel3.Location = New System.Drawing.Point(169, 31)
        Me.SideNavPanel3.Name = "SideNavPanel3"
        Me.SideNavPanel3.Size = New System.Drawing.Size(1085, 530)
        Me.SideNavPanel3.TabIndex = 48
        Me.SideNavPanel3.Visible = False
        '
        'SideNavPanel2
        '
        Me.SideNavPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SideNavPanel2.Location = New System.Drawing.Point(169, 31)
        Me.SideNavPanel2.Name = "SideNavPanel2"
        Me.SideNavPanel2.Size = New System.Drawing.Size(1085, 530)
        Me.SideNavPanel2.TabIndex = 24
        Me.SideNavPanel2.Visible = False
        '
        'SideNavPanel6
        '
        Me.SideNavPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SideNavPanel6.Location = New System.Drawing.Point(158, 31)
        Me.SideNavPanel6.Name = "SideNavPanel6"
        Me.SideNavPanel6.Size = New System.Drawing.Size(1128, 570)
        Me.SideNavPanel6.TabIndex = 52
        Me.SideNavPanel6.Visible = False
        '
        'SideNavPanel1
        '
        Me.SideNavPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SideNavPanel1.Location = New System.Drawing.Point(158, 31)
        Me.SideNavPanel1.Name = "SideNavPanel1"
        Me.SideNavPanel1.Size = New System.Drawing.Size(1128, 570)
        Me.SideNavPanel1.TabIndex = 2
        Me.SideNavPanel1.Visible = False
        '
        'snMain
        '
        Me.snMain.Name = "snMain"
        Me.snMain.Panel = Me.SideNavPanel1
        Me.snMain.Symbol = ChrW(&HF015)
        Me.snMain.SymbolSize = 30.0!
        Me.snMain.Text = "Hauptmenü"
        Me.snMain.Visible = False
        '
        'btnLogo
        '
        Me.btnLogo.Image = CType(resources.GetObject("btnLogo.Image"), System.Drawing.Image)
        Me.btnLogo.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnLogo.Name = "btnLogo"
        '
        'Separator1
        '
        Me.Separator1.FixedSize = New System.Drawing.Size(3, 10)
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Padding.Bottom = 2
        Me.Separator1.Padding.Left = 6
        Me.Separator1.Padding.Right = 6
        Me.Separator1.Padding.Top = 2
        Me.Separator1.SeparatorColor = System.Drawing.Color.Transparent
        Me.Separator1.SeparatorOrientation = DevComponents.DotNetBar.eDesignMarkerOrientation.Vertical
        Me.Separator1.ShadeColor = System.Drawing.Color.Transparent
        '
        'snOrders
        '
        Me.snOrders.Checked = True
        Me.snOrders.Name = "snOrders"
        Me.snOrders.Panel = Me.snpOrders
        Me.snOrders.Symbol = ChrW(&HF039)
        Me.snOrders.SymbolSize = 30.0!
        Me.snOrders.Text = "Aufträge"
        '
        'Separator8
        '
        Me.Separator8.FixedSize = New System.Drawing.Size(3, 10)
        Me.Separator8.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.Separator8.Name = "Separator8"
        Me.Separator8.Padding.Bottom = 2
        Me.Separator8.Padding.Left = 6
        Me.Separator8.Padding.Right = 6
        Me.Separator8.Padding.Top = 2
        Me.Separator8.SeparatorColor = System.Drawing.Color.White
        Me.Separator8.SeparatorOrientation = DevComponents.DotNetBar.eDesignMarkerOrientation.Vertical
        Me.Separator8.ShadeColor = System.Drawing.Color.White
        '
        'btnBlockReservation
        '
        Me.btnBlockReservation.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.btnBlockReservation.Name = "btnBlockReservation"
        Me.btnBlockReservation.Panel = Me.SideNavPanel7
        Me.btnBlockReservation.Symbol = ChrW(&HF017)
        Me.btnBlockReservation.Text = "Reserv. sperren"
        '
        'Separator7
        '
        Me.Separator7.FixedSize = New System.Drawing.Size(3, 10)
        Me.Separator7.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.Separator7.Name = "Separator7"
        Me.Separator7.Padding.Bottom = 2
        Me.Separator7.Padding.Left = 6
        Me.Separator7.Padding.Right = 6
        Me.Separator7.Padding.Top = 2
        Me.Separator7.SeparatorColor = System.Drawing.Color.White
        Me.Separator7.SeparatorOrientation = DevComponents.DotNetBar.eDesignMarkerOrientation.Vertical
        Me.Separator7.ShadeColor = System.Drawing.Color.White
        '
        'btnOpenWeb
        '
        Me.btnOpenWeb.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.btnOpenWeb.Name = "btnOpenWeb"
        Me.btnOpenWeb.Panel = Me.SideNavPanel7
        Me.btnOpenWeb.Symbol = ChrW(&HF0AC)
        Me.btnOpenWeb.Text = "im Web öffnen"
        '
        'Separator5
        '
        Me.Separator5.FixedSize = New System.Drawing.Size(3, 10)
        Me.Separator5.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.Separator5.Name = "Separator5"
        Me.Separator5.Padding.Bottom = 2
        Me.Separator5.Padding.Left = 6
        Me.Separator5.Padding.Right = 6
        Me.Separator5.Padding.Top = 2
        Me.Separator5.SeparatorColor = System.Drawing.Color.White
        Me.Separator5.SeparatorOrientation = DevComponents.DotNetBar.eDesignMarkerOrientation.Vertical
        Me.Separator5.ShadeColor = System.Drawing.Color.White
        '
        'snRemote
        '
        Me.snRemote.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.snRemote.Name = "snRemote"
        Me.snRemote.Symbol = ChrW(&HF108)
        Me.snRemote.Text = "Fernwartung"
        '
        'Separator6
        '
        Me.Separator6.FixedSize = New System.Drawing.Size(3, 10)
        Me.Separator6.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.Separator6.Name = "Separator6"
        Me.Separator6.Padding.Bottom = 2
        Me.Separator6.Padding.Left = 6
        Me.Separator6.Padding.Right = 6
        Me.Separator6.Padding.Top = 2
        Me.Separator6.SeparatorColor = System.Drawing.Color.White
        Me.Separator6.SeparatorOrientation = DevComponents.DotNetBar.eDesignMarkerOrientation.Vertical
        Me.Separator6.ShadeColor = System.Drawing.Color.White
        '
        'snProperties
        '
        Me.snProperties.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.snProperties.Name = "snProperties"
        Me.snProperties.Panel = Me.SideNavPanel5
        Me.snProperties.Symbol = ChrW(&HF013)
        Me.snProperties.Text = "Einstellungen"
        '
        'Separator2
        '
        Me.Separator2.FixedSize = New System.Drawing.Size(3, 10)
        Me.Separator2.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.Separator2.Name = "Separator2"
        Me.Separator2.Padding.Bottom = 2
        Me.Separator2.Padding.Left = 6
        Me.Separator2.Padding.Right = 6
        Me.Separator2.Padding.Top = 2
        Me.Separator2.SeparatorColor = System.Drawing.Color.White
        Me.Separator2.SeparatorOrientation = DevComponents.DotNetBar.eDesignMarkerOrientation.Vertical
        Me.Separator2.ShadeColor = System.Drawing.Color.White
        '
        'btnMaximize
        '
        Me.btnMaximize.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.btnMaximize.Name = "btnMaximize"
        Me.btnMaximize.Panel = Me.SideNavPanel6
        Me.btnMaximize.Symbol = ChrW(&HF096)
        Me.btnMaximize.Text = "Maximieren"
        '
        'Separator3
        '
        Me.Separator3.FixedSize = New System.Drawing.Size(3, 10)
        Me.Separator3.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.Separator3.Name = "Separator3"
        Me.Separator3.Padding.Bottom = 2
        Me.Separator3.Padding.Left = 6
        Me.Separator3.Padding.Right = 6
        Me.Separator3.Padding.Top = 2
        Me.Separator3.SeparatorColor = System.Drawing.Color.White
        Me.Separator3.SeparatorOrientation = DevComponents.DotNetBar.eDesignMarkerOrientation.Vertical
        Me.Separator3.ShadeColor = System.Drawing.Color.White
        '
        'btnEndApp
        '
        Me.btnEndApp.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.btnEndApp.Name = "btnEndApp"
        Me.btnEndApp.Panel = Me.SideNavPanel2
        Me.btnEndApp.Symbol = ChrW(&HF011)
        Me.btnEndApp.SymbolSize = 40.0!
        Me.btnEndApp.Text = "SCHLIESSEN"
        '
        'Separator4
        '
        Me.Separator4.FixedSize = New System.Drawing.Size(3, 10)
        Me.Separator4.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.Separator4.Name = "Separator4"
        Me.Separator4.Padding.Bottom = 2
        Me.Separator4.Padding.Left = 6
        Me.Separator4.Padding.Right = 6
        Me.Separator4.Padding.Top = 2
        Me.Separator4.SeparatorColor = System.Drawing.Color.White
        Me.Separator4.SeparatorOrientation = DevComponents.DotNetBar.eDesignMarkerOrientation.Vertical
        Me.Separator4.ShadeColor = System.Drawing.Color.White
        Me.Separator4.Visible = False
        '
        'btnMinimize
        '
        Me.btnMinimize.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.btnMinimize.Name = "btnMinimize"
        Me.btnMinimize.Panel = Me.SideNavPanel3
        Me.btnMinimize.Symbol = ChrW(&HF068)
        Me.btnMinimize.Text = "Minimieren"
        Me.btnMinimize.Visible = False
        '
        'Separator9
        '
        Me.Separator9.FixedSize = New System.Drawing.Size(3, 1)
        Me.Separator9.Name = "Separator9"
        Me.Separator9.Padding.Bottom = 2
        Me.Separator9.Padding.Left = 6
        Me.Separator9.Padding.Right = 6
        Me.Separator9.Padding.Top = 2
        Me.Separator9.SeparatorOrientation = DevComponents.DotNetBar.eDesignMarkerOrientation.Vertical
        '
        'btnOpenTimes
        '
        Me.btnOpenTimes.BackColors = New System.Drawing.Color() {System.Drawing.Color.Red}
        Me.btnOpenTimes.Name = "btnOpenTimes"
        Me.btnOpenTimes.Panel = Me.SideNavPanel7
        Me.btnOpenTimes.Symbol = ChrW(&HF084)
        Me.btnOpenTimes.Text = "Rest. schliessen"
        '
        'TimerOrders
        '
        Me.TimerOrders.Enabled = True
        Me.TimerOrders.Interval = 120000
        '
        'TimerRuntime
        '
        Me.TimerRuntime.Enabled = True
        Me.TimerRuntime.Interval = 1800000
        '
        'TimerFlash
        '
        Me.TimerFlash.Interval = 500
        '
        'TimerOrderMinutes
        '
        Me.TimerOrderMinutes.Enabled = True
        Me.TimerOrderMinutes.Interval = 30000
        '
        'TimerFlashWarning
        '
        Me.TimerFlashWarning.Enabled = True
        Me.TimerFlashWarning.Interval = 330
        '
        'TimerAutoConfirm
        '
        Me.TimerAutoConfirm.Interval = 10000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1259, 594)
        Me.Controls.Add(Me.sideNavigation)
        Me.Controls.Add(Me.meShellHeader)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmMain"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "lorletra.at-client"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.sideNavigation.ResumeLayout(False)
        Me.sideNavigation.PerformLayout()
        Me.SideNavPanel5.ResumeLayout(False)
        Me.grpSettingesNotifications.ResumeLayout(False)
        CType(Me.textSettingsIntervallPopup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpStatusLogin.ResumeLayout(False)
        Me.grpSettingRest.ResumeLayout(False)
        CType(Me.textSettingsIntervallRestart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSettingsSound.ResumeLayout(False)
        Me.grpSettingesPrinter.ResumeLayout(False)
        Me.pnlSettingsPrinterBorder.ResumeLayout(False)
        Me.snpOrders.ResumeLayout(False)
        Me.PanelEx1.ResumeLayout(False)
        CType(Me.tabOrderNav, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOrderNav.ResumeLayout(False)
        Me.TabControlPanel1.ResumeLayout(False)
        Me.pnlOrderConfirmTime.ResumeLayout(False)
        Me.pnlOrderTimeInfo.ResumeLayout(False)
        Me.TabControlPanel2.ResumeLayout(False)
        Me.TabControlPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


End Class
