' Stand-in for the WebView2 WinForms control, whose browser engine cannot run here: it shows the address it was asked to open.
Namespace WinForms

    Public Class WebView2
        Inherits Control

        Private _Source As Uri

        Public Property Source As Uri
            Get
                Return _Source
            End Get
            Set(value As Uri)
                _Source = value
                Me.Text = If(value Is Nothing, String.Empty, value.AbsoluteUri)
                Me.Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            TextRenderer.DrawText(e.Graphics, Me.Text, Me.Font, Me.ClientRectangle, Me.ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
        End Sub

    End Class

End Namespace
