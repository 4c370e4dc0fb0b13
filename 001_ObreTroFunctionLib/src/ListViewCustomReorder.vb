' Extends ListView so rows can be reordered by dragging one item or by moving the selection up or
' down, raising DataReordered after a change. MouseDown records the pressed item, MouseMove sets
' LineBefore or LineAfter from the row under the pointer, and WndProc paints a red marker there
' after each paint. MouseUp moves the item and then always resets the drag state.
Imports System.Windows.Forms
Imports System.Drawing

Public Class ListViewCustomReorder
    Inherits ListView

    Public Delegate Sub DataReorderedEventHandler()
    ''' <summary>
    ''' Raised after a drop moves an item and after MoveItems completes; it has no arguments, so
    ''' handlers must re-read Items.
    ''' </summary>
    Public Event DataReordered As DataReorderedEventHandler

    Private Const WM_PAINT As Integer = 15
    ''' <summary>
    ''' Index of the row whose top edge gets the marker; -1, or any index outside Items, draws
    ''' nothing.
    ''' </summary>
    Private _LineBefore As Integer = -1
    ''' <summary>
    ''' Same rule as _LineBefore, but the marker goes on the row's bottom edge.
    ''' </summary>
    Private _LineAfter As Integer = -1

    Public Sub New()
        ' Double-buffered because MouseMove invalidates the control on every pointer move.
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    Public Property LineBefore() As Integer
        Get
            Return _LineBefore
        End Get
        Set(ByVal value As Integer)
            _LineBefore = value
        End Set
    End Property


    Public Property LineAfter() As Integer
        Get
            Return _LineAfter
        End Get
        Set(ByVal value As Integer)
            _LineAfter = value
        End Set
    End Property

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The base paint runs first, so the marker is drawn over the finished rows instead of
        ' being painted over.
        MyBase.WndProc(m)
        If m.Msg = WM_PAINT Then
            If Me.LineBefore >= 0 AndAlso Me.LineBefore < Items.Count Then
                Dim rc As Rectangle = Items(Me.LineBefore).GetBounds(ItemBoundsPortion.Entire)
                DrawInsertionLine(rc.Left, rc.Right, rc.Top)
            End If
            If Me.LineAfter >= 0 AndAlso Me.LineAfter < Items.Count Then
                Dim rc As Rectangle = Items(Me.LineAfter).GetBounds(ItemBoundsPortion.Entire)
                DrawInsertionLine(rc.Left, rc.Right, rc.Bottom)
            End If
        End If
    End Sub

    Private Sub DrawInsertionLine(ByVal X1 As Integer, ByVal X2 As Integer, ByVal Y As Integer)
        Using g As Graphics = CreateGraphics()
            g.DrawLine(Pens.Red, X1, Y, X2 - 1, Y)
            ' Each arrow is an inward-pointing triangle 8 pixels tall; with X1 = 0 and Y = 20 the
            ' left one spans (0,16), (7,20), (0,24).
            Dim arrowLeft() As Point = {New Point(X1, Y - 4), New Point(X1 + 7, Y), New Point(X1, Y + 4)}
            Dim arrowRight() As Point = {New Point(X2, Y - 4), New Point(X2 - 8, Y), New Point(X2, Y + 4)}
            g.FillPolygon(Brushes.Red, arrowLeft)
            g.FillPolygon(Brushes.Red, arrowRight)
        End Using
    End Sub


    Private _itemDnD As ListViewItem = Nothing

    Private Sub Me_MouseDown(ByVal _
       sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
       Handles Me.MouseDown

        ' Store dragged item:
        Me._itemDnD = Me.GetItemAt(e.X, e.Y)

    End Sub

    Private Sub Me_MouseMove(ByVal _
       sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
       Handles Me.MouseMove

        ' If there is no item to drag, exit:
        If Me._itemDnD Is Nothing Then Exit Sub

        Me.Cursor = System.Windows.Forms.Cursors.Hand

        ' Clamps y to just above the last row's bottom so a pointer below the rows targets the
        ' last item; x = 0 because only the row matters.
        Dim y As Integer = System.Math.Min(e.Y, _
           Me.Items(Me.Items.Count - 1).GetBounds(ItemBoundsPortion.Entire).Bottom - 1)

        Dim itemTarget As ListViewItem = Me.GetItemAt(0, y)
        If itemTarget Is Nothing Then Exit Sub

        Dim rc As System.Drawing.Rectangle = itemTarget.GetBounds(ItemBoundsPortion.Entire)
        ' The upper half of a row puts the marker above it, the lower half below; a row with Top
        ' 40 and Height 17 splits at 48.5.
        If (e.Y < (rc.Top + (rc.Height / 2))) Then
            Me.LineBefore = itemTarget.Index
            LineAfter = -1
        Else
            LineBefore = -1
            Me.LineAfter = itemTarget.Index
        End If
        Me.Invalidate()
    End Sub

    Private Sub Me_MouseUp(ByVal _
       sender As Object, ByVal e As MouseEventArgs) _
       Handles Me.MouseUp

        If Me._itemDnD Is Nothing Then Exit Sub

        Try
            Dim y As Integer = System.Math.Min(e.Y, _
               Me.Items(Me.Items.Count - 1).GetBounds(ItemBoundsPortion.Entire).Bottom - 1)

            Dim itemTarget As ListViewItem = Me.GetItemAt(0, y)
            If itemTarget Is Nothing Then Exit Sub

            Dim rc As System.Drawing.Rectangle = itemTarget.GetBounds(ItemBoundsPortion.Entire)
            Dim MoveDataBefore As Boolean
            If (e.Y < (rc.Top + (rc.Height / 2))) Then
                MoveDataBefore = True
            Else
                MoveDataBefore = False
            End If

            ' A drop onto the dragged item changes nothing and raises no event. Index is read
            ' after Remove: dragging A before C in A,B,C,D leaves C at 1, giving B,A,C,D.
            If (Me._itemDnD Is itemTarget) = False Then
                If MoveDataBefore = True Then
                    Items.Remove(Me._itemDnD)
                    Items.Insert(itemTarget.Index, Me._itemDnD)
                Else
                    Items.Remove(Me._itemDnD)
                    Items.Insert(itemTarget.Index + 1, Me._itemDnD)
                End If
                RaiseEvent DataReordered()
            End If
        Finally
            ' Runs on the early Exit Sub too, so a drop outside any row still ends the drag and
            ' clears the marker.
            Me.LineBefore = -1
            Me.LineAfter = -1
            Me.Invalidate()
            Me._itemDnD = Nothing
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    Public Sub MoveItems(ByVal _MoveUp As Boolean)
        Try
            ' The destination is the last index going down and 0 going up; if any selected item
            ' already sits there, nothing moves.
            Dim MoveSelectedToIndex As Integer = Me.Items.Count - 1
            If _MoveUp = True Then
                MoveSelectedToIndex = 0
            End If
            Dim IndexList As New List(Of Integer)

            'Verify that there are items to be moved and populate index list
            For Each SelectedItem As ListViewItem In Me.SelectedItems
                IndexList.Add(SelectedItem.Index)
                'If item is already at its destination then return WITHOUT
                'raising DataReorder event
                If SelectedItem.Index = MoveSelectedToIndex Then
                    Exit Sub
                End If
            Next
            'Reverse index order if moving down
            If _MoveUp = False Then
                ' Moving down starts from the lowest selected row, so selected rows 1 and 2 become
                ' 3 then 2, keeping their order.
                IndexList.Reverse()
            End If
            For Each listindex As Integer In IndexList
                ' Each item is replaced by a clone, which is reselected and scrolled into view; an
                ' empty selection moves nothing but still raises DataReordered.
                Dim MovingItem As ListViewItem = CType(Me.Items(listindex).Clone, ListViewItem)
                Me.Items(listindex).Remove()
                If _MoveUp = True Then
                    Me.Items.Insert(listindex - 1, MovingItem)
                Else
                    Me.Items.Insert(listindex + 1, MovingItem)
                End If
                MovingItem.Selected = True
                MovingItem.EnsureVisible()
            Next
            RaiseEvent DataReordered()
        Catch Ex As Exception
            ' Exceptions are only written to Trace; Finally refocuses the list in every case,
            ' including the early exit.
            Trace.WriteLine("MoveItemsInListView() has thrown an exception: " & Ex.Message)
        Finally
            Me.Focus()
        End Try
    End Sub
End Class
