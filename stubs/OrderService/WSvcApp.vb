' Stand-in for the app service (SOAP, http://tempuri.org/) that selrolor asks whether the server is up.
<WebService(Namespace:="http://tempuri.org/")>
Public Class WSvcApp
    Inherits WebService

    <WebMethod>
    Public Function IsAppActive() As Boolean
        Return True
    End Function

End Class
