Imports System.IO
Imports ObreTro.FunctionLib.MessagingEx

Public Class FormsTests

    ' Clicks the button labelled answer in the open dialog (Mono's English texts) and records all labels.
    Private Shared Function AnswerDialog(answer As String, Optional found As List(Of String) = Nothing) As Timer
        ' This is a Windows Forms timer, so Tick runs on this thread's message loop. The modal
        ' dialog keeps pumping that loop, which lets the handler find and click the dialog while
        ' ShowQuestion or ShowError is still blocked.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   Dim buttons = f.Controls.OfType(Of Button)().ToList
                                   If buttons.Any(Function(b) b.Text = answer) Then
                                       ' The timer stops before clicking, so each helper answers
                                       ' just one dialog and cannot click a second one on a later
                                       ' tick.
                                       t.Stop()
                                       ' The null-conditional call lets callers leave out the
                                       ' list; then no labels are recorded.
                                       found?.AddRange(buttons.Select(Function(b) b.Text))
                                       buttons.First(Function(b) b.Text = answer).PerformClick()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        ' The caller wraps the returned timer in Using, so it is disposed and stops ticking once
        ' the dialog call returns.
        Return t
    End Function

    <Fact>
    Public Sub FitAndCenterOnParent()
        Using parent As New Form With {.Width = 1000, .Height = 800, .Left = 300, .Top = 200}, f As New Form
            ' The expected size is 50 narrower and 100 lower than the 1000x800 parent. The
            ' location centres it within the parent's size: (1000-950)/2 = 25 and (800-700)/2 =
            ' 50.
            FormsEx.FitSizeToParentForm(f, parent, 30, _AddToBottom:=20)
            Assert.Equal(New Size(950, 700), f.Size)
            ' Only the parent's size counts, not its place.
            Assert.Equal(New Point(25, 50), f.Location)
            f.Width = 600
            parent.Width = 801
            ' X is (801-600)\2 = 100; integer division drops the half. Y stays 50, which also
            ' equals (800-700)\2.
            FormsEx.CenterForm(f, parent, _Top:=False)
            Assert.Equal(New Point(100, 50), f.Location)
            f.Size = New Size(280, 224)
            ' With no parent form, the form is centred on the primary screen's bounds, halving the
            ' leftover width and height.
            FormsEx.CenterForm(f, Nothing)
            Assert.Equal(New Point((Screen.PrimaryScreen.Bounds.Width - 280) \ 2, (Screen.PrimaryScreen.Bounds.Height - 224) \ 2), f.Location)
        End Using
    End Sub

    <Fact>
    Public Sub QuestionOffersCancelOnlyWhenAsked()
        Dim found As New List(Of String)
        ' With _IncCancel the question offers three buttons. The default call offers two, and
        ' neither is Cancel.
        Using AnswerDialog("Cancel", found)
            Assert.Equal(DialogResult.Cancel, MessageBoxEx.ShowQuestion("Bestellung ablehnen?", _IncCancel:=True))
        End Using
        Assert.Equal(3, found.Count)
        found.Clear()
        Using AnswerDialog("No", found)
            Assert.Equal(DialogResult.No, MessageBoxEx.ShowQuestion("Bestellung ablehnen?"))
        End Using
        Assert.Equal(2, found.Count)
        Assert.DoesNotContain("Cancel", found)
        ' The error box only needs to close through its OK button; its result is not checked.
        Using AnswerDialog("OK")
            MessageBoxEx.ShowError(_ex:=New IOException("Datei fehlt"))
        End Using
    End Sub

    <Fact>
    Public Sub FileWriterAndImageBytes()
        Dim file As String = Path.GetTempFileName()
        ' The first call does not append, so it creates or overwrites the file; the second appends
        ' to it.
        FunctionsEx.FileStringWriter(file, "Hallo ", False, Nothing)
        FunctionsEx.FileStringWriter(file, "Wien", True, Nothing)
        ' Without an encoding: UTF-8 without byte-order mark.
        Assert.Equal(Text.Encoding.UTF8.GetBytes("Hallo Wien"), IO.File.ReadAllBytes(file))
        ' With UTF-8 given explicitly, the three-byte mark EF BB BF comes first, then the two
        ' UTF-8 bytes of ä. The earlier text is overwritten.
        FunctionsEx.FileStringWriter(file, "ä", False, Text.Encoding.UTF8)
        Assert.Equal(New Byte() {&HEF, &HBB, &HBF, &HC3, &HA4}, IO.File.ReadAllBytes(file))

        Dim bmp As New Bitmap(8, 4)
        bmp.SetResolution(96, 96)
        bmp.SetPixel(3, 2, Color.Red)
        Dim bytes As Byte() = FunctionsEx.ImageToByteArray(bmp, Imaging.ImageFormat.Png)
        ' A PNG round trip through a byte array still compares equal. A bitmap of another size
        ' compares unequal.
        Assert.True(FunctionsEx.ImageCompare(bmp, FunctionsEx.ByteArrayToImage(bytes)))
        Assert.False(FunctionsEx.ImageCompare(bmp, New Bitmap(8, 2)))
        IO.File.WriteAllBytes(file, bytes)
        Assert.True(FunctionsEx.ImageCompare(bmp, FunctionsEx.GetImageFromFile(file)))
        IO.File.Delete(file)
        ' Once the file is gone, GetImageFromFile returns Nothing instead of throwing.
        Assert.Null(FunctionsEx.GetImageFromFile(file))
    End Sub

    ' Sends the mouse events a user's drag would send.
    Private Class DragList
        Inherits ListViewCustomReorder
        ''' <summary>
        ''' Press, one move and release all use x = 5, inside the first column's 200-pixel width;
        ''' only the y values differ.
        ''' </summary>
        Sub Drag(fromY As Integer, toY As Integer)
            OnMouseDown(New MouseEventArgs(MouseButtons.Left, 1, 5, fromY, 0))
            OnMouseMove(New MouseEventArgs(MouseButtons.Left, 0, 5, toY, 0))
            OnMouseUp(New MouseEventArgs(MouseButtons.Left, 1, 5, toY, 0))
        End Sub
    End Class

    <Fact>
    Public Sub ListViewDragAndMoveItems()
        ' MultiSelect is needed for the MoveItems steps, which move two selected rows at once.
        Using f As New Form, lv As New DragList With {.View = View.Details, .Dock = DockStyle.Fill, .MultiSelect = True}
            lv.Columns.Add("Speise", 200)
            lv.Items.AddRange({New ListViewItem("A"), New ListViewItem("B"), New ListViewItem("C"), New ListViewItem("D")})
            f.Controls.Add(lv)
            ' The list is shown and messages are pumped so that item bounds are laid out before
            ' drag positions are read from them.
            f.Show()
            Application.DoEvents()
            Dim events As Integer = 0
            ' Counts DataReordered, so the test can check that only real moves raise it.
            AddHandler lv.DataReordered, Sub() events += 1
            Dim order = Function() String.Concat(lv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            ' This is the row rectangle of the fourth item, D at this point; later drags reuse it
            ' as a fixed screen area.
            Dim r As Rectangle = lv.Items(3).GetBounds(ItemBoundsPortion.Entire)
            ' Drop A onto the upper half of D: before D.
            lv.Drag(lv.Items(0).Bounds.Top + 2, r.Top + 2)
            Assert.Equal("BCAD", order())
            ' Drop below the last row: after it. Dropping a row on itself changes nothing.
            lv.Drag(lv.Items(0).Bounds.Top + 2, r.Bottom + 50)
            Assert.Equal("CADB", order())
            ' After the second drag the fourth row is B, so this press and release both fall
            ' inside B's own row.
            lv.Drag(r.Top + 2, r.Bottom - 2)
            ' Two events came from the two real moves; the drop of a row on itself raised none.
            Assert.Equal(2, events)
            Assert.Equal(-1, lv.LineBefore)

            ' In CADB the rows at index 1 and 2 are A and D. Moving them up one step gives ADCB.
            lv.Items(1).Selected = True
            lv.Items(2).Selected = True
            lv.MoveItems(True)
            Assert.Equal("ADCB", order())
            ' A selected row already first: nothing moves, no event.
            lv.MoveItems(True)
            Assert.Equal("ADCB", order())
            Assert.Equal(3, events)
            ' Moving A and D down one step from ADCB gives CADB and raises the fourth event.
            lv.MoveItems(False)
            Assert.Equal("CADB", order())
            Assert.Equal(4, events)
        End Using
    End Sub

    <Fact>
    Public Sub TextBoxAutoSizeFollowsFont()
        Using f As New Form, tb As New TextBoxAutoSize
            f.Controls.Add(tb)
            Assert.True(tb.AutoSize)
            Dim h As Integer = tb.Height
            ' Tripling the font size must make the box taller, which shows that AutoSize follows
            ' the font.
            tb.Font = New Font(tb.Font.FontFamily, tb.Font.Size * 3)
            Assert.True(tb.Height > h)
        End Using
    End Sub

End Class
