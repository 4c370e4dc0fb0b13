' Sizes and positions a form relative to a parent form, or to the primary screen when there is no
' parent. FitSizeToParentForm first shrinks the form to the parent's size minus margins and then
' hands it to CenterForm, which sets Left and Top again. Any exception in either method is caught
' and discarded.
Imports Microsoft.VisualBasic
Imports System.Windows.Forms

Public Class FormsEx
    Public Shared Sub FitSizeToParentForm(ByVal _Form As Form, ByVal _ParentForm As Form, Optional _AddToTop As Integer = 0, Optional ByVal _Top As Boolean = True, Optional ByVal _Left As Boolean = True, Optional ByVal _AddToBottom As Integer = 0)

        Try

            If _Left = True Then
                _Form.Left = 0
                ' Example: a parent 1000 wide gives a width of 950, and centering then puts Left
                ' at (1000 - 950) / 2 = 25.
                _Form.Width = _ParentForm.Width - 50
            End If
            If _Top = True Then
                _Form.Top = _ParentForm.Top + _AddToTop + 2
                ' Example: a parent 800 high with _AddToTop 20 and _AddToBottom 10 gives 720, and
                ' centering then puts Top at (800 - 720) / 2 = 40.
                _Form.Height = _ParentForm.Height - 50 - _AddToTop - _AddToBottom
            End If

            ' CenterForm is called with both flags at True, so it replaces the Left and Top set
            ' above.
            CenterForm(_Form, _ParentForm)

        Catch ex As Exception

        End Try

    End Sub


    Public Shared Sub CenterForm(ByVal _Form As Form, ByVal _ParentForm As Form, Optional ByVal _Top As Boolean = True, Optional ByVal _Left As Boolean = True)

        Try
            If _ParentForm Is Nothing Then
                ' CInt rounds halves to even, so a gap of 101 gives 50, not 51.
                If _Left = True Then _Form.Left = CInt((System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - _Form.Width) / 2)
                If _Top = True Then _Form.Top = CInt((System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - _Form.Height) / 2)
            Else
                ' Only the parent's size is used and not its position, so the result is an offset
                ' inside the parent.
                If _Left = True Then _Form.Left = CInt((_ParentForm.Width - _Form.Width) / 2)
                If _Top = True Then _Form.Top = CInt((_ParentForm.Height - _Form.Height) / 2)
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
