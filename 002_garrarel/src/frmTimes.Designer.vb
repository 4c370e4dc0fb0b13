<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimes
    Inherits DevComponents.DotNetBar.Metro.MetroForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.labError = New System.Windows.Forms.Label()
        Me.btnCancel = New DevComponents.DotNetBar.ButtonX()
        Me.timerAutoClose = New System.Windows.Forms.Timer(Me.components)
        Me.chkOpenPickup1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.pnlRestaurantClosing = New System.Windows.Forms.Panel()
        Me.labRestaurantClosing = New DevComponents.DotNetBar.LabelX()
        Me.btnRestaurantClosing = New DevComponents.DotNetBar.ButtonX()
        Me.labTime1 = New System.Windows.Forms.Label()
        Me.labPickupHeader = New System.Windows.Forms.Label()
        Me.labDeliveryHeader = New System.Windows.Forms.Label()
        Me.chkOpenDelivery1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkOpenDelivery2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.labTime2 = New System.Windows.Forms.Label()
        Me.chkOpenPickup2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkOpenDelivery3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.labTime3 = New System.Windows.Forms.Label()
        Me.chkOpenPickup3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.dateSelected = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.pnlTimesDetail = New System.Windows.Forms.Panel()
        Me.chkOpenDelivery4 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.labTime4 = New System.Windows.Forms.Label()
        Me.chkOpenPickup4 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkOpenDelivery5 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.labTime5 = New System.Windows.Forms.Label()
        Me.chkOpenPickup5 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkOpenDelivery6 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.labTime6 = New System.Windows.Forms.Label()
        Me.chkOpenPickup6 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.pnlRestaurantClosing.SuspendLayout()
        CType(Me.dateSelected, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTimesDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'labError
        '
        Me.labError.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labError.BackColor = System.Drawing.Color.White
        Me.labError.ForeColor = System.Drawing.Color.Black
        Me.labError.Location = New System.Drawing.Point(172, 383)
        Me.labError.Name = "labError"
        Me.labError.Size = New System.Drawing.Size(489, 52)
        Me.labError.TabIndex = 23
        Me.labError.Text = "Error"
        Me.labError.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.labError.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(12, 383)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(158, 52)
        Me.btnCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnCancel.TabIndex = 22
        Me.btnCancel.Text = "Zurück"
        '
        'timerAutoClose
        '
        Me.timerAutoClose.Interval = 300000
        '
        'chkOpenPickup1
        '
        Me.chkOpenPickup1.AutoSize = True
        Me.chkOpenPickup1.BackColor = System.Drawing.Color.Transparent
        Me.chkOpenPickup1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkOpenPickup1.CheckBoxImageChecked = My.Resources.Resources.chkYes_64
        Me.chkOpenPickup1.CheckBoxImageIndeterminate = My.Resources.Resources.chkNo_64
        Me.chkOpenPickup1.CheckBoxImageUnChecked = My.Resources.Resources.chkNo_64
        Me.chkOpenPickup1.ForeColor = System.Drawing.Color.Black
        Me.chkOpenPickup1.Location = New System.Drawing.Point(198, 45)
        Me.chkOpenPickup1.Name = "chkOpenPickup1"
        Me.chkOpenPickup1.Size = New System.Drawing.Size(68, 28)
        Me.chkOpenPickup1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkOpenPickup1.TabIndex = 22
        Me.chkOpenPickup1.Text = "JA/NEIN"
        Me.chkOpenPickup1.TextVisible = False
        '
        'pnlRestaurantClosing
        '
        Me.pnlRestaurantClosing.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlRestaurantClosing.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.pnlRestaurantClosing.Controls.Add(Me.labRestaurantClosing)
        Me.pnlRestaurantClosing.Controls.Add(Me.btnRestaurantClosing)
        Me.pnlRestaurantClosing.ForeColor = System.Drawing.Color.Black
        Me.pnlRestaurantClosing.Location = New System.Drawing.Point(12, 318)
        Me.pnlRestaurantClosing.Name = "pnlRestaurantClosing"
        Me.pnlRestaurantClosing.Size = New System.Drawing.Size(649, 59)
        Me.pnlRestaurantClosing.TabIndex = 25
        '
        'labRestaurantClosing
        '
        Me.labRestaurantClosing.BackColor = System.Drawing.Color.Transparent
        Me.labRestaurantClosing.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.labRestaurantClosing.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRestaurantClosing.ForeColor = System.Drawing.Color.Black
        Me.labRestaurantClosing.Location = New System.Drawing.Point(3, 3)
        Me.labRestaurantClosing.Name = "labRestaurantClosing"
        Me.labRestaurantClosing.Size = New System.Drawing.Size(418, 53)
        Me.labRestaurantClosing.TabIndex = 1
        Me.labRestaurantClosing.Text = "Restaurant ist"
        '
        'btnRestaurantClosing
        '
        Me.btnRestaurantClosing.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnRestaurantClosing.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnRestaurantClosing.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRestaurantClosing.Location = New System.Drawing.Point(439, 3)
        Me.btnRestaurantClosing.Name = "btnRestaurantClosing"
        Me.btnRestaurantClosing.Size = New System.Drawing.Size(207, 53)
        Me.btnRestaurantClosing.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnRestaurantClosing.TabIndex = 0
        Me.btnRestaurantClosing.Tag = ""
        Me.btnRestaurantClosing.Text = "Restaurant"
        Me.btnRestaurantClosing.TextColor = System.Drawing.Color.White
        '
        'labTime1
        '
        Me.labTime1.BackColor = System.Drawing.Color.White
        Me.labTime1.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.labTime1.ForeColor = System.Drawing.Color.Black
        Me.labTime1.Location = New System.Drawing.Point(13, 45)
        Me.labTime1.Name = "labTime1"
        Me.labTime1.Size = New System.Drawing.Size(175, 28)
        Me.labTime1.TabIndex = 26
        Me.labTime1.Text = "00:00"
        '
        'labPickupHeader
        '
        Me.labPickupHeader.AutoSize = True
        Me.labPickupHeader.BackColor = System.Drawing.Color.White
        Me.labPickupHeader.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPickupHeader.ForeColor = System.Drawing.Color.Black
        Me.labPickupHeader.Location = New System.Drawing.Point(190, 11)
        Me.labPickupHeader.Name = "labPickupHeader"
        Me.labPickupHeader.Size = New System.Drawing.Size(86, 21)
        Me.labPickupHeader.TabIndex = 28
        Me.labPickupHeader.Text = "Abholung"
        Me.labPickupHeader.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'labDeliveryHeader
        '
        Me.labDeliveryHeader.AutoSize = True
        Me.labDeliveryHeader.BackColor = System.Drawing.Color.White
        Me.labDeliveryHeader.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDeliveryHeader.ForeColor = System.Drawing.Color.Black
        Me.labDeliveryHeader.Location = New System.Drawing.Point(308, 11)
        Me.labDeliveryHeader.Name = "labDeliveryHeader"
        Me.labDeliveryHeader.Size = New System.Drawing.Size(92, 21)
        Me.labDeliveryHeader.TabIndex = 29
        Me.labDeliveryHeader.Text = "Zustellung"
        Me.labDeliveryHeader.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'chkOpenDelivery1
        '
        Me.chkOpenDelivery1.AutoSize = True
        Me.chkOpenDelivery1.BackColor = System.Drawing.Color.Transparent
        Me.chkOpenDelivery1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkOpenDelivery1.CheckBoxImageChecked = My.Resources.Resources.chkYes_64
        Me.chkOpenDelivery1.CheckBoxImageIndeterminate = My.Resources.Resources.chkNo_64
        Me.chkOpenDelivery1.CheckBoxImageUnChecked = My.Resources.Resources.chkNo_64
        Me.chkOpenDelivery1.ForeColor = System.Drawing.Color.Black
        Me.chkOpenDelivery1.Location = New System.Drawing.Point(321, 45)
        Me.chkOpenDelivery1.Name = "chkOpenDelivery1"
        Me.chkOpenDelivery1.Size = New System.Drawing.Size(68, 28)
        Me.chkOpenDelivery1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkOpenDelivery1.TabIndex = 30
        Me.chkOpenDelivery1.Text = "JA/NEIN"
        Me.chkOpenDelivery1.TextVisible = False
        '
        'chkOpenDelivery2
        '
        Me.chkOpenDelivery2.AutoSize = True
        Me.chkOpenDelivery2.BackColor = System.Drawing.Color.Transparent
        Me.chkOpenDelivery2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkOpenDelivery2.CheckBoxImageChecked = My.Resources.Resources.chkYes_64
        Me.chkOpenDelivery2.CheckBoxImageIndeterminate = My.Resources.Resources.chkNo_64
        Me.chkOpenDelivery2.CheckBoxImageUnChecked = My.Resources.Resources.chkNo_64
        Me.chkOpenDelivery2.ForeColor = System.Drawing.Color.Black
        Me.chkOpenDelivery2.Location = New System.Drawing.Point(321, 84)
        Me.chkOpenDelivery2.Name = "chkOpenDelivery2"
        Me.chkOpenDelivery2.Size = New System.Drawing.Size(68, 28)
        Me.chkOpenDelivery2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkOpenDelivery2.TabIndex = 33
        Me.chkOpenDelivery2.Text = "JA/NEIN"
        Me.chkOpenDelivery2.TextVisible = False
        '
        'labTime2
        '
        Me.labTime2.BackColor = System.Drawing.Color.White
        Me.labTime2.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.labTime2.ForeColor = System.Drawing.Color.Black
        Me.labTime2.Location = New System.Drawing.Point(13, 84)
        Me.labTime2.Name = "labTime2"
        Me.labTime2.Size = New System.Drawing.Size(175, 28)
        Me.labTime2.TabIndex = 32
        Me.labTime2.Text = "00:00"
        '
        'chkOpenPickup2
        '
        Me.chkOpenPickup2.AutoSize = True
        Me.chkOpenPickup2.BackColor = System.Drawing.Color.Transparent
        Me.chkOpenPickup2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkOpenPickup2.CheckBoxImageChecked = My.Resources.Resources.chkYes_64
        Me.chkOpenPickup2.CheckBoxImageIndeterminate = My.Resources.Resources.chkNo_64
        Me.chkOpenPickup2.CheckBoxImageUnChecked = My.Resources.Resources.chkNo_64
        Me.chkOpenPickup2.ForeColor = System.Drawing.Color.Black
        Me.chkOpenPickup2.Location = New System.Drawing.Point(198, 84)
        Me.chkOpenPickup2.Name = "chkOpenPickup2"
        Me.chkOpenPickup2.Size = New System.Drawing.Size(68, 28)
        Me.chkOpenPickup2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkOpenPickup2.TabIndex = 31
        Me.chkOpenPickup2.Text = "JA/NEIN"
        Me.chkOpenPickup2.TextVisible = False
        '
        'chkOpenDelivery3
        '
        Me.chkOpenDelivery3.AutoSize = True
        Me.chkOpenDelivery3.BackColor = System.Drawing.Color.Transparent
        Me.chkOpenDelivery3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkOpenDelivery3.CheckBoxImageChecked = My.Resources.Resources.chkYes_64
        Me.chkOpenDelivery3.CheckBoxImageIndeterminate = My.Resources.Resources.chkNo_64
        Me.chkOpenDelivery3.CheckBoxImageUnChecked = My.Resources.Resources.chkNo_64
        Me.chkOpenDelivery3.ForeColor = System.Drawing.Color.Black
        Me.chkOpenDelivery3.Location = New System.Drawing.Point(321, 123)
        Me.chkOpenDelivery3.Name = "chkOpenDelivery3"
        Me.chkOpenDelivery3.Size = New System.Drawing.Size(68, 28)
        Me.chkOpenDelivery3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkOpenDelivery3.TabIndex = 36
        Me.chkOpenDelivery3.Text = "JA/NEIN"
        Me.chkOpenDelivery3.TextVisible = False
        '
        'labTime3
        '
        Me.labTime3.BackColor = System.Drawing.Color.White
        Me.labTime3.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.labTime3.ForeColor = System.Drawing.Color.Black
        Me.labTime3.Location = New System.Drawing.Point(13, 123)
        Me.labTime3.Name = "labTime3"
        Me.labTime3.Size = New System.Drawing.Size(175, 28)
        Me.labTime3.TabIndex = 35
        Me.labTime3.Text = "00:00"
        '
        'chkOpenPickup3
        '
        Me.chkOpenPickup3.AutoSize = True
        Me.chkOpenPickup3.BackColor = System.Drawing.Color.Transparent
        Me.chkOpenPickup3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkOpenPickup3.CheckBoxImageChecked = My.Resources.Resources.chkYes_64
        Me.chkOpenPickup3.CheckBoxImageIndeterminate = My.Resources.Resources.chkNo_64
        Me.chkOpenPickup3.CheckBoxImageUnChecked = My.Resources.Resources.chkNo_64
        Me.chkOpenPickup3.ForeColor = System.Drawing.Color.Black
        Me.chkOpenPickup3.Location = New System.Drawing.Point(198, 123)
        Me.chkOpenPickup3.Name = "chkOpenPickup3"
        Me.chkOpenPickup3.Size = New System.Drawing.Size(68, 28)
        Me.chkOpenPickup3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkOpenPickup3.TabIndex = 34
        Me.chkOpenPickup3.Text = "JA/NEIN"
        Me.chkOpenPickup3.TextVisible = False
        '
        'dateSelected
        '
        Me.dateSelected.BackColor = System.Drawing.Color.White
        Me.dateSelected.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dateSelected.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dateSelected.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dateSelected.ButtonDropDown.Visible = True
        Me.dateSelected.Enabled = False
        Me.dateSelected.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateSelected.ForeColor = System.Drawing.Color.Black
        Me.dateSelected.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.dateSelected.InputMouseWheelEnabled = False
        Me.dateSelected.IsPopupCalendarOpen = False
        Me.dateSelected.Location = New System.Drawing.Point(226, 6)
        Me.dateSelected.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dateSelected.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dateSelected.MonthCalendar.ClearButtonVisible = True
        Me.dateSelected.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dateSelected.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dateSelected.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dateSelected.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dateSelected.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dateSelected.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dateSelected.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dateSelected.MonthCalendar.DisplayMonth = New Date(2019, 1, 1, 0, 0, 0, 0)
        Me.dateSelected.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.dateSelected.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dateSelected.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dateSelected.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dateSelected.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dateSelected.MonthCalendar.TodayButtonVisible = True
        Me.dateSelected.Name = "dateSelected"
        Me.dateSelected.Size = New System.Drawing.Size(197, 29)
        Me.dateSelected.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dateSelected.TabIndex = 37
        Me.dateSelected.TimeSelectorTimeFormat = DevComponents.Editors.DateTimeAdv.eTimeSelectorFormat.Time24H
        Me.dateSelected.TimeSelectorType = DevComponents.Editors.DateTimeAdv.eTimeSelectorType.TouchStyle
        '
        'pnlTimesDetail
        '
        Me.pnlTimesDetail.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.pnlTimesDetail.Controls.Add(Me.chkOpenDelivery6)
        Me.pnlTimesDetail.Controls.Add(Me.labTime6)
        Me.pnlTimesDetail.Controls.Add(Me.chkOpenPickup6)
        Me.pnlTimesDetail.Controls.Add(Me.chkOpenDelivery5)
        Me.pnlTimesDetail.Controls.Add(Me.labTime5)
        Me.pnlTimesDetail.Controls.Add(Me.chkOpenPickup5)
        Me.pnlTimesDetail.Controls.Add(Me.chkOpenDelivery4)
        Me.pnlTimesDetail.Controls.Add(Me.labTime4)
        Me.pnlTimesDetail.Controls.Add(Me.chkOpenPickup4)
        Me.pnlTimesDetail.Controls.Add(Me.labTime1)
        Me.pnlTimesDetail.Controls.Add(Me.chkOpenPickup1)
        Me.pnlTimesDetail.Controls.Add(Me.chkOpenDelivery3)
        Me.pnlTimesDetail.Controls.Add(Me.labPickupHeader)
        Me.pnlTimesDetail.Controls.Add(Me.labTime3)
        Me.pnlTimesDetail.Controls.Add(Me.labDeliveryHeader)
        Me.pnlTimesDetail.Controls.Add(Me.chkOpenPickup3)
        Me.pnlTimesDetail.Controls.Add(Me.chkOpenDelivery1)
        Me.pnlTimesDetail.Controls.Add(Me.chkOpenDelivery2)
        Me.pnlTimesDetail.Controls.Add(Me.chkOpenPickup2)
        Me.pnlTimesDetail.Controls.Add(Me.labTime2)
        Me.pnlTimesDetail.ForeColor = System.Drawing.Color.Black
        Me.pnlTimesDetail.Location = New System.Drawing.Point(73, 38)
        Me.pnlTimesDetail.Name = "pnlTimesDetail"
        Me.pnlTimesDetail.Size = New System.Drawing.Size(529, 277)
        Me.pnlTimesDetail.TabIndex = 38
        '
        'chkOpenDelivery4
        '
        Me.chkOpenDelivery4.AutoSize = True
        Me.chkOpenDelivery4.BackColor = System.Drawing.Color.Transparent
        Me.chkOpenDelivery4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkOpenDelivery4.CheckBoxImageChecked = My.Resources.Resources.chkYes_64
        Me.chkOpenDelivery4.CheckBoxImageIndeterminate = My.Resources.Resources.chkNo_64
        Me.chkOpenDelivery4.CheckBoxImageUnChecked = My.Resources.Resources.chkNo_64
        Me.chkOpenDelivery4.ForeColor = System.Drawing.Color.Black
        Me.chkOpenDelivery4.Location = New System.Drawing.Point(321, 162)
        Me.chkOpenDelivery4.Name = "chkOpenDelivery4"
        Me.chkOpenDelivery4.Size = New System.Drawing.Size(68, 28)
        Me.chkOpenDelivery4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkOpenDelivery4.TabIndex = 39
        Me.chkOpenDelivery4.Text = "JA/NEIN"
        Me.chkOpenDelivery4.TextVisible = False
        '
        'labTime4
        '
        Me.labTime4.BackColor = System.Drawing.Color.White
        Me.labTime4.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.labTime4.ForeColor = System.Drawing.Color.Black
        Me.labTime4.Location = New System.Drawing.Point(13, 162)
        Me.labTime4.Name = "labTime4"
        Me.labTime4.Size = New System.Drawing.Size(175, 28)
        Me.labTime4.TabIndex = 38
        Me.labTime4.Text = "00:00"
        '
        'chkOpenPickup4
        '
        Me.chkOpenPickup4.AutoSize = True
        Me.chkOpenPickup4.BackColor = System.Drawing.Color.Transparent
        Me.chkOpenPickup4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkOpenPickup4.CheckBoxImageChecked = My.Resources.Resources.chkYes_64
        Me.chkOpenPickup4.CheckBoxImageIndeterminate = My.Resources.Resources.chkNo_64
        Me.chkOpenPickup4.CheckBoxImageUnChecked = My.Resources.Resources.chkNo_64
        Me.chkOpenPickup4.ForeColor = System.Drawing.Color.Black
        Me.chkOpenPickup4.Location = New System.Drawing.Point(198, 162)
        Me.chkOpenPickup4.Name = "chkOpenPickup4"
        Me.chkOpenPickup4.Size = New System.Drawing.Size(68, 28)
        Me.chkOpenPickup4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkOpenPickup4.TabIndex = 37
        Me.chkOpenPickup4.Text = "JA/NEIN"
        Me.chkOpenPickup4.TextVisible = False
        '
        'chkOpenDelivery5
        '
        Me.chkOpenDelivery5.AutoSize = True
        Me.chkOpenDelivery5.BackColor = System.Drawing.Color.Transparent
        Me.chkOpenDelivery5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkOpenDelivery5.CheckBoxImageChecked = My.Resources.Resources.chkYes_64
        Me.chkOpenDelivery5.CheckBoxImageIndeterminate = My.Resources.Resources.chkNo_64
        Me.chkOpenDelivery5.CheckBoxImageUnChecked = My.Resources.Resources.chkNo_64
        Me.chkOpenDelivery5.ForeColor = System.Drawing.Color.Black
        Me.chkOpenDelivery5.Location = New System.Drawing.Point(321, 201)
        Me.chkOpenDelivery5.Name = "chkOpenDelivery5"
        Me.chkOpenDelivery5.Size = New System.Drawing.Size(68, 28)
        Me.chkOpenDelivery5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkOpenDelivery5.TabIndex = 42
        Me.chkOpenDelivery5.Text = "JA/NEIN"
        Me.chkOpenDelivery5.TextVisible = False
        '
        'labTime5
        '
        Me.labTime5.BackColor = System.Drawing.Color.White
        Me.labTime5.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.labTime5.ForeColor = System.Drawing.Color.Black
        Me.labTime5.Location = New System.Drawing.Point(13, 201)
        Me.labTime5.Name = "labTime5"
        Me.labTime5.Size = New System.Drawing.Size(175, 28)
        Me.labTime5.TabIndex = 41
        Me.labTime5.Text = "00:00"
        '
        'chkOpenPickup5
        '
        Me.chkOpenPickup5.AutoSize = True
        Me.chkOpenPickup5.BackColor = System.Drawing.Color.Transparent
        Me.chkOpenPickup5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkOpenPickup5.CheckBoxImageChecked = My.Resources.Resources.chkYes_64
        Me.chkOpenPickup5.CheckBoxImageIndeterminate = My.Resources.Resources.chkNo_64
        Me.chkOpenPickup5.CheckBoxImageUnChecked = My.Resources.Resources.chkNo_64
        Me.chkOpenPickup5.ForeColor = System.Drawing.Color.Black
        Me.chkOpenPickup5.Location = New System.Drawing.Point(198, 201)
        Me.chkOpenPickup5.Name = "chkOpenPickup5"
        Me.chkOpenPickup5.Size = New System.Drawing.Size(68, 28)
        Me.chkOpenPickup5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkOpenPickup5.TabIndex = 40
        Me.chkOpenPickup5.Text = "JA/NEIN"
        Me.chkOpenPickup5.TextVisible = False
        '
        'chkOpenDelivery6
        '
        Me.chkOpenDelivery6.AutoSize = True
        Me.chkOpenDelivery6.BackColor = System.Drawing.Color.Transparent
        Me.chkOpenDelivery6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkOpenDelivery6.CheckBoxImageChecked = My.Resources.Resources.chkYes_64
        Me.chkOpenDelivery6.CheckBoxImageIndeterminate = My.Resources.Resources.chkNo_64
        Me.chkOpenDelivery6.CheckBoxImageUnChecked = My.Resources.Resources.chkNo_64
        Me.chkOpenDelivery6.ForeColor = System.Drawing.Color.Black
        Me.chkOpenDelivery6.Location = New System.Drawing.Point(321, 240)
        Me.chkOpenDelivery6.Name = "chkOpenDelivery6"
        Me.chkOpenDelivery6.Size = New System.Drawing.Size(68, 28)
        Me.chkOpenDelivery6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkOpenDelivery6.TabIndex = 45
        Me.chkOpenDelivery6.Text = "JA/NEIN"
        Me.chkOpenDelivery6.TextVisible = False
        '
        'labTime6
        '
        Me.labTime6.BackColor = System.Drawing.Color.White
        Me.labTime6.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.labTime6.ForeColor = System.Drawing.Color.Black
        Me.labTime6.Location = New System.Drawing.Point(13, 240)
        Me.labTime6.Name = "labTime6"
        Me.labTime6.Size = New System.Drawing.Size(175, 28)
        Me.labTime6.TabIndex = 44
        Me.labTime6.Text = "00:00"
        '
        'chkOpenPickup6
        '
        Me.chkOpenPickup6.AutoSize = True
        Me.chkOpenPickup6.BackColor = System.Drawing.Color.Transparent
        Me.chkOpenPickup6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkOpenPickup6.CheckBoxImageChecked = My.Resources.Resources.chkYes_64
        Me.chkOpenPickup6.CheckBoxImageIndeterminate = My.Resources.Resources.chkNo_64
        Me.chkOpenPickup6.CheckBoxImageUnChecked = My.Resources.Resources.chkNo_64
        Me.chkOpenPickup6.ForeColor = System.Drawing.Color.Black
        Me.chkOpenPickup6.Location = New System.Drawing.Point(198, 240)
        Me.chkOpenPickup6.Name = "chkOpenPickup6"
        Me.chkOpenPickup6.Size = New System.Drawing.Size(68, 28)
        Me.chkOpenPickup6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkOpenPickup6.TabIndex = 43
        Me.chkOpenPickup6.Text = "JA/NEIN"
        Me.chkOpenPickup6.TextVisible = False
        '
        'frmTimes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(675, 447)
        Me.Controls.Add(Me.pnlTimesDetail)
        Me.Controls.Add(Me.dateSelected)
        Me.Controls.Add(Me.pnlRestaurantClosing)
        Me.Controls.Add(Me.labError)
        Me.Controls.Add(Me.btnCancel)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTimes"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Restaurant-Abholung-Zustellung schliessen"
        Me.pnlRestaurantClosing.ResumeLayout(False)
        CType(Me.dateSelected, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTimesDetail.ResumeLayout(False)
        Me.pnlTimesDetail.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents labError As System.Windows.Forms.Label
    Friend WithEvents btnCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents timerAutoClose As System.Windows.Forms.Timer
    Friend WithEvents chkOpenPickup1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents pnlRestaurantClosing As System.Windows.Forms.Panel
    Friend WithEvents labRestaurantClosing As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnRestaurantClosing As DevComponents.DotNetBar.ButtonX
    Friend WithEvents labTime1 As System.Windows.Forms.Label
    Friend WithEvents labPickupHeader As System.Windows.Forms.Label
    Friend WithEvents labDeliveryHeader As System.Windows.Forms.Label
    Friend WithEvents chkOpenDelivery1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkOpenDelivery2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkOpenPickup2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents labTime2 As System.Windows.Forms.Label
    Friend WithEvents chkOpenDelivery3 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents labTime3 As System.Windows.Forms.Label
    Friend WithEvents chkOpenPickup3 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents dateSelected As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents pnlTimesDetail As System.Windows.Forms.Panel
    Friend WithEvents chkOpenDelivery6 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents labTime6 As System.Windows.Forms.Label
    Friend WithEvents chkOpenPickup6 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkOpenDelivery5 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents labTime5 As System.Windows.Forms.Label
    Friend WithEvents chkOpenPickup5 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkOpenDelivery4 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents labTime4 As System.Windows.Forms.Label
    Friend WithEvents chkOpenPickup4 As DevComponents.DotNetBar.Controls.CheckBoxX
End Class
