<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOrder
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucOrder))
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.TimerRestoreRegistry = New System.Windows.Forms.Timer(Me.components)
        Me.btnPageDown = New DevComponents.DotNetBar.ButtonX()
        Me.btnPageUp = New DevComponents.DotNetBar.ButtonX()
        Me.TimerRestorePort = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'PrintDocument1
        '
        '
        'PrintDialog1
        '
        Me.PrintDialog1.AllowPrintToFile = False
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.AllowNavigation = False
        Me.WebBrowser1.AllowWebBrowserDrop = False
        Me.WebBrowser1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 51)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(980, 201)
        Me.WebBrowser1.TabIndex = 3
        '
        'TimerRestoreRegistry
        '
        Me.TimerRestoreRegistry.Interval = 15000
        '
        'btnPageDown
        '
        Me.btnPageDown.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPageDown.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPageDown.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnPageDown.ColorTable = CType(2, DevComponents.DotNetBar.eButtonColor)
        Me.btnPageDown.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPageDown.Location = New System.Drawing.Point(0, 248)
        Me.btnPageDown.Name = "btnPageDown"
        Me.btnPageDown.Size = New System.Drawing.Size(982, 50)
        Me.btnPageDown.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnPageDown.Symbol = ChrW(&HF107)
        Me.btnPageDown.SymbolSize = 50.0!
        Me.btnPageDown.TabIndex = 4
        Me.btnPageDown.Text = "nach unten scrollen"
        Me.btnPageDown.TextColor = System.Drawing.Color.White
        '
        'btnPageUp
        '
        Me.btnPageUp.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPageUp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPageUp.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnPageUp.ColorTable = CType(2, DevComponents.DotNetBar.eButtonColor)
        Me.btnPageUp.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPageUp.Location = New System.Drawing.Point(0, 0)
        Me.btnPageUp.Name = "btnPageUp"
        Me.btnPageUp.Size = New System.Drawing.Size(982, 50)
        Me.btnPageUp.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnPageUp.Symbol = ChrW(&HF106)
        Me.btnPageUp.SymbolSize = 50.0!
        Me.btnPageUp.TabIndex = 5
        Me.btnPageUp.Text = "nach oben scrollen"
        Me.btnPageUp.TextColor = System.Drawing.Color.White
        '
        'TimerRestorePort
        '
        Me.TimerRestorePort.Interval = 3000
        '
        'ucOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.btnPageUp)
        Me.Controls.Add(Me.btnPageDown)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucOrder"
        Me.Size = New System.Drawing.Size(980, 299)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents TimerRestoreRegistry As System.Windows.Forms.Timer
    Friend WithEvents btnPageDown As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPageUp As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TimerRestorePort As System.Windows.Forms.Timer

End Class
