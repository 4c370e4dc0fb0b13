Imports System.Security.Cryptography

''' <summary>
''' The tests check FunctionLib's string encryption, Windows data protection and mail helpers only
''' through their results; the last test needs python3 on the path.
''' </summary>
Public Class CryptoMailTests

    <Fact>
    Public Sub EncryptDecryptAndWrongPassword()
        ' The umlauts check that non-ASCII text survives the trip to bytes and back; the cipher
        ' text must also differ from the plain text.
        Dim secret As String = Cryptography.EncryptString("Bestellung 42 für Käthe", "passwort")
        Assert.NotEqual("Bestellung 42 für Käthe", secret)
        Assert.Equal("Bestellung 42 für Käthe", Cryptography.DecryptString(secret, "passwort"))
        ' When an explicit salt is used, the same salt has to be passed to both calls.
        Dim salt As Byte() = {1, 2, 3, 4, 5, 6, 7, 8}
        Assert.Equal("x", Cryptography.DecryptString(Cryptography.EncryptString("x", "pw", salt), "pw", salt))
        ' A wrong password, another salt or text that is no Base64 give an empty string.
        Assert.Equal("", Cryptography.DecryptString(secret, "Passwort"))
        ' secret was made with the default salt, so passing this salt counts as a different salt.
        Assert.Equal("", Cryptography.DecryptString(secret, "passwort", salt))
        Assert.Equal("", Cryptography.DecryptString("kein base64!", "passwort"))
    End Sub

    <Fact>
    Public Sub DataProtectionRoundTripAndWrongKey()
        ' Both scopes are tried, and the second argument is extra entropy. Unlike DecryptString, a
        ' wrong entropy must throw CryptographicException rather than return an empty string, and
        ' Assert.Throws accepts only that exact type.
        For Each scope As DataProtectionScope In {DataProtectionScope.CurrentUser, DataProtectionScope.LocalMachine}
            Dim p As String = Cryptography.DataProtectionProtect("Kennwort", "zusatz", scope)
            Assert.Equal("Kennwort", Cryptography.DataProtectionUnprotect(p, "zusatz", scope))
            Assert.Throws(Of CryptographicException)(Sub() Cryptography.DataProtectionUnprotect(p, "anders", scope))
        Next
        ' The one-argument overloads, with no entropy or scope, must still round-trip.
        Assert.Equal("ohne", Cryptography.DataProtectionUnprotect(Cryptography.DataProtectionProtect("ohne")))
        ' Assert.Throws demands the exact type, so whitespace-only input must raise a plain
        ' Exception and not a subclass such as ArgumentException.
        Assert.Throws(Of Exception)(Sub() Cryptography.DataProtectionProtect(" "))
    End Sub

    <Fact>
    Public Sub EmailAddressesAreCheckedBeforeSending()
        Assert.True(EMailEx.IsEmailValid("info@pizzeria-roma.at"))
        Assert.True(EMailEx.IsEmailValid("max.muster@mail.example.com"))
        ' A non-ASCII local part, a domain without a dot, a space and blank input are each
        ' refused.
        Assert.False(EMailEx.IsEmailValid("müller@pizzeria.at"))
        Assert.False(EMailEx.IsEmailValid("info@pizzeria"))
        Assert.False(EMailEx.IsEmailValid("info pizzeria@roma.at"))
        Assert.False(EMailEx.IsEmailValid(" "))
        ' A name typed without an address is refused at once.
        Dim watch As Stopwatch = Stopwatch.StartNew
        Assert.False(EMailEx.IsEmailValid("pizzeriaromawienhauptplatz"))
        Assert.InRange(watch.ElapsedMilliseconds, 0, 1000)
        ' No server listens on port 1: the bad recipient throws before any connection.
        Dim ex As Exception = Assert.Throws(Of Exception)(Sub() EMailEx.SendEMail("127.0.0.1", "", "", "info@pizzeria-roma.at", _To:="kunde@example.com", _CC:="kunde@", _Port:=1, _SSL:=False))
        Assert.Contains("Empfänger CC: 'kunde@'", ex.Message)
    End Sub

    <Fact>
    Public Sub SendEMailToLocalSmtpServer()
        ' Port 0 lets the system pick a free port; the listener is stopped at once so the SMTP
        ' server started next can bind that port.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        ' smtpd's DebuggingServer prints every message it receives to standard output; -u keeps
        ' that output unbuffered, -n skips setuid, and -W ignore silences warnings.
        Dim psi As New ProcessStartInfo("python3", "-u -W ignore -m smtpd -n -c DebuggingServer 127.0.0.1:" & port) With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Dim server As Process = Process.Start(psi)
        Try
            Dim sw As Stopwatch = Stopwatch.StartNew
            ' This polls every 100 ms until the server accepts a connection. After 10 seconds the
            ' When filter turns false, so the connect error escapes and fails the test.
            Do
                Try
                    Using c As New Net.Sockets.TcpClient("127.0.0.1", port)
                    End Using
                    Exit Do
                Catch When sw.ElapsedMilliseconds < 10000
                    Threading.Thread.Sleep(100)
                End Try
            Loop
            ' Both _To and _ToMulti are set, and the assertion on the To header expects the
            ' _ToMulti address first.
            EMailEx.SendEMail("127.0.0.1", "shop", "geheim", "info@pizzeria-roma.at", "Pizzeria Roma", _To:="kunde@example.com",
                              _ToMulti:=New List(Of String) From {"chef@pizzeria-roma.at"}, _Subject:="Bestellung 42",
                              _Message:="<b>Danke</b>", _File:=Attached("rechnung.txt", "Rechnung 42"),
                              _FilesMulti:=New List(Of String) From {Attached("agb.txt", "AGB")}, _Port:=port, _SSL:=False, _TimeOut:=10000)
        Finally
            ' Kill runs even if sending throws, so no server is left running; the output is read
            ' only after that, when the stream comes to its end.
            server.Kill()
        End Try
        Dim output As String = server.StandardOutput.ReadToEnd
        Assert.Contains("Subject: Bestellung 42", output)
        Assert.Contains("To: chef@pizzeria-roma.at, kunde@example.com", output)
        Assert.Contains("From: ""Pizzeria Roma"" <info@pizzeria-roma.at>", output)
        Assert.Contains("text/html", output)
        Assert.Contains("<b>Danke</b>", output)
        For Each attachment As String In {"rechnung.txt", "agb.txt"}
            ' The output is lower-cased so the match does not depend on how the header name is
            ' cased.
            Assert.Contains("content-disposition: attachment; filename=" & attachment, output.ToLower)
        Next
        ' The attachment body is expected as Base64 of its UTF-8 bytes.
        Assert.Contains(Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("Rechnung 42")), output)
    End Sub

    Private Shared Function Attached(name As String, content As String) As String
        ' Each file gets its own fresh folder under the temp path, so its name stays exactly
        ' rechnung.txt or agb.txt, as the filename assertions require.
        Dim attachedFile As String = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString("N"))).FullName, name)
        IO.File.WriteAllText(attachedFile, content)
        Return attachedFile
    End Function

End Class
