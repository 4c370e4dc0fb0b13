' Stand-in for the DotNetBar on-screen keyboard: draws a key layout and types the pressed key into the focused control.
Namespace DotNetBar.Keyboard
    Public Class VirtualKeyboardColorTable
        Public Property BackgroundColor As Color = Color.Black
        Public Property KeysColor As Color = Color.DimGray
        Public Property DarkKeysColor As Color = Color.FromArgb(40, 40, 40)
        Public Property LightKeysColor As Color
        Public Property DownKeysColor As Color
        Public Property DownTextColor As Color
        Public Property PressedKeysColor As Color
        Public Property TextColor As Color = Color.White
        Public Property ToggleTextColor As Color
        Public Property TopBarTextColor As Color
    End Class

    Public Class FlatStyleRenderer
        Public Property ColorTable As VirtualKeyboardColorTable
        Public Property ForceAntiAlias As Boolean
    End Class

    Public Class VirtualKeyboard
        Public Property CurrentLayoutIndex As Integer
    End Class

    Public Class KeyboardControl
        Inherits Control

        ' Layouts 0 and 1 letters (Umsch toggles them), 2 symbols, 3 numbers; keys split by spaces.
        Private Shared ReadOnly Layouts As String()() = {
            New String() {"1 2 3 4 5 6 7 8 9 0 ß Rück", "q w e r t z u i o p ü", "a s d f g h j k l ö ä", "Umsch y x c v b n m , . -", "#+= 123 Leer Enter"},
            New String() {"1 2 3 4 5 6 7 8 9 0 ? Rück", "Q W E R T Z U I O P Ü", "A S D F G H J K L Ö Ä", "Umsch Y X C V B N M ; : _", "#+= 123 Leer Enter"},
            New String() {"! "" § $ % & / ( ) = Rück", "@ # + * ~ ' < > [ ]", "abc 123 Leer Enter"},
            New String() {"7 8 9", "4 5 6", "1 2 3", "abc 0 Rück", "Enter"}}

        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property CaptionHeight As Integer
        Public Property ColorTable As New VirtualKeyboardColorTable
        ''' <summary>
        ''' Renderer is never read. Painting uses only BackgroundColor, KeysColor, DarkKeysColor and
        ''' TextColor, so the down, pressed, toggle and top-bar colours have no effect here.
        ''' </summary>
        Public Property Renderer As FlatStyleRenderer
        Public ReadOnly Property Keyboard As New VirtualKeyboard

        Private Iterator Function KeyRects() As IEnumerable(Of (k As String, r As Rectangle))
            Dim rows = Layouts(Keyboard.CurrentLayoutIndex)
            ' CaptionHeight only shifts the keys down. The strip above them shows no title bar,
            ' unlike DotNetBar's keyboard.
            Dim h = (Height - CaptionHeight) / rows.Length
            For y = 0 To rows.Length - 1
                Dim ks = rows(y).Split(" "c)
                For x = 0 To ks.Length - 1
                    Yield (ks(x), Rectangle.Round(New RectangleF(x * Width / ks.Length, CaptionHeight + y * h, Width / ks.Length, h)))
                Next
            Next
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.Clear(ColorTable.BackgroundColor)
            For Each key In KeyRects()
                Dim r = Rectangle.Inflate(key.r, -2, -2)
                Using b As New SolidBrush(If(key.k.Length > 1, ColorTable.DarkKeysColor, ColorTable.KeysColor))
                    e.Graphics.FillRectangle(b, r)
                End Using
                TextRenderer.DrawText(e.Graphics, key.k, Font, r, ColorTable.TextColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim key = KeyRects().FirstOrDefault(Function(k) k.r.Contains(e.Location)).k
            Select Case key
                Case Nothing
                Case "Umsch" : Keyboard.CurrentLayoutIndex = 1 - Keyboard.CurrentLayoutIndex
                Case "#+=" : Keyboard.CurrentLayoutIndex = 2
                Case "123" : Keyboard.CurrentLayoutIndex = 3
                Case "abc" : Keyboard.CurrentLayoutIndex = 0
                Case "Rück" : Press(Keys.Back, ChrW(8))
                Case "Enter" : Press(Keys.Enter, ChrW(13))
                Case "Leer" : Press(Keys.Space, " "c)
                Case Else : Press(Keys.None, key(0))
            End Select
            Invalidate()
        End Sub

        ' Sends the key's messages to the focused control, as a hardware key would.
        Private Sub Press(vk As Keys, ch As Char)
            Dim target As Control = FindForm()
            While TypeOf target Is ContainerControl AndAlso CType(target, ContainerControl).ActiveControl IsNot Nothing
                target = CType(target, ContainerControl).ActiveControl
            End While
            If target Is Nothing OrElse target Is FindForm() Then Return
            For Each m In If(vk = Keys.None, {&H102}, {&H100, &H102, &H101})
                Dim msg = Message.Create(target.Handle, m, New IntPtr(If(m = &H102, AscW(ch), CInt(vk))), IntPtr.Zero)
                If Not target.PreProcessMessage(msg) Then target.WindowTarget.OnMessage(msg)
            Next
        End Sub
    End Class
End Namespace
