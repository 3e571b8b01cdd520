Imports System.IO
Imports System.Security.Cryptography

''' <summary>
''' Makes the symmetric transform of an EncryptionAlgorithm for a key and the IV set before
''' (CBC, PKCS7 padding, the provider defaults), for decrypting.
''' </summary>
Friend Class DecryptTransformer
    Private ReadOnly algorithmId As EncryptionAlgorithm
    Public Property IV As Byte()

    Public Sub New(ByVal algId As EncryptionAlgorithm)
        algorithmId = algId
    End Sub

    Friend Shared Function CreateAlgorithm(ByVal algId As EncryptionAlgorithm) As SymmetricAlgorithm
        Select Case algId
            Case EncryptionAlgorithm.Des : Return New DESCryptoServiceProvider()
            Case EncryptionAlgorithm.Rc2 : Return New RC2CryptoServiceProvider()
            Case EncryptionAlgorithm.Rijndael : Return New RijndaelManaged()
            Case EncryptionAlgorithm.TripleDes : Return New TripleDESCryptoServiceProvider()
            Case Else : Throw New CryptographicException("Алгоритм шифрования " & CInt(algId) & " не поддерживается")
        End Select
    End Function

    Public Function GetCryptoServiceProvider(ByVal bytesKey As Byte()) As ICryptoTransform
        Dim alg = CreateAlgorithm(algorithmId)
        alg.Mode = CipherMode.CBC
        alg.Key = bytesKey
        alg.IV = IV
        Return alg.CreateDecryptor()
    End Function
End Class

''' <summary>
''' Encrypts bytes with an EncryptionAlgorithm, a key and the IV set before; the counterpart of
''' Decryptor.
''' </summary>
Friend Class Encryptor
    Private ReadOnly algorithmId As EncryptionAlgorithm
    Public Property IV As Byte()

    Public Sub New(ByVal algId As EncryptionAlgorithm)
        algorithmId = algId
    End Sub

    Public Function Encrypt(ByVal bytesData() As Byte, ByVal bytesKey() As Byte) As Byte()
        Using alg = DecryptTransformer.CreateAlgorithm(algorithmId)
            alg.Mode = CipherMode.CBC
            alg.Key = bytesKey
            alg.IV = IV
            Using ms As New MemoryStream()
                Using cs As New CryptoStream(ms, alg.CreateEncryptor(), CryptoStreamMode.Write)
                    cs.Write(bytesData, 0, bytesData.Length)
                    cs.FlushFinalBlock()
                End Using
                Return ms.ToArray()
            End Using
        End Using
    End Function
End Class

''' <summary>
''' DPAPI: seals data to this machine (or this user) with optional entropy, through ProtectedData.
''' Under Mono the keys live in Mono's own key store.
''' </summary>
Friend Class DataProtector
    Public Enum StoreKind
        USE_MACHINE_STORE = 1
        USE_USER_STORE = 2
    End Enum

    Private ReadOnly scope As DataProtectionScope

    Public Sub New(ByVal store As StoreKind)
        scope = If(store = StoreKind.USE_MACHINE_STORE, DataProtectionScope.LocalMachine, DataProtectionScope.CurrentUser)
    End Sub

    Public Function Encrypt(ByVal plainText As Byte(), ByVal optionalEntropy As Byte()) As Byte()
        Return ProtectedData.Protect(plainText, optionalEntropy, scope)
    End Function

    Public Function Decrypt(ByVal cipherText As Byte(), ByVal optionalEntropy As Byte()) As Byte()
        Return ProtectedData.Unprotect(cipherText, optionalEntropy, scope)
    End Function
End Class
