''' <summary>
''' The values the client and the order service share: the client's key and the password of the
''' texts they exchange (Cryptography.EncryptString / DecryptString). The service compiles this
''' file as well.
''' </summary>
Partial Class Properties

    Friend Const constOrderClientKey As String = "ORDERCLIENT-DESKTOP"
    Friend Const constOrderClientPassword As String = "Bestellungen#Desktop#2024"

End Class
