<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Me.btnOK = New DevComponents.DotNetBar.ButtonX()
        Me.btnCancel = New DevComponents.DotNetBar.ButtonX()
        Me.textUserName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.textPassword = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.labText = New DevComponents.DotNetBar.LabelX()
        Me.keyInput = New DevComponents.DotNetBar.Keyboard.KeyboardControl()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnOK.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnOK.Location = New System.Drawing.Point(601, 81)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(124, 59)
        Me.btnOK.TabIndex = 10
        Me.btnOK.TabStop = False
        Me.btnOK.Text = "BESTÄTIGEN"
        '
        'btnCancel
        '
        Me.btnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnCancel.Location = New System.Drawing.Point(4, 81)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(103, 59)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "Abbrechen"
        '
        'textUserName
        '
        Me.textUserName.Border.Class = "TextBoxBorder"
        Me.textUserName.Font = New System.Drawing.Font("Segoe UI", 18.0!)
        Me.textUserName.Location = New System.Drawing.Point(195, 81)
        Me.textUserName.Name = "textUserName"
        Me.textUserName.Size = New System.Drawing.Size(321, 39)
        Me.textUserName.TabIndex = 0
        Me.textUserName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'textPassword
        '
        Me.textPassword.Border.Class = "TextBoxBorder"
        Me.textPassword.Font = New System.Drawing.Font("Segoe UI", 18.0!)
        Me.textPassword.Location = New System.Drawing.Point(195, 126)
        Me.textPassword.Name = "textPassword"
        Me.textPassword.UseSystemPasswordChar = True
        Me.textPassword.Size = New System.Drawing.Size(321, 39)
        Me.textPassword.TabIndex = 1
        Me.textPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labText
        '
        Me.labText.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold)
        Me.labText.Location = New System.Drawing.Point(1, 41)
        Me.labText.Name = "labText"
        Me.labText.Size = New System.Drawing.Size(727, 24)
        Me.labText.Text = "Bitte Benutzername und Passwort eingeben"
        Me.labText.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'keyInput
        '
        Me.keyInput.Location = New System.Drawing.Point(7, 181)
        Me.keyInput.Name = "keyInput"
        Me.keyInput.Size = New System.Drawing.Size(718, 250)
        Me.keyInput.TabIndex = 12
        '
        'frmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(729, 436)
        Me.Controls.Add(Me.keyInput)
        Me.Controls.Add(Me.labText)
        Me.Controls.Add(Me.textUserName)
        Me.Controls.Add(Me.textPassword)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Anmelden"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents textUserName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents textPassword As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents labText As DevComponents.DotNetBar.LabelX
    Friend WithEvents keyInput As DevComponents.DotNetBar.Keyboard.KeyboardControl
End Class
