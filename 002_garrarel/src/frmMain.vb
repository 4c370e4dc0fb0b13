' Designer-managed half of the main window: it holds the settings controls (mute days, special
' mode, restart interval, auto-confirm, hide reject), the auto-confirm timer, and form-level state
' for sounds, desktop alerts and the current order list.
Imports garrarel.CLASSES

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
    Inherits DevComponents.DotNetBar.Metro.MetroAppForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' The container is freed only on an explicit Dispose, not during finalization, and is
            ' skipped when no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents textSettingsMuteDays As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnSettingsMuteDays As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnOpenTimes As DevComponents.DotNetBar.Controls.SideNavItem
    Friend WithEvents Separator8 As DevComponents.DotNetBar.Separator
    Friend WithEvents Separator9 As DevComponents.DotNetBar.Separator
    Friend WithEvents btnSettingsSpecialMode As DevComponents.DotNetBar.ButtonX
    Friend WithEvents textSettingsSpecialMode As DevComponents.DotNetBar.Controls.TextBoxX
    ''' <summary>
    ''' A NumericUpDown keeps the restart interval within the control's Minimum and Maximum.
    ''' </summary>
    Friend WithEvents textSettingsIntervallRestart As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents chkSettingsAutoConfirm As DevComponents.DotNetBar.Controls.CheckBoxX
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can touch these controls
    ''' directly.
    ''' </summary>
    Friend WithEvents TimerAutoConfirm As System.Windows.Forms.Timer
    Friend WithEvents chkSettingsHideReject As DevComponents.DotNetBar.Controls.CheckBoxX

#Region "PROPERTEIS"
    ''' <summary>
    ''' Fields declared with Dim in a class are Private, and Booleans start as False.
    ''' </summary>
    Dim CustTimeChanged As Boolean
    Dim CustCheckOpenOnClosing As Boolean

    Dim clAudioTest As System.Media.SoundPlayer
    Dim clAudioNotify As System.Media.SoundPlayer
    Dim clAlert As DevComponents.DotNetBar.Controls.DesktopAlertWindow
    Dim IsNotificationActive As Boolean

    ''' <summary>
    ''' This starts at Date's default value until it is assigned.
    ''' </summary>
    Dim DateUpdateOrderList As Date

    ''' <summary>
    ''' This stays Nothing until a list is assigned.
    ''' </summary>
    Dim CurrentOrders As List(Of CLASS_OrdersMin)

#End Region

End Class
