' Stand-in for the DotNetBar controls: label, button, panels, tab control, check box, text box, combo box, group panel, slider.
Namespace DotNetBar
    Public Class LabelX
        Inherits Label

        Private _h As StringAlignment = StringAlignment.Near, _v As StringAlignment = StringAlignment.Center

        Public Sub New()
            AlignText()
        End Sub

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property SingleLineColor As Color
        Public Property Style As eDotNetBarStyle
        ''' <summary>
        ''' Symbol, its colour and its size are only stored; DotNetBar's LabelX draws the symbol,
        ''' and this one never does.
        ''' </summary>
        Public Property Symbol As String
        Public Property SymbolColor As Color
        Public Property SymbolSize As Single
        ''' <summary>
        ''' WordWrap is only stored; wrapping follows the base Label.
        ''' </summary>
        Public Property WordWrap As Boolean

        Public Property FontBold As Boolean
            Get
                Return Font.Bold
            End Get
            Set(value As Boolean)
                Font = New Font(Font, If(value, Font.Style Or FontStyle.Bold, Font.Style And Not FontStyle.Bold))
            End Set
        End Property

        Public Property TextAlignment As StringAlignment
            Get
                Return _h
            End Get
            Set(value As StringAlignment)
                _h = value
                AlignText()
            End Set
        End Property

        Public Property TextLineAlignment As StringAlignment
            Get
                Return _v
            End Get
            Set(value As StringAlignment)
                _v = value
                AlignText()
            End Set
        End Property

        ' ContentAlignment holds one bit per cell of a 3x3 grid, rows 4 bits apart.
        Private Sub AlignText()
            TextAlign = CType(1 << (_h + 4 * _v), ContentAlignment)
        End Sub

        ' A text with markup is drawn as the items draw theirs; TextFormatFlags keeps the vertical alignment 2 bits up.
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If Not Text.Contains("<") Then
                MyBase.OnPaint(e)
                Return
            End If
            TextRenderer.DrawText(e.Graphics, ToPlain(Text), Font, ClientRectangle, ForeColor, CType(_h Or _v << 2, TextFormatFlags) Or TextFormatFlags.WordBreak)
        End Sub
    End Class

    Public Class ButtonX
        Inherits Button

        Public Property ColorTable As eButtonColor
        Public Property Style As eDotNetBarStyle
        ''' <summary>
        ''' Symbol and Tooltip are only stored: no symbol is drawn and no tooltip shows on hover,
        ''' unlike DotNetBar's ButtonX.
        ''' </summary>
        Public Property Symbol As String
        Public Property SymbolColor As Color
        Public Property SymbolSize As Single
        Public Property Tooltip As String

        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property

        Public Property ImagePosition As eImagePosition
            Get
                ' Only Top is kept: any other position becomes Overlay and reads back as the
                ' enum's zero value, where DotNetBar's button keeps each one.
                Return If(TextImageRelation = TextImageRelation.ImageAboveText, eImagePosition.Top, 0)
            End Get
            Set(value As eImagePosition)
                TextImageRelation = If(value = eImagePosition.Top, TextImageRelation.ImageAboveText, TextImageRelation.Overlay)
            End Set
        End Property
    End Class

    Public Class PanelEx
        Inherits Panel

        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color
        Public ReadOnly Property Style As New ItemStyle
    End Class

    Public Class TabControlPanel
        Inherits Panel

        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color
        Public ReadOnly Property Style As New ItemStyle
        Public Property TabItem As TabItem
    End Class

    ' One tab of a TabControl: its header shows Text, and selecting it shows AttachedControl.
    Public Class TabItem
        Inherits Component

        Friend Owner As TabControl
        Private _control As Control, _visible As Boolean = True

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Name As String
        Public Property Text As String

        Public Property AttachedControl As Control
            Get
                Return _control
            End Get
            Set(value As Control)
                _control = value
                Owner?.ShowSelected()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Owner?.ShowSelected()
            End Set
        End Property
    End Class

    Public Class TabsCollection
        Inherits Collection(Of TabItem)

        Private ReadOnly Owner As TabControl

        Friend Sub New(owner As TabControl)
            Me.Owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As TabItem)
            MyBase.InsertItem(index, item)
            item.Owner = Owner
            Owner.ShowSelected()
        End Sub
    End Class

    ' Tab headers of the visible tabs across the top; the selected tab's panel fills the rest.
    Public Class TabControl
        Inherits Panel
        Implements ISupportInitialize

        Private _selected As Integer

        Public Sub New()
            Tabs = New TabsCollection(Me)
            SetStyle(ControlStyles.ResizeRedraw, True)
            OnFontChanged(EventArgs.Empty)
        End Sub

        Public ReadOnly Property Tabs As TabsCollection
        ''' <summary>
        ''' CanReorderTabs is only stored; headers cannot be dragged here.
        ''' </summary>
        Public Property CanReorderTabs As Boolean
        Public Property SelectedTabFont As Font
        Public Property Style As eTabStripStyle
        Public Property TabLayoutType As eTabLayoutType

        Public Property SelectedTabIndex As Integer
            Get
                Return _selected
            End Get
            Set(value As Integer)
                _selected = value
                ShowSelected()
            End Set
        End Property

        ' A hidden selected tab hands the selection to the first visible one.
        Friend Sub ShowSelected()
            If _selected >= 0 AndAlso _selected < Tabs.Count AndAlso Not Tabs(_selected).Visible Then
                Dim first = Tabs.FirstOrDefault(Function(t) t.Visible)
                If first IsNot Nothing Then _selected = Tabs.IndexOf(first)
            End If
            For i = 0 To Tabs.Count - 1
                If Tabs(i).AttachedControl IsNot Nothing Then Tabs(i).AttachedControl.Visible = i = _selected AndAlso Tabs(i).Visible
            Next
            Invalidate()
        End Sub

        Private Function HeaderFont(t As TabItem) As Font
            Return If(Tabs.IndexOf(t) = _selected AndAlso SelectedTabFont IsNot Nothing, SelectedTabFont, Font)
        End Function

        Private Iterator Function Headers() As IEnumerable(Of (t As TabItem, r As Rectangle))
            Dim x = 0
            For Each t In Tabs.Where(Function(i) i.Visible)
                Dim w = TextRenderer.MeasureText(t.Text, HeaderFont(t)).Width + 20
                Yield (t, New Rectangle(x, 0, w, Padding.Top))
                x += w
            Next
        End Function

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            Padding = New Padding(0, Font.Height + 10, 0, 0)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each h In Headers()
                Dim sel = Tabs.IndexOf(h.t) = _selected
                If sel Then e.Graphics.FillRectangle(Brushes.SteelBlue, h.r)
                TextRenderer.DrawText(e.Graphics, h.t.Text, HeaderFont(h.t), h.r, If(sel, Color.White, ForeColor), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim hit = Headers().FirstOrDefault(Function(h) h.r.Contains(e.Location))
            If hit.t IsNot Nothing Then SelectedTabIndex = Tabs.IndexOf(hit.t)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ShowSelected()
        End Sub
    End Class
End Namespace

Namespace DotNetBar.Controls
    Public Class CheckBoxX
        Inherits CheckBox

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        ''' <summary>
        ''' The check box images and TextVisible are only stored: the base CheckBox draws its own
        ''' box and always shows Text.
        ''' </summary>
        Public Property CheckBoxImageChecked As Image
        Public Property CheckBoxImageUnChecked As Image
        Public Property CheckBoxImageIndeterminate As Image
        ''' <summary>
        ''' CheckValue is not tied to Checked here, unlike DotNetBar, where it follows the check
        ''' state.
        ''' </summary>
        Public Property CheckValue As Object
        Public Property Style As eDotNetBarStyle
        Public Property TextVisible As Boolean = True
    End Class

    Public Class TextBoxX
        Inherits TextBox

        Public ReadOnly Property Border As New ElementStyle
        Public Property DisabledBackColor As Color
        Public Property FocusHighlightColor As Color
        ''' <summary>
        ''' Focus highlight, Enter-beep suppression and the watermark are only stored; nothing of
        ''' them is drawn or filtered here, unlike DotNetBar's TextBoxX.
        ''' </summary>
        Public Property FocusHighlightEnabled As Boolean
        Public Property PreventEnterBeep As Boolean
        Public Property WatermarkText As String
    End Class

    ' An owner-drawn combo draws its entries' texts itself.
    Public Class ComboBoxEx
        Inherits ComboBox

        Public Property Style As eDotNetBarStyle

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 Then TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), Font, e.Bounds, e.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
            MyBase.OnDrawItem(e)
        End Sub
    End Class

    Public Class Slider
        Inherits TrackBar

        Public Sub New()
            Maximum = 100
            TickStyle = TickStyle.None
        End Sub

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        ''' <summary>
        ''' LabelWidth is only stored; the base TrackBar shows no label.
        ''' </summary>
        Public Property LabelWidth As Integer
        Public Property Style As eDotNetBarStyle
    End Class

    ' A captioned panel: controls added to it go into the client area below the caption, which
    ' takes each new size at once, so the children anchor to the size the designer gave.
    Public Class GroupPanel
        Inherits Panel

        Private ReadOnly Client As New Panel

        Public Sub New()
            Controls.Add(Client)
            SetStyle(ControlStyles.ResizeRedraw, True)
            OnFontChanged(EventArgs.Empty)
        End Sub

        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color
        Public ReadOnly Property Style As New ElementStyle
        ''' <summary>
        ''' The mouse-over and mouse-down styles are only stored; the caption never changes with the
        ''' mouse here.
        ''' </summary>
        Public ReadOnly Property StyleMouseDown As New ElementStyle
        Public ReadOnly Property StyleMouseOver As New ElementStyle

        Protected Overrides Function CreateControlsInstance() As ControlCollection
            Return New ClientControls(Me)
        End Function

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            Padding = New Padding(1, Font.Height + 4, 1, 1)
            PlaceClient()
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            PlaceClient()
        End Sub

        ' The base constructor may resize before the client area exists.
        Private Sub PlaceClient()
            Client?.SetBounds(Padding.Left, Padding.Top, Math.Max(0, Width - Padding.Horizontal), Math.Max(0, Height - Padding.Vertical))
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, Color.Silver, ButtonBorderStyle.Solid)
            TextRenderer.DrawText(e.Graphics, Text, Font, New Rectangle(0, 0, Width, Padding.Top), If(Style.TextColor.IsEmpty, ForeColor, Style.TextColor), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub

        Private Class ClientControls
            Inherits ControlCollection

            Private ReadOnly Group As GroupPanel

            Public Sub New(owner As GroupPanel)
                MyBase.New(owner)
                Group = owner
            End Sub

            Public Overrides Sub Add(value As Control)
                If value Is Group.Client Then MyBase.Add(value) Else Group.Client.Controls.Add(value)
            End Sub
        End Class
    End Class
End Namespace
