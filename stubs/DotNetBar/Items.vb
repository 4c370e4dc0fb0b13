' Stand-in for the DotNetBar items (buttons, separators, side-navigation items, Metro tiles), the item panel and the side navigation.
Imports System.Text.RegularExpressions
Namespace DotNetBar
    Friend Module Markup
        ' Item texts use a small HTML-like markup: <br/> becomes a line break, other tags are dropped.
        Friend Function ToPlain(text As String) As String
            ' Formatting tags such as b, i or font lose their effect here. DotNetBar's text markup
            ' renders them.
            Dim s = Regex.Replace(If(text, ""), "<br\s*/?>", vbCrLf, RegexOptions.IgnoreCase)
            Return Net.WebUtility.HtmlDecode(Regex.Replace(s, "<[^>]*>", ""))
        End Function

        Friend Sub DrawItemText(g As Graphics, text As String, font As Font, r As Rectangle, color As Color, Optional flags As TextFormatFlags = TextFormatFlags.HorizontalCenter)
            TextRenderer.DrawText(g, ToPlain(text), font, r, color, flags Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
        End Sub
    End Module

    Public Class BaseItem
        Inherits Component

        Friend View As ItemView

        Public Event Click As EventHandler
        Public Property Name As String
        Public Property Text As String
        Public Property Visible As Boolean = True
        Public Property Tag As Object
        Public Property ItemAlignment As eItemAlignment

        Friend Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        Friend Overridable Function ViewSize(width As Integer) As Size
            Return New Size(width, 40)
        End Function

        Friend Overridable Sub Paint(g As Graphics, r As Rectangle, view As Control)
            DrawItemText(g, Text, view.Font, r, view.ForeColor)
        End Sub
    End Class

    Public Class ButtonItem
        Inherits BaseItem

        Public Property Symbol As String
        Public Property SymbolColor As Color
        Public Property SymbolSize As Single

        ''' <summary>
        ''' Symbol is never drawn, and SymbolColor colours the item text instead. DotNetBar draws
        ''' the symbol glyph in that colour.
        ''' </summary>
        Friend Overrides Sub Paint(g As Graphics, r As Rectangle, view As Control)
            DrawItemText(g, Text, view.Font, r, If(SymbolColor.IsEmpty, view.ForeColor, SymbolColor))
        End Sub
    End Class

    Public Class Separator
        Inherits BaseItem

        Public Property FixedSize As Size
        Public ReadOnly Property Padding As New ItemPadding
        Public Property SeparatorColor As Color
        Public Property SeparatorOrientation As eDesignMarkerOrientation
        Public Property ShadeColor As Color

        Friend Overrides Function ViewSize(width As Integer) As Size
            Return New Size(width, FixedSize.Height + Padding.Top + Padding.Bottom)
        End Function

        ''' <summary>
        ''' The line is always horizontal across the middle, and SeparatorOrientation and ShadeColor
        ''' are ignored. DotNetBar honours the orientation.
        ''' </summary>
        Friend Overrides Sub Paint(g As Graphics, r As Rectangle, view As Control)
            Using p As New Pen(SeparatorColor)
                g.DrawLine(p, r.Left + Padding.Left, r.Top + r.Height \ 2, r.Right - Padding.Right, r.Top + r.Height \ 2)
            End Using
        End Sub
    End Class

    Public Class BaseItemCollection
        Inherits Collection(Of BaseItem)

        Private ReadOnly Changed As Action

        Friend Sub New(changed As Action)
            Me.Changed = changed
        End Sub

        Public Sub AddRange(items As BaseItem())
            For Each i In items
                Add(i)
            Next
        End Sub

        Public Overloads Sub Add(item As BaseItem, index As Integer)
            Insert(index, item)
        End Sub

        Public Overloads Sub Remove(index As Integer)
            RemoveAt(index)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            MyBase.InsertItem(index, item)
            Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Changed()
        End Sub
    End Class

    ' The control that shows one item inside a host (item panel or side navigation).
    Friend Class ItemView
        Inherits Control

        Friend ReadOnly Item As BaseItem

        Friend Sub New(item As BaseItem, clicked As Action(Of BaseItem))
            Me.Item = item
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            Margin = New Padding(2)
            AddHandler Click, Sub() clicked(item)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Item.Paint(e.Graphics, ClientRectangle, Me)
        End Sub

        ' Gives the host one view per item, in the items' order, sized and shown as the items say.
        Friend Shared Sub Sync(host As Control, items As BaseItemCollection, width As Integer, clicked As Action(Of BaseItem))
            For Each v In host.Controls.OfType(Of ItemView)().Where(Function(x) Not items.Contains(x.Item)).ToList()
                host.Controls.Remove(v)
                v.Item.View = Nothing
                v.Dispose()
            Next
            For i = 0 To items.Count - 1
                Dim it = items(i)
                If it.View Is Nothing Then
                    it.View = New ItemView(it, clicked)
                    host.Controls.Add(it.View)
                End If
                host.Controls.SetChildIndex(it.View, i)
                it.View.Visible = it.Visible
                it.View.Size = it.ViewSize(width)
            Next
        End Sub
    End Class

    Public Class ItemPanel
        Inherits FlowLayoutPanel

        Private _orientation As eOrientation

        Public Sub New()
            Items = New BaseItemCollection(AddressOf SyncItems)
            WrapContents = False
        End Sub

        Public Event ItemClick As EventHandler
        Public ReadOnly Property Items As BaseItemCollection
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property ContainerControlProcessDialogKey As Boolean
        ''' <summary>
        ''' DragDropSupport, Style and BackgroundStyle are stored only. No item can be dragged to a
        ''' new place, unlike in DotNetBar's item panel.
        ''' </summary>
        Public Property DragDropSupport As Boolean
        Public Property LicenseKey As String
        Public Property Style As eDotNetBarStyle

        Public Property LayoutOrientation As eOrientation
            Get
                Return _orientation
            End Get
            Set(value As eOrientation)
                _orientation = value
                FlowDirection = If(value = eOrientation.Vertical, System.Windows.Forms.FlowDirection.TopDown, System.Windows.Forms.FlowDirection.LeftToRight)
            End Set
        End Property

        Public Overrides Sub Refresh()
            SyncItems()
            MyBase.Refresh()
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            SyncItems()
        End Sub

        Private Sub SyncItems()
            ItemView.Sync(Me, Items, ClientSize.Width - 6, AddressOf ItemClicked)
        End Sub

        Private Sub ItemClicked(item As BaseItem)
            item.RaiseClick()
            RaiseEvent ItemClick(item, EventArgs.Empty)
        End Sub
    End Class
End Namespace

Namespace DotNetBar.Metro
    Public Class MetroTileItem
        Inherits BaseItem

        Public Property TileSize As Size
        Public Property TileColor As eMetroTileColor
        Public Property Image As Image
        ''' <summary>
        ''' ImageTextAlignment is never read: Paint always puts the image at the left edge and the
        ''' text to its right.
        ''' </summary>
        Public Property ImageTextAlignment As ContentAlignment
        Public ReadOnly Property TileStyle As New ElementStyle

        Friend Overrides Function ViewSize(width As Integer) As Size
            Return TileSize
        End Function

        ' Tile colour, image on the left, white text, and the border the tile style asks for.
        Friend Overrides Sub Paint(g As Graphics, r As Rectangle, view As Control)
            Dim back = Color.FromName(TileColor.ToString())
            Using b As New SolidBrush(If(back.IsKnownColor, back, Color.SteelBlue))
                g.FillRectangle(b, r)
            End Using
            Dim tr = Rectangle.Inflate(r, -6, -2)
            If Image IsNot Nothing Then
                g.DrawImage(Image, tr.Left, tr.Top + (tr.Height - Image.Height) \ 2, Image.Width, Image.Height)
                tr = Rectangle.FromLTRB(tr.Left + Image.Width + 6, tr.Top, tr.Right, tr.Bottom)
            End If
            DrawItemText(g, Text, view.Font, tr, Color.White, TextFormatFlags.Left)
            If TileStyle.Border = eStyleBorderType.Solid AndAlso TileStyle.BorderWidth > 0 Then
                Using p As New Pen(TileStyle.BorderColor, TileStyle.BorderWidth) With {.Alignment = Drawing2D.PenAlignment.Inset}
                    g.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1)
                End Using
            End If
        End Sub
    End Class
End Namespace

Namespace DotNetBar.Controls
    Public Class SideNavPanel
        Inherits Panel
    End Class

    Public Class SideNavItem
        Inherits ButtonItem

        Friend Owner As SideNav

        Public Property Panel As SideNavPanel
        Public Property Checked As Boolean
        Public Property Image As Image
        Public Property ImagePosition As eImagePosition
        Public Property BackColors As Color()

        ' Checks this item and shows its panel in place of the others.
        Public Sub [Select]()
            If Owner Is Nothing Then Checked = True Else Owner.SelectItem(Me)
        End Sub

        Friend Overrides Function ViewSize(width As Integer) As Size
            If Image Is Nothing Then Return New Size(width, 40)
            ' The image is scaled down to the strip width less 8 and never enlarged. For example,
            ' a 296-pixel-wide, 100-high image in the 156-wide strip gets factor 148/296 = 0.5, so
            ' it is 50 high, plus 30 for text, giving a height of 80.
            Return New Size(width, Image.Height * Math.Min(1, (width - 8) / Image.Width) + If(String.IsNullOrEmpty(Text), 8, 30))
        End Function

        Friend Overrides Sub Paint(g As Graphics, r As Rectangle, view As Control)
            Dim back = If(Checked, Color.White, If(BackColors?.Length > 0, BackColors(0), Color.Empty))
            If Not back.IsEmpty Then
                Using b As New SolidBrush(back)
                    g.FillRectangle(b, r)
                End Using
            End If
            If Image IsNot Nothing Then
                Dim s = Math.Min(1, (r.Width - 8) / Image.Width)
                g.DrawImage(Image, CSng(r.Left + (r.Width - Image.Width * s) / 2), r.Top + 4, CSng(Image.Width * s), CSng(Image.Height * s))
                r = Rectangle.FromLTRB(r.Left, CInt(r.Top + Image.Height * s + 4), r.Right, r.Bottom)
            End If
            DrawItemText(g, Text, view.Font, r, If(Checked, view.Parent.BackColor, view.ForeColor))
        End Sub
    End Class

    ' Item strip on the left (Far items at its bottom); the checked item's panel fills the rest.
    Public Class SideNav
        Inherits Panel

        Private ReadOnly Strip As New Panel With {.Dock = DockStyle.Left, .Width = 156, .BackColor = Color.SteelBlue, .ForeColor = Color.White}

        Public Sub New()
            Items = New BaseItemCollection(AddressOf LayoutItems)
            Controls.Add(Strip)
        End Sub

        Public ReadOnly Property Items As BaseItemCollection
        ''' <summary>
        ''' EnableClose, EnableMaximize and EnableSplitter are stored only. No close or maximize
        ''' button and no splitter appear, unlike in DotNetBar's SideNav.
        ''' </summary>
        Public Property EnableClose As Boolean
        Public Property EnableMaximize As Boolean
        Public Property EnableSplitter As Boolean

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Strip.SendToBack()
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            LayoutItems()
        End Sub

        Private Sub LayoutItems()
            ItemView.Sync(Strip, Items, Strip.ClientSize.Width, AddressOf ItemClicked)
            Dim y = 0
            For Each it In Items.Where(Function(i) i.Visible AndAlso i.ItemAlignment <> eItemAlignment.Far)
                it.View.Top = y
                y += it.View.Height
            Next
            y = Strip.ClientSize.Height
            For Each it In Items.Where(Function(i) i.Visible AndAlso i.ItemAlignment = eItemAlignment.Far).Reverse()
                y -= it.View.Height
                it.View.Top = y
            Next
            For Each si In Items.OfType(Of SideNavItem)()
                si.Owner = Me
            Next
        End Sub

        Private Sub ItemClicked(item As BaseItem)
            Dim si = TryCast(item, SideNavItem)
            If si?.Panel IsNot Nothing Then SelectItem(si)
            item.RaiseClick()
        End Sub

        Friend Sub SelectItem(item As SideNavItem)
            For Each si In Items.OfType(Of SideNavItem)()
                si.Checked = si Is item
                If si.Panel IsNot Nothing AndAlso si.Panel IsNot item.Panel Then si.Panel.Visible = False
            Next
            If item.Panel IsNot Nothing Then item.Panel.Visible = True
            Strip.Invalidate(True)
        End Sub
    End Class
End Namespace
