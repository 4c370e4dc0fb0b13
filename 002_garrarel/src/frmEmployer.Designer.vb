<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployer
    Inherits DevComponents.DotNetBar.Metro.MetroAppForm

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
        Dim VirtualKeyboardColorTable1 As DevComponents.DotNetBar.Keyboard.VirtualKeyboardColorTable = New DevComponents.DotNetBar.Keyboard.VirtualKeyboardColorTable()
        Dim FlatStyleRenderer1 As DevComponents.DotNetBar.Keyboard.FlatStyleRenderer = New DevComponents.DotNetBar.Keyboard.FlatStyleRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmployer))
        Me.meShellHeader = New DevComponents.DotNetBar.Metro.MetroShell()
        Me.btnOK = New DevComponents.DotNetBar.ButtonX()
        Me.btnCancel = New DevComponents.DotNetBar.ButtonX()
        Me.textEmployer = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.keyEmployer = New DevComponents.DotNetBar.Keyboard.KeyboardControl()
        Me.SuspendLayout()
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
        Me.meShellHeader.Location = New System.Drawing.Point(1, 1)
        Me.meShellHeader.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.meShellHeader.Name = "meShellHeader"
        Me.meShellHeader.SettingsButtonVisible = False
        Me.meShellHeader.Size = New System.Drawing.Size(727, 28)
        '
        '
        '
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
        Me.meShellHeader.TabIndex = 62
        Me.meShellHeader.TabStripFont = New System.Drawing.Font("Segoe UI", 10.25!, System.Drawing.FontStyle.Bold)
        '
        'btnOK
        '
        Me.btnOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnOK.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Image = My.Resources.Resources.ImgUser_24
        Me.btnOK.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnOK.Location = New System.Drawing.Point(601, 120)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(124, 59)
        Me.btnOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnOK.TabIndex = 77
        Me.btnOK.TabStop = False
        Me.btnOK.Text = "BESTÄTIGEN"
        Me.btnOK.TextColor = System.Drawing.Color.SteelBlue
        Me.btnOK.Tooltip = "Benutzer anmelden"
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnCancel.Location = New System.Drawing.Point(4, 120)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(103, 59)
        Me.btnCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnCancel.TabIndex = 79
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "Abbrechen"
        Me.btnCancel.TextColor = System.Drawing.Color.SteelBlue
        Me.btnCancel.Tooltip = "Abbrechen"
        '
        'textEmployer
        '
        Me.textEmployer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.textEmployer.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.textEmployer.Border.Class = "TextBoxBorder"
        Me.textEmployer.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.textEmployer.DisabledBackColor = System.Drawing.Color.White
        Me.textEmployer.FocusHighlightColor = System.Drawing.Color.SteelBlue
        Me.textEmployer.FocusHighlightEnabled = True
        Me.textEmployer.Font = New System.Drawing.Font("Segoe UI", 18.0!)
        Me.textEmployer.ForeColor = System.Drawing.Color.Black
        Me.textEmployer.Location = New System.Drawing.Point(195, 81)
        Me.textEmployer.MaxLength = 20
        Me.textEmployer.Name = "textEmployer"
        Me.textEmployer.PreventEnterBeep = True
        Me.textEmployer.Size = New System.Drawing.Size(321, 39)
        Me.textEmployer.TabIndex = 81
        Me.textEmployer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelX3
        '
        Me.LabelX3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX3.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX3.ForeColor = System.Drawing.Color.Black
        Me.LabelX3.Location = New System.Drawing.Point(1, 51)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(727, 24)
        Me.LabelX3.TabIndex = 82
        Me.LabelX3.Text = "Bitte Mitarbeiter-Nr eingeben"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'keyEmployer
        '
        Me.keyEmployer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.keyEmployer.BackColor = System.Drawing.Color.White
        Me.keyEmployer.CaptionHeight = 0
        VirtualKeyboardColorTable1.BackgroundColor = System.Drawing.Color.Black
        VirtualKeyboardColorTable1.DarkKeysColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(28, Byte), Integer), CType(CType(33, Byte), Integer))
        VirtualKeyboardColorTable1.DownKeysColor = System.Drawing.Color.White
        VirtualKeyboardColorTable1.DownTextColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        VirtualKeyboardColorTable1.KeysColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(47, Byte), Integer), CType(CType(55, Byte), Integer))
        VirtualKeyboardColorTable1.LightKeysColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer))
        VirtualKeyboardColorTable1.PressedKeysColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(81, Byte), Integer))
        VirtualKeyboardColorTable1.TextColor = System.Drawing.Color.White
        VirtualKeyboardColorTable1.ToggleTextColor = System.Drawing.Color.Green
        VirtualKeyboardColorTable1.TopBarTextColor = System.Drawing.Color.White
        Me.keyEmployer.ColorTable = VirtualKeyboardColorTable1
        Me.keyEmployer.ForeColor = System.Drawing.Color.Black
        Me.keyEmployer.Location = New System.Drawing.Point(7, 197)
        Me.keyEmployer.Name = "keyEmployer"
        FlatStyleRenderer1.ColorTable = VirtualKeyboardColorTable1
        FlatStyleRenderer1.ForceAntiAlias = False
        Me.keyEmployer.Renderer = FlatStyleRenderer1
        Me.keyEmployer.Size = New System.Drawing.Size(718, 250)
        Me.keyEmployer.TabIndex = 83
        '
        'frmEmployer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(729, 451)
        Me.Controls.Add(Me.keyEmployer)
        Me.Controls.Add(Me.LabelX3)
        Me.Controls.Add(Me.textEmployer)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.meShellHeader)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEmployer"
        Me.Sizable = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Auftrag bestätigen"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents meShellHeader As DevComponents.DotNetBar.Metro.MetroShell
    Friend WithEvents btnOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents textEmployer As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents keyEmployer As DevComponents.DotNetBar.Keyboard.KeyboardControl
End Class
