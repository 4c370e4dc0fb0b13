' Stand-in for the DotNetBar Metro forms, the shell (caption bar), the style manager and its colour parameters.
Namespace DotNetBar
    Public Class StyleManager
        Inherits Component

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property ManagerStyle As eStyle
        Public Property MetroColorParameters As Metro.ColorTables.MetroColorGeneratorParameters
    End Class
End Namespace

Namespace DotNetBar.Metro
    Public Class MetroForm
        Inherits Form
    End Class

    Public Class MetroAppForm
        Inherits MetroForm

        Public Property Sizable As Boolean
            Get
                Return FormBorderStyle = FormBorderStyle.Sizable
            End Get
            Set(value As Boolean)
                FormBorderStyle = If(value, FormBorderStyle.Sizable, FormBorderStyle.FixedSingle)
            End Set
        End Property
    End Class

    ' The caption bar at the top of a Metro form: shows the form's text.
    Public Class MetroShell
        Inherits Control

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property SystemText As New ShellSystemText
        Public Property CaptionVisible As Boolean
        Public Property HelpButtonText As String
        Public Property HelpButtonVisible As Boolean
        Public Property SettingsButtonVisible As Boolean
        Public Property KeyTipsFont As Font
        Public Property TabStripFont As Font

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If CaptionVisible AndAlso FindForm() IsNot Nothing Then
                TextRenderer.DrawText(e.Graphics, FindForm().Text, Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End If
        End Sub
    End Class

    Public Class ShellSystemText
        Public Property MaximizeRibbonText As String
        Public Property MinimizeRibbonText As String
        Public Property QatAddItemText As String
        Public Property QatCustomizeMenuLabel As String
        Public Property QatCustomizeText As String
        Public Property QatDialogAddButton As String
        Public Property QatDialogCancelButton As String
        Public Property QatDialogCaption As String
        Public Property QatDialogCategoriesLabel As String
        Public Property QatDialogOkButton As String
        Public Property QatDialogPlacementCheckbox As String
        Public Property QatDialogRemoveButton As String
        Public Property QatPlaceAboveRibbonText As String
        Public Property QatPlaceBelowRibbonText As String
        Public Property QatRemoveItemText As String
    End Class
End Namespace

Namespace DotNetBar.Metro.ColorTables
    Public Class MetroColorGeneratorParameters
        ''' <summary>
        ''' Both colours are discarded, so StyleManager recolours nothing. DotNetBar generates the
        ''' Metro colour scheme from them.
        ''' </summary>
        Public Sub New(canvasColor As Color, baseColor As Color)
        End Sub
    End Class
End Namespace
