Imports System.Net.Mail

Public Class EMailEx
    Public Enum eMessageBody
        HTML
        TEXT

    End Enum


    Public Shared Function IsEmailValid(ByVal _EMail As String) As Boolean

        Dim strRegexEMail As String

        If String.IsNullOrWhiteSpace(_EMail) Then
            Return False
        End If
        ' Only the lowercase umlauts are searched, but ToLower runs first, so "Ä", "Ö" and "Ü" are
        ' caught as well. In .NET, \w also matches Unicode letters, so without this check an
        ' umlaut inside the local part would pass the regex.
        If _EMail.ToLower.Contains("ä") OrElse _EMail.ToLower.Contains("ö") OrElse _EMail.ToLower.Contains("ü") Then
            Return False
        End If

        strRegexEMail = "^([0-9a-zA-Z]([-\.\w]*[0-9a-zA-Z])?@" & _
    "([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9})$"

        ' IgnoreCase changes nothing here, because every letter class already lists both cases.
        If Text.RegularExpressions.Regex.IsMatch(_EMail, strRegexEMail, Text.RegularExpressions.RegexOptions.IgnoreCase) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Every given address is checked first, and the first invalid one throws before any message is
    ''' sent. Blank single recipients are skipped rather than rejected. With EnableSsl, SmtpClient
    ''' upgrades the connection with STARTTLS, which suits the default port 587.
    ''' </summary>
    Public Shared Sub SendEMail(ByVal _Host As String, ByVal _User As String, ByVal _Password As String, ByVal _From As String, Optional _FromName As String = Nothing, _
                                Optional ByVal _To As String = Nothing, Optional ByVal _ToMulti As List(Of String) = Nothing, Optional ByVal _CC As String = Nothing, Optional ByVal _BCC As String = Nothing, _
                                Optional ByVal _BCCMulti As List(Of String) = Nothing, Optional ByVal _Subject As String = Nothing, Optional ByVal _Message As String = Nothing, _
                                Optional ByVal _File As String = Nothing, Optional ByVal _FilesMulti As List(Of String) = Nothing, Optional ByVal _MessageBody As eMessageBody = eMessageBody.HTML, Optional ByVal _MailPriority As System.Net.Mail.MailPriority = Net.Mail.MailPriority.Normal, Optional ByVal _TimeOut As Integer = 30000, _
                                Optional ByVal _Port As Integer = 587, Optional ByVal _SSL As Boolean = True, Optional ByVal _ReplyAddress As String = Nothing)

        Dim LOC_MailMsg As System.Net.Mail.MailMessage
        Dim LOC_Client As SmtpClient
        Dim LOC_To As String
        Dim LOC_BCC As String
        Dim LOC_File As String

        ' Sets the protocol for every connection in the process, not just this send, and limits it
        ' to TLS 1.2.
        System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12

        ' The message is created before any check, so each validation failure below throws with
        ' this object already built.
        LOC_MailMsg = New System.Net.Mail.MailMessage

        ' _From is required. Nothing or a blank sender fails IsEmailValid and throws.
        If IsEmailValid(_From) = False Then
            Throw New System.Exception("Mailadresse (Absender: '" & _From & "') ist leider nicht korrekt")
        End If

        ' The single-address parameters are only checked at this point. They are added to the
        ' message later, after the list recipients.
        If (String.IsNullOrWhiteSpace(_To) = False) AndAlso (IsEmailValid(_To) = False) Then
            Throw New System.Exception("Mailadresse (Empfänger: '" & _To & "') ist leider nicht korrekt")
        End If

        If (String.IsNullOrWhiteSpace(_CC) = False) AndAlso (IsEmailValid(_CC) = False) Then
            Throw New System.Exception("Mailadresse (Empfänger CC: '" & _CC & "') ist leider nicht korrekt")
        End If

        If (String.IsNullOrWhiteSpace(_BCC) = False) AndAlso (IsEmailValid(_BCC) = False) Then
            Throw New System.Exception("Mailadresse (Empfänger BCC: '" & _BCC & "') ist leider nicht korrekt")
        End If

        ' Nothing and an empty list are both skipped.
        If ((_ToMulti Is Nothing) = False) AndAlso (_ToMulti.Count > 0) Then
            ' Each list entry is checked and added in the same pass. A Nothing or blank entry
            ' fails IsEmailValid and throws.
            For Each LOC_To In _ToMulti
                If IsEmailValid(LOC_To) = False Then
                    Throw New System.Exception("Mailadresse (Empfänger: '" & LOC_To & "') ist leider nicht korrekt")
                Else
                    LOC_MailMsg.[To].Add(LOC_To)
                End If
            Next
        End If

        If ((_BCCMulti Is Nothing) = False) AndAlso (_BCCMulti.Count > 0) Then
            For Each LOC_BCC In _BCCMulti
                If IsEmailValid(LOC_BCC) = False Then
                    Throw New System.Exception("Mailadresse (Empfänger BCC: '" & LOC_BCC & "') ist leider nicht korrekt")
                Else
                    LOC_MailMsg.Bcc.Add(LOC_BCC)
                End If
            Next
        End If

        ' _FromName may be Nothing, in which case the address is used without a display name.
        LOC_MailMsg.From = New System.Net.Mail.MailAddress(_From, _FromName)

        ' The reply address does not go through IsEmailValid. Its format is checked only by
        ' ReplyToList.Add, which throws FormatException on an unparsable address instead of the
        ' German messages above.
        If (String.IsNullOrWhiteSpace(_ReplyAddress) = False) Then
            LOC_MailMsg.ReplyToList.Add(_ReplyAddress)
        End If

        ' _To is added after the _ToMulti entries, so it appears last in the To list. _BCC comes
        ' after _BCCMulti in the same way.
        If (String.IsNullOrWhiteSpace(_To) = False) Then
            LOC_MailMsg.[To].Add(_To)
        End If
        If (String.IsNullOrWhiteSpace(_CC) = False) Then
            LOC_MailMsg.CC.Add(_CC)
        End If
        If (String.IsNullOrWhiteSpace(_BCC) = False) Then
            LOC_MailMsg.Bcc.Add(_BCC)
        End If

        ' Attachment(path) opens the file here, so a missing or locked file throws before any SMTP
        ' connection is made.
        If (String.IsNullOrWhiteSpace(_File) = False) Then
            LOC_MailMsg.Attachments.Add(New Attachment(_File))
        End If

        If ((_FilesMulti Is Nothing) = False) AndAlso (_FilesMulti.Count > 0) Then
            For Each LOC_File In _FilesMulti
                LOC_MailMsg.Attachments.Add(New Attachment(LOC_File))
            Next
        End If

        ' Subject and Body take the values as given, including Nothing when the caller omits them.
        LOC_MailMsg.Priority = _MailPriority
        LOC_MailMsg.Subject = _Subject
        LOC_MailMsg.Body = _Message

        ' TEXT leaves IsBodyHtml at its default False.
        If _MessageBody = eMessageBody.HTML Then
            LOC_MailMsg.IsBodyHtml = True
        End If

        ' Settings come only from the parameters. With the defaults, the client connects on port
        ' 587 with EnableSsl True and sends these credentials.
        LOC_Client = New SmtpClient
        LOC_Client.Host = _Host
        LOC_Client.Port = _Port
        LOC_Client.EnableSsl = _SSL
        LOC_Client.DeliveryMethod = System.Net.Mail.SmtpDeliveryMethod.Network
        LOC_Client.Credentials = New System.Net.NetworkCredential(_User, _Password)
        ' Milliseconds; the default 30000 is 30 seconds.
        LOC_Client.Timeout = _TimeOut

        ' Finally runs whether Send succeeds or throws. Disposing the message also disposes its
        ' attachments and releases the file handles, and disposing the client closes its
        ' connection.
        Try
            Call LOC_Client.Send(LOC_MailMsg)
        Finally
            Call LOC_MailMsg.Dispose()
            LOC_MailMsg = Nothing
            LOC_Client.Dispose()
        End Try

    End Sub

End Class
