' Stand-in for the DotNetBar desktop alert: a small topmost window in a screen corner that calls back when clicked.
Namespace DotNetBar.Controls
    Public Class DesktopAlert
        Public Shared Event BeforeAlertDisplayed As EventHandler

        Public Shared Sub Show(text As String, image As Image, color As eDesktopAlertColor, position As eAlertPosition, autoCloseTimeOut As Integer, alertId As Long, alertClicked As Action(Of Long))
            Dim w As New DesktopAlertWindow(text, image, color, position, autoCloseTimeOut, Sub() alertClicked?.Invoke(alertId))
            RaiseEvent BeforeAlertDisplayed(w, EventArgs.Empty)
            w.Show()
        End Sub
    End Class

    Public Class DesktopAlertWindow
        Inherits Form

        Private ReadOnly CloseLabel As New Label With {.Text = "X", .Dock = DockStyle.Right, .Width = 24, .Cursor = Cursors.Hand}
        Private _closeVisible As Boolean = True

        Friend Sub New(text As String, image As Image, color As eDesktopAlertColor, position As eAlertPosition, autoCloseTimeOut As Integer, clicked As Action)
            FormBorderStyle = FormBorderStyle.None
            ShowInTaskbar = False
            TopMost = True
            StartPosition = FormStartPosition.Manual
            Size = New Size(380, 150)
            BackColor = Drawing.Color.FromName(color.ToString())
            ForeColor = Drawing.Color.White
            ' Markup in the text is reduced to plain text here, while the DotNetBar alert renders
            ' it.
            Dim body As New Label With {.Dock = DockStyle.Fill, .Text = ToPlain(text), .TextAlign = ContentAlignment.MiddleLeft, .Cursor = Cursors.Hand}
            Dim pic As New PictureBox With {.Dock = DockStyle.Left, .Width = If(image Is Nothing, 0, image.Width + 16), .Image = image, .SizeMode = PictureBoxSizeMode.CenterImage}
            Controls.AddRange(New Control() {body, pic, CloseLabel})
            For Each c In New Control() {Me, body, pic}
                AddHandler c.Click, Sub()
                                        clicked()
                                        If Not IsDisposed Then Close()
                                    End Sub
            Next
            AddHandler CloseLabel.Click, Sub() Close()
            Dim wa = Screen.PrimaryScreen.WorkingArea
            Dim p = position.ToString()
            Location = New Point(If(p.EndsWith("Left"), wa.Left + 8, wa.Right - Width - 8), If(p.StartsWith("Top"), wa.Top + 8, wa.Bottom - Height - 8))
            If autoCloseTimeOut > 0 Then
                Dim t As New Timer With {.Interval = autoCloseTimeOut * 1000, .Enabled = True}
                AddHandler t.Tick, Sub() Close()
                AddHandler FormClosed, Sub() t.Dispose()
            End If
        End Sub

        Public Property CloseButtonVisible As Boolean
            Get
                Return _closeVisible
            End Get
            Set(value As Boolean)
                _closeVisible = value
                CloseLabel.Visible = value
            End Set
        End Property

        Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
            Get
                Return True
            End Get
        End Property
    End Class
End Namespace
