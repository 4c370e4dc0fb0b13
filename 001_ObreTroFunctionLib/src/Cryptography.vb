Imports System.IO
Imports System.Security.Cryptography

Public Class Cryptography

    Public Shared Function DataProtectionProtect(ByVal _Value As String,
                                                 Optional _AdditionalKey As String = Nothing,
                                                 Optional _Scope As DataProtectionScope = DataProtectionScope.LocalMachine) As String
        If String.IsNullOrWhiteSpace(_Value) Then Throw New Exception("String darf nicht leer sein")
        Dim _Bytes = Text.Encoding.UTF8.GetBytes(_Value)
        Dim _Entropy = If(String.IsNullOrWhiteSpace(_AdditionalKey), Nothing, Text.Encoding.UTF8.GetBytes(_AdditionalKey))
        Dim _Return = Security.Cryptography.ProtectedData.Protect(_Bytes, _Entropy, _Scope)
        Return Convert.ToBase64String(_Return)
    End Function

    Public Shared Function DataProtectionUnprotect(ByVal _Value As String,
                                                   Optional _AdditionalKey As String = Nothing,
                                                   Optional _Scope As DataProtectionScope = DataProtectionScope.LocalMachine) As String
        If String.IsNullOrWhiteSpace(_Value) Then Throw New Exception("String darf nicht leer sein")
        Dim _ProtectedData = Convert.FromBase64String(_Value)
        Dim _Entropy = If(String.IsNullOrWhiteSpace(_AdditionalKey), Nothing, Text.Encoding.UTF8.GetBytes(_AdditionalKey))
        Dim _Return = Security.Cryptography.ProtectedData.Unprotect(_ProtectedData, _Entropy, _Scope)
        Return Text.Encoding.UTF8.GetString(_Return)
    End Function

    Public Shared Function EncryptString(ByVal _StringToEncrypt As String,
                                           ByVal _Password As String,
                                           Optional ByVal _Salt() As Byte = Nothing) As String
        'Create instance of AesManaged class
        Dim _MyAes As New AesManaged
        'Create instance of Rfc2898DeriveBytes class - the encryption key will be a derivative of this instance
        If _Salt Is Nothing Then 'default salt (placeholder)
            _Salt = {CByte(0), CByte(0), CByte(0), CByte(0), CByte(0), CByte(0), CByte(0), CByte(0), CByte(0), CByte(0), CByte(0), CByte(0), CByte(0)}
        End If
        Dim _Key As New Rfc2898DeriveBytes(_Password, _Salt)
        'Assign key and IV to MyAes instance
        _MyAes.Key = _Key.GetBytes(_MyAes.Key.Length)
        _MyAes.IV = _Key.GetBytes(_MyAes.IV.Length)
        Dim _MemStream As New MemoryStream
        'Create Crypto stream
        Dim _CryptoStream As New CryptoStream(_MemStream, _MyAes.CreateEncryptor(), CryptoStreamMode.Write)
        'Get the bytes of the string to encrypt
        Dim _Unencrypted() As Byte
        _Unencrypted = System.Text.Encoding.UTF8.GetBytes(_StringToEncrypt)
        'Write encrypted message to the MemoryStream
        _CryptoStream.Write(_Unencrypted, 0, _Unencrypted.Length)
        _CryptoStream.Close()
        'Convert back to String in order to be returned from function
        Return Convert.ToBase64String(_MemStream.ToArray)
    End Function

    Public Shared Function DecryptString(ByVal _StringToDecrypt As String,
                                          ByVal _Password As String,
                                          Optional ByVal _Salt() As Byte = Nothing) As String
        'Create instance of AesManaged class
        Dim _MyAes As New AesManaged
        'Create instane of Rfc2898DeriveBytes class - the encryption key will be a derivative of this instance
        If _Salt Is Nothing Then 'default salt (placeholder)
            _Salt = {CByte(0), CByte(0), CByte(0), CByte(0), CByte(0), CByte(0), CByte(0), CByte(0), CByte(0), CByte(0), CByte(0), CByte(0), CByte(0)}
        End If
        Dim _Key As New Rfc2898DeriveBytes(_Password, _Salt)
        'Assign key and IV to sAes instance
        _MyAes.Key = _Key.GetBytes(_MyAes.Key.Length)
        _MyAes.IV = _Key.GetBytes(_MyAes.IV.Length)
        Dim _MemStream As New MemoryStream
        'Create Cryto stream
        Dim _CryptoStream As New CryptoStream(_MemStream, _MyAes.CreateDecryptor(), CryptoStreamMode.Write)
        'Get the bytes fo the string to decrypt
        Dim _EncryptedBytes() As Byte
        Dim _DecryptedText As String
        Try
            _EncryptedBytes = Convert.FromBase64String(_StringToDecrypt)
            'Write encyted message to the MemoryStream
            _CryptoStream.Write(_EncryptedBytes, 0, _EncryptedBytes.Length)
            _CryptoStream.Close()
            'Get the decrypted data from the MemoryStream
            _DecryptedText = System.Text.Encoding.UTF8.GetString(_MemStream.ToArray)
        Catch
            _DecryptedText = String.Empty
        End Try
        Return _DecryptedText
    End Function

End Class
