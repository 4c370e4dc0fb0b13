Imports ObreTro.FunctionLib
Imports garrarel.CLASSES

Partial Class frmMain

    ''' <summary>
    ''' Positions of the new-order alert, as the values of the popup position combo.
    ''' </summary>
    Friend Enum eGuiPopupPosition
        LEFTTOP = 0
        LEFTBOTTOM = 1
        RIGHTTOP = 2
        RIGHTBOTTOM = 3
    End Enum

    ''' <summary>
    ''' Background refresh: reads the list and, on the UI thread, reloads it when an order came or
    ''' changed since the last load; otherwise only the alert check runs again.
    ''' </summary>
    Private Sub UpdateOrderList()
        Try
            Dim orders As List(Of CLASS_OrdersMin) = GetOrdersVisible(Nothing, True)
            Dim current As List(Of CLASS_OrdersMin) = CurrentOrders
            Dim changed As Boolean = current Is Nothing OrElse orders.Count <> current.Count OrElse
                orders.Any(Function(o) o.OmCustStampDate > DateUpdateOrderList OrElse
                               Not current.Any(Function(c) c.OmGuid = o.OmGuid AndAlso c.OmStatus = o.OmStatus AndAlso c.OmStorno = o.OmStorno))

            Invoke(New DelUpdateOrderList(Sub()
                                              If changed Then
                                                  LoadOrderList()
                                              Else
                                                  OrderNotification_Check()
                                              End If
                                          End Sub))
        Catch ex As Exception
            Properties.LogWrite("frmMain - UpdateOrderList", ex.Message, Properties.eLogType.ERROR)
        End Try
    End Sub

    ''' <summary>
    ''' Special mode FLUSHDNS: empties the DNS cache of the system.
    ''' </summary>
    Private Sub FlushDns()
        Try
            FunctionsEx.ProcessStart("ipconfig", 60000, False, "/flushdns", ProcessWindowStyle.Hidden, True)
        Catch ex As Exception
            Properties.LogWrite("frmMain - FlushDns", ex.Message, Properties.eLogType.ERROR)
        End Try
    End Sub

    ''' <summary>
    ''' The last alert time of each open order, kept in the order-notification file.
    ''' </summary>
    Private Function NotificationsRead() As List(Of CLASS_LocalNotifications)
        Try
            If IO.File.Exists(GetFilePathOrderNotifications) Then
                Return SerializationEx.XmlStringToObject(New List(Of CLASS_LocalNotifications), IO.File.ReadAllText(GetFilePathOrderNotifications))
            End If
        Catch ex As Exception
            Properties.LogWrite("frmMain - NotificationsRead", ex.Message, Properties.eLogType.ERROR)
        End Try
        Return New List(Of CLASS_LocalNotifications)
    End Function

    Private Sub NotificationsSave(_Notifications As List(Of CLASS_LocalNotifications))
        IO.File.WriteAllText(GetFilePathOrderNotifications, SerializationEx.ObjectToXmlString(_Notifications))
    End Sub

    Private Sub NotificationsDelete()
        If IO.File.Exists(GetFilePathOrderNotifications) Then IO.File.Delete(GetFilePathOrderNotifications)
    End Sub

End Class
