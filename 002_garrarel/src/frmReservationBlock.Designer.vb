<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReservationBlock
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
        Me.btnCancel = New DevComponents.DotNetBar.ButtonX()
        Me.btnOk = New DevComponents.DotNetBar.ButtonX()
        Me.radTimeAll = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.radTimeTo14 = New System.Windows.Forms.RadioButton()
        Me.radTimeFrom16 = New System.Windows.Forms.RadioButton()
        Me.radTimeManual = New System.Windows.Forms.RadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlTime = New System.Windows.Forms.Panel()
        Me.pnlTimeManual = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.timeManualTo = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.timeManualFrom = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.pnlArea = New System.Windows.Forms.Panel()
        Me.radAreaAll = New System.Windows.Forms.RadioButton()
        Me.radAreaNoSmoker = New System.Windows.Forms.RadioButton()
        Me.radAreaSmoker = New System.Windows.Forms.RadioButton()
        Me.dateBlock = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.timerAutoClose = New System.Windows.Forms.Timer(Me.components)
        Me.labError = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTime.SuspendLayout()
        Me.pnlTimeManual.SuspendLayout()
        CType(Me.timeManualTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.timeManualFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlArea.SuspendLayout()
        CType(Me.dateBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(12, 441)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(158, 52)
        Me.btnCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Abbrechen"
        '
        'btnOk
        '
        Me.btnOk.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnOk.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.Location = New System.Drawing.Point(481, 441)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(158, 52)
        Me.btnOk.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "Reservierungen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sperren"
        '
        'radTimeAll
        '
        Me.radTimeAll.AutoSize = True
        Me.radTimeAll.BackColor = System.Drawing.Color.White
        Me.radTimeAll.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radTimeAll.ForeColor = System.Drawing.Color.Black
        Me.radTimeAll.Location = New System.Drawing.Point(239, 46)
        Me.radTimeAll.Name = "radTimeAll"
        Me.radTimeAll.Size = New System.Drawing.Size(111, 25)
        Me.radTimeAll.TabIndex = 4
        Me.radTimeAll.Text = "ganzer Tag"
        Me.radTimeAll.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(113, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(409, 21)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Für welche Uhrzeit wollen Sie die Reservierungen sperren"
        '
        'radTimeTo14
        '
        Me.radTimeTo14.AutoSize = True
        Me.radTimeTo14.BackColor = System.Drawing.Color.White
        Me.radTimeTo14.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radTimeTo14.ForeColor = System.Drawing.Color.Black
        Me.radTimeTo14.Location = New System.Drawing.Point(398, 46)
        Me.radTimeTo14.Name = "radTimeTo14"
        Me.radTimeTo14.Size = New System.Drawing.Size(104, 25)
        Me.radTimeTo14.TabIndex = 6
        Me.radTimeTo14.Text = "bis 14 Uhr"
        Me.radTimeTo14.UseVisualStyleBackColor = False
        '
        'radTimeFrom16
        '
        Me.radTimeFrom16.AutoSize = True
        Me.radTimeFrom16.BackColor = System.Drawing.Color.White
        Me.radTimeFrom16.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radTimeFrom16.ForeColor = System.Drawing.Color.Black
        Me.radTimeFrom16.Location = New System.Drawing.Point(541, 46)
        Me.radTimeFrom16.Name = "radTimeFrom16"
        Me.radTimeFrom16.Size = New System.Drawing.Size(101, 25)
        Me.radTimeFrom16.TabIndex = 7
        Me.radTimeFrom16.Text = "ab 16 Uhr"
        Me.radTimeFrom16.UseVisualStyleBackColor = False
        '
        'radTimeManual
        '
        Me.radTimeManual.AutoSize = True
        Me.radTimeManual.BackColor = System.Drawing.Color.White
        Me.radTimeManual.Checked = True
        Me.radTimeManual.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radTimeManual.ForeColor = System.Drawing.Color.Black
        Me.radTimeManual.Location = New System.Drawing.Point(13, 46)
        Me.radTimeManual.Name = "radTimeManual"
        Me.radTimeManual.Size = New System.Drawing.Size(196, 25)
        Me.radTimeManual.TabIndex = 8
        Me.radTimeManual.TabStop = True
        Me.radTimeManual.Text = "manuelle Zeiteingabe"
        Me.radTimeManual.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.ForeColor = System.Drawing.Color.Black
        Me.PictureBox1.Image = My.Resources.Resources.ImgSmoke_48
        Me.PictureBox1.Location = New System.Drawing.Point(422, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.ForeColor = System.Drawing.Color.Black
        Me.PictureBox2.Image = My.Resources.Resources.ImgNoSmoke_48
        Me.PictureBox2.Location = New System.Drawing.Point(460, 11)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 10
        Me.PictureBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(149, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(271, 21)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Welchen Bereich möchten Sie sperren"
        '
        'pnlTime
        '
        Me.pnlTime.BackColor = System.Drawing.Color.Transparent
        Me.pnlTime.Controls.Add(Me.pnlTimeManual)
        Me.pnlTime.Controls.Add(Me.radTimeManual)
        Me.pnlTime.Controls.Add(Me.radTimeAll)
        Me.pnlTime.Controls.Add(Me.radTimeTo14)
        Me.pnlTime.Controls.Add(Me.radTimeFrom16)
        Me.pnlTime.Controls.Add(Me.Label1)
        Me.pnlTime.ForeColor = System.Drawing.Color.Black
        Me.pnlTime.Location = New System.Drawing.Point(0, 92)
        Me.pnlTime.Name = "pnlTime"
        Me.pnlTime.Size = New System.Drawing.Size(653, 135)
        Me.pnlTime.TabIndex = 12
        '
        'pnlTimeManual
        '
        Me.pnlTimeManual.Controls.Add(Me.Label6)
        Me.pnlTimeManual.Controls.Add(Me.Label5)
        Me.pnlTimeManual.Controls.Add(Me.timeManualTo)
        Me.pnlTimeManual.Controls.Add(Me.Label4)
        Me.pnlTimeManual.Controls.Add(Me.timeManualFrom)
        Me.pnlTimeManual.ForeColor = System.Drawing.Color.Black
        Me.pnlTimeManual.Location = New System.Drawing.Point(0, 75)
        Me.pnlTimeManual.Name = "pnlTimeManual"
        Me.pnlTimeManual.Size = New System.Drawing.Size(653, 42)
        Me.pnlTimeManual.TabIndex = 20
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(36, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(176, 21)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Reservierungen sperren"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(440, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 21)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "bis"
        '
        'timeManualTo
        '
        '
        '
        '
        Me.timeManualTo.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.timeManualTo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.[Square]
        Me.timeManualTo.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.timeManualTo.ButtonDropDown.Visible = True
        Me.timeManualTo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timeManualTo.ForeColor = System.Drawing.Color.Black
        Me.timeManualTo.Format = DevComponents.Editors.eDateTimePickerFormat.Time
        Me.timeManualTo.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Right
        Me.timeManualTo.InputMouseWheelEnabled = False
        Me.timeManualTo.IsPopupCalendarOpen = False
        Me.timeManualTo.Location = New System.Drawing.Point(477, 8)
        '
        '
        '
        Me.timeManualTo.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.[Square]
        Me.timeManualTo.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.timeManualTo.MonthCalendar.ClearButtonVisible = True
        Me.timeManualTo.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.timeManualTo.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.timeManualTo.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.timeManualTo.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.timeManualTo.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.timeManualTo.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.timeManualTo.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.[Square]
        Me.timeManualTo.MonthCalendar.DisplayMonth = New Date(2019, 1, 1, 0, 0, 0, 0)
        Me.timeManualTo.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.timeManualTo.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.timeManualTo.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.timeManualTo.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.timeManualTo.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.[Square]
        Me.timeManualTo.MonthCalendar.TodayButtonVisible = True
        Me.timeManualTo.MonthCalendar.Visible = False
        Me.timeManualTo.Name = "timeManualTo"
        Me.timeManualTo.Size = New System.Drawing.Size(130, 29)
        Me.timeManualTo.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.timeManualTo.TabIndex = 21
        Me.timeManualTo.TimeSelectorTimeFormat = DevComponents.Editors.DateTimeAdv.eTimeSelectorFormat.Time24H
        Me.timeManualTo.TimeSelectorType = DevComponents.Editors.DateTimeAdv.eTimeSelectorType.MonthCalendarStyle
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(228, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 21)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "von"
        '
        'timeManualFrom
        '
        '
        '
        '
        Me.timeManualFrom.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.timeManualFrom.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.[Square]
        Me.timeManualFrom.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.timeManualFrom.ButtonDropDown.Visible = True
        Me.timeManualFrom.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timeManualFrom.ForeColor = System.Drawing.Color.Black
        Me.timeManualFrom.Format = DevComponents.Editors.eDateTimePickerFormat.Time
        Me.timeManualFrom.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Right
        Me.timeManualFrom.InputMouseWheelEnabled = False
        Me.timeManualFrom.IsPopupCalendarOpen = False
        Me.timeManualFrom.Location = New System.Drawing.Point(269, 8)
        '
        '
        '
        Me.timeManualFrom.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.[Square]
        Me.timeManualFrom.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.timeManualFrom.MonthCalendar.ClearButtonVisible = True
        Me.timeManualFrom.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.timeManualFrom.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.timeManualFrom.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.timeManualFrom.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.timeManualFrom.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.timeManualFrom.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.timeManualFrom.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.[Square]
        Me.timeManualFrom.MonthCalendar.DisplayMonth = New Date(2019, 1, 1, 0, 0, 0, 0)
        Me.timeManualFrom.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.timeManualFrom.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.timeManualFrom.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.timeManualFrom.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.timeManualFrom.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.[Square]
        Me.timeManualFrom.MonthCalendar.TodayButtonVisible = True
        Me.timeManualFrom.MonthCalendar.Visible = False
        Me.timeManualFrom.Name = "timeManualFrom"
        Me.timeManualFrom.Size = New System.Drawing.Size(130, 29)
        Me.timeManualFrom.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.timeManualFrom.TabIndex = 19
        Me.timeManualFrom.TimeSelectorTimeFormat = DevComponents.Editors.DateTimeAdv.eTimeSelectorFormat.Time24H
        Me.timeManualFrom.TimeSelectorType = DevComponents.Editors.DateTimeAdv.eTimeSelectorType.MonthCalendarStyle
        '
        'pnlArea
        '
        Me.pnlArea.BackColor = System.Drawing.Color.Transparent
        Me.pnlArea.Controls.Add(Me.radAreaAll)
        Me.pnlArea.Controls.Add(Me.radAreaNoSmoker)
        Me.pnlArea.Controls.Add(Me.radAreaSmoker)
        Me.pnlArea.Controls.Add(Me.Label2)
        Me.pnlArea.Controls.Add(Me.PictureBox1)
        Me.pnlArea.Controls.Add(Me.PictureBox2)
        Me.pnlArea.ForeColor = System.Drawing.Color.Black
        Me.pnlArea.Location = New System.Drawing.Point(0, 257)
        Me.pnlArea.Name = "pnlArea"
        Me.pnlArea.Size = New System.Drawing.Size(653, 83)
        Me.pnlArea.TabIndex = 13
        Me.pnlArea.Visible = False
        '
        'radAreaAll
        '
        Me.radAreaAll.AutoSize = True
        Me.radAreaAll.BackColor = System.Drawing.Color.White
        Me.radAreaAll.Checked = True
        Me.radAreaAll.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAreaAll.ForeColor = System.Drawing.Color.Black
        Me.radAreaAll.Location = New System.Drawing.Point(44, 47)
        Me.radAreaAll.Name = "radAreaAll"
        Me.radAreaAll.Size = New System.Drawing.Size(126, 25)
        Me.radAreaAll.TabIndex = 12
        Me.radAreaAll.TabStop = True
        Me.radAreaAll.Text = "alle Bereiche"
        Me.radAreaAll.UseVisualStyleBackColor = False
        '
        'radAreaNoSmoker
        '
        Me.radAreaNoSmoker.AutoSize = True
        Me.radAreaNoSmoker.BackColor = System.Drawing.Color.White
        Me.radAreaNoSmoker.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAreaNoSmoker.ForeColor = System.Drawing.Color.Black
        Me.radAreaNoSmoker.Location = New System.Drawing.Point(230, 47)
        Me.radAreaNoSmoker.Name = "radAreaNoSmoker"
        Me.radAreaNoSmoker.Size = New System.Drawing.Size(185, 25)
        Me.radAreaNoSmoker.TabIndex = 13
        Me.radAreaNoSmoker.Text = "Nichtraucherbereich"
        Me.radAreaNoSmoker.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radAreaNoSmoker.UseVisualStyleBackColor = False
        '
        'radAreaSmoker
        '
        Me.radAreaSmoker.AutoSize = True
        Me.radAreaSmoker.BackColor = System.Drawing.Color.White
        Me.radAreaSmoker.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAreaSmoker.ForeColor = System.Drawing.Color.Black
        Me.radAreaSmoker.Location = New System.Drawing.Point(470, 47)
        Me.radAreaSmoker.Name = "radAreaSmoker"
        Me.radAreaSmoker.Size = New System.Drawing.Size(147, 25)
        Me.radAreaSmoker.TabIndex = 14
        Me.radAreaSmoker.Text = "Raucherbereich"
        Me.radAreaSmoker.UseVisualStyleBackColor = False
        '
        'dateBlock
        '
        '
        '
        '
        Me.dateBlock.BackColor = System.Drawing.Color.White
        Me.dateBlock.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dateBlock.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.[Square]
        Me.dateBlock.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dateBlock.ButtonDropDown.Visible = True
        Me.dateBlock.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateBlock.ForeColor = System.Drawing.Color.Black
        Me.dateBlock.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Right
        Me.dateBlock.InputMouseWheelEnabled = False
        Me.dateBlock.IsPopupCalendarOpen = False
        Me.dateBlock.Location = New System.Drawing.Point(223, 38)
        '
        '
        '
        Me.dateBlock.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.[Square]
        Me.dateBlock.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dateBlock.MonthCalendar.ClearButtonVisible = True
        Me.dateBlock.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dateBlock.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dateBlock.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dateBlock.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dateBlock.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.dateBlock.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dateBlock.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.[Square]
        Me.dateBlock.MonthCalendar.DisplayMonth = New Date(2019, 1, 1, 0, 0, 0, 0)
        Me.dateBlock.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.dateBlock.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dateBlock.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dateBlock.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dateBlock.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.[Square]
        Me.dateBlock.MonthCalendar.TodayButtonVisible = True
        Me.dateBlock.Name = "dateBlock"
        Me.dateBlock.Size = New System.Drawing.Size(197, 29)
        Me.dateBlock.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.dateBlock.TabIndex = 18
        Me.dateBlock.TimeSelectorTimeFormat = DevComponents.Editors.DateTimeAdv.eTimeSelectorFormat.Time24H
        Me.dateBlock.TimeSelectorType = DevComponents.Editors.DateTimeAdv.eTimeSelectorType.MonthCalendarStyle
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(189, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(265, 21)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Welches Datum möchten Sie sperren"
        '
        'timerAutoClose
        '
        Me.timerAutoClose.Interval = 300000
        '
        'labError
        '
        Me.labError.BackColor = System.Drawing.Color.White
        Me.labError.ForeColor = System.Drawing.Color.Black
        Me.labError.Location = New System.Drawing.Point(0, 357)
        Me.labError.Name = "labError"
        Me.labError.Size = New System.Drawing.Size(653, 70)
        Me.labError.TabIndex = 20
        Me.labError.Text = "Error"
        Me.labError.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.labError.Visible = False
        '
        'frmReservationBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(653, 505)
        Me.Controls.Add(Me.labError)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dateBlock)
        Me.Controls.Add(Me.pnlArea)
        Me.Controls.Add(Me.pnlTime)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReservationBlock"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reservierungen sperren"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTime.ResumeLayout(False)
        Me.pnlTime.PerformLayout()
        Me.pnlTimeManual.ResumeLayout(False)
        Me.pnlTimeManual.PerformLayout()
        CType(Me.timeManualTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.timeManualFrom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlArea.ResumeLayout(False)
        Me.pnlArea.PerformLayout()
        CType(Me.dateBlock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnOk As DevComponents.DotNetBar.ButtonX
    Friend WithEvents radTimeAll As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents radTimeTo14 As System.Windows.Forms.RadioButton
    Friend WithEvents radTimeFrom16 As System.Windows.Forms.RadioButton
    Friend WithEvents radTimeManual As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlTime As System.Windows.Forms.Panel
    Friend WithEvents pnlArea As System.Windows.Forms.Panel
    Friend WithEvents radAreaAll As System.Windows.Forms.RadioButton
    Friend WithEvents radAreaNoSmoker As System.Windows.Forms.RadioButton
    Friend WithEvents radAreaSmoker As System.Windows.Forms.RadioButton
    Friend WithEvents dateBlock As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents timerAutoClose As System.Windows.Forms.Timer
    Friend WithEvents pnlTimeManual As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents timeManualTo As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents timeManualFrom As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents labError As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
