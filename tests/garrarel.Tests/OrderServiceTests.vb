Imports System.Web.Services.Protocols
Imports ObreTro.FunctionLib.Cryptography
Imports garrarel.CLASSES
Imports garrarel.WSvcOrderClient

''' <summary>
''' The order client's proxy against the order service stand-in (stubs/OrderService, started by
''' build-and-test.sh), whose seed user is restaurant / Test#2024.
''' </summary>
Public Class OrderServiceTests

    ''' <summary>
    ''' Pwd is used both to encrypt the key sent with every service call in this class and to
    ''' decrypt the order XML the service returns, so Key and Orders rest on the same value.
    ''' </summary>
    Private Const Pwd As String = Properties.constOrderClientPassword
    Private ReadOnly Key As String = EncryptString(Properties.constOrderClientKey, Pwd)
    Private ReadOnly WSvc As New WSvcOrderClient.WSvcOrderClient

    ''' <summary>
    ''' Fails the test unless the seed user gets LOGGED_IN; the service fills loginGuid, and the
    ''' caller passes that guid as the session in later calls.
    ''' </summary>
    Private Function LogIn() As String
        Dim loginGuid As String = Nothing
        Assert.Equal(eLogin.LOGGED_IN, WSvc.LogIn(Key, "restaurant", "Test#2024", loginGuid, False))
        Return loginGuid
    End Function

    ''' <summary>
    ''' The service answers with an encrypted XML string that is decrypted with Pwd and deserialized
    ''' into CLASS_OrdersMin items; Nothing as _OrderGuid asks for all visible orders, while a guid
    ''' narrows the answer to that order, as the later Single relies on.
    ''' </summary>
    Private Function Orders(_LoginGuid As String, _OrderGuid As String) As List(Of CLASS_OrdersMin)
        Return SerializationEx.XmlStringToObject(New List(Of CLASS_OrdersMin), DecryptString(WSvc.GetOrdersVisible(Key, _LoginGuid, _OrderGuid, False), Pwd))
    End Function

    <Fact>
    Public Sub LogIn_ListOrders_ConfirmOpenOrder()
        ' An order counts as open only if its status text equals OPEN and neither OmStorno nor
        ' OmMaName is set.
        Dim open = Function(o As CLASS_OrdersMin) o.OmStatus = eOrderStatus.OPEN.ToString AndAlso Not o.OmStorno AndAlso Not o.OmMaName
        Dim loginGuid = LogIn()
        ' The client's tests confirm and reject the seed's few open orders too.
        If Not Orders(loginGuid, Nothing).Any(open) Then
            ClientTestBase.RestartService()
            ' After the restart the test logs in again instead of reusing the earlier guid.
            loginGuid = LogIn()
        End If
        Dim order = Orders(loginGuid, Nothing).First(open)
        ' The next full hour today, e.g. 15:00 when run at 14:37; at 23:xx AddHours(24) gives
        ' midnight of the next day.
        Dim timeRestaurant = Date.Today.AddHours(Date.Now.Hour + 1)
        Dim errorMessage As String = Nothing

        ' errorMessage is the assertion message, so a failed confirm reports the service's reason.
        Assert.True(WSvc.SetOrdersStatus(Key, loginGuid, order.OmGuid, eOrderStatus.CONFIRMED.ToString, timeRestaurant, String.Empty, String.Empty, "Danke", errorMessage), errorMessage)

        Dim confirmed = Orders(loginGuid, order.OmGuid).Single
        Assert.Equal(eOrderStatus.CONFIRMED.ToString, confirmed.OmStatus)
        Assert.Equal(timeRestaurant, confirmed.OmTimeRestaurant)
    End Sub

    <Fact>
    Public Sub WrongCredentials_UnknownGuidOrKey_AreRefused()
        Dim loginGuid As String = Nothing
        Assert.Equal(eLogin.FALSE, WSvc.LogIn(Key, "restaurant", "falsch", loginGuid, False))
        Dim unknown = EncryptString(Guid.NewGuid.ToString, Pwd)
        ' With True and empty credentials, LogIn is asked about the passed guid, which no session
        ' holds, instead of a user and password.
        Assert.Equal(eLogin.FALSE, WSvc.LogIn(Key, String.Empty, String.Empty, unknown, True))
        Assert.Throws(Of SoapException)(Function() WSvc.GetOrdersVisible(Key, unknown, Nothing, True))
        Dim errorMessage As String = Nothing
        ' SetOrdersStatus reports failure through its result and errorMessage rather than by
        ' throwing.
        Assert.False(WSvc.SetOrdersStatus(Key, unknown, Guid.NewGuid.ToString, eOrderStatus.CONFIRMED.ToString, Date.Now, String.Empty, String.Empty, String.Empty, errorMessage))
        Assert.NotEmpty(errorMessage)

        loginGuid = LogIn()
        ' A key encrypted from other plain text is refused even with a valid session guid.
        Assert.Throws(Of SoapException)(Function() WSvc.GetOrdersVisible(EncryptString("falsch", Pwd), loginGuid, Nothing, True))
        Assert.Equal(eLogin.LOGGED_IN, WSvc.LogIn(Key, String.Empty, String.Empty, loginGuid, True))
        WSvc.LogOut(Key, loginGuid)
        ' After LogOut the same guid no longer counts as logged in.
        Assert.Equal(eLogin.FALSE, WSvc.LogIn(Key, String.Empty, String.Empty, loginGuid, True))
    End Sub

End Class
