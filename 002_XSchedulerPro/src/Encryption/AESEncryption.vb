Imports System
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Namespace Encryption
    ''' <summary>
    ''' The private constructor leaves only the shared methods. Decrypt must get the same password,
    ''' salt, hash name, iteration count, IV and key size that Encrypt used, or it fails or yields
    ''' different text.
    ''' </summary>
    Public NotInheritable Class AESEncryption
        Private Sub New()
        End Sub
        ''' <summary>
        ''' Encrypts a string
        ''' </summary>
        ''' <param name="PlainText">Text to be encrypted</param>
        ''' <param name="Password">Password to encrypt with</param>
        ''' <param name="Salt">Salt to encrypt with</param>
        ''' <param name="HashAlgorithm">Can be either SHA1 or MD5
        ''' </param>
        ''' <param name="PasswordIterations">Number of iterations to do
        ''' </param>
        ''' <param name="InitialVector">Needs to be 16 ASCII characters long
        ''' </param>
        ''' <param name="KeySize">Can be 128, 192, or 256
        ''' </param>
        ''' <returns>An encrypted string
        ''' </returns>
        Public Shared Function Encrypt(PlainText As [String], Password As [String], Optional Salt As [String] = "Kosher", Optional HashAlgorithm As [String] = "SHA1", _
         Optional PasswordIterations As Integer = 2, Optional InitialVector As [String] = "OFRna73m*aze01xY", Optional KeySize As Integer = 256) As [String]
            Try
                ' Null or empty input returns "" without encrypting, and Decrypt maps "" back to
                ' "", so empty values round-trip.
                If [String].IsNullOrEmpty(PlainText) Then
                    Return ""
                End If
                Dim initialVectorBytes As Byte()
                ' The IV is taken as ASCII bytes. RijndaelManaged has a 16-byte block by default,
                ' so CreateEncryptor expects exactly 16 bytes here.
                initialVectorBytes = Encoding.ASCII.GetBytes(InitialVector)

                Dim saltValueBytes As Byte()
                saltValueBytes = Encoding.ASCII.GetBytes(Salt)

                Dim plainTextBytes As Byte()
                plainTextBytes = Encoding.UTF8.GetBytes(PlainText)

                ' The same password, salt, hash and iteration count always derive the same bytes,
                ' which lets Decrypt rebuild the key.
                Dim derivedPassword As New PasswordDeriveBytes(Password, saltValueBytes, HashAlgorithm, PasswordIterations)
                Dim keyBytes As Byte()
                ' The key length in bytes uses integer division, so 256 gives 32 bytes and 128
                ' gives 16.
                keyBytes = derivedPassword.GetBytes(KeySize \ 8)

                Dim symmetricKey As New RijndaelManaged()
                ' CBC chains each block to the previous one, starting from the IV. With the
                ' default PKCS7 padding, output is rounded up to whole 16-byte blocks, so 5
                ' plaintext bytes give 16 cipher bytes and 16 give 32.
                symmetricKey.Mode = CipherMode.CBC

                Dim cipherTextBytes As Byte() = Nothing

                Using encryptor As ICryptoTransform = symmetricKey.CreateEncryptor(keyBytes, initialVectorBytes)
                    Using memoryStream As New MemoryStream()
                        Using cryptoStream As New CryptoStream(memoryStream, encryptor, CryptoStreamMode.Write)
                            cryptoStream.Write(plainTextBytes, 0, plainTextBytes.Length)
                            ' This writes the padded final block. Reading memoryStream before this
                            ' call would miss it.
                            cryptoStream.FlushFinalBlock()
                            ' The buffer is copied before the streams are closed and disposed.
                            cipherTextBytes = memoryStream.ToArray()
                            memoryStream.Close()
                            cryptoStream.Close()
                        End Using
                    End Using
                End Using

                symmetricKey.Clear()
                ' Base64 makes the bytes storable as text, so 16 cipher bytes become 24
                ' characters.
                Return Convert.ToBase64String(cipherTextBytes)
            Catch
                ' The exception is rethrown unchanged, so bad IV or key sizes reach the caller.
                Throw
            End Try
        End Function
        ''' <summary>
        ''' Decrypts a string
        ''' </summary>
        ''' <param name="CipherText">Text to be decrypted</param>
        ''' <param name="Password">Password to decrypt with</param>
        ''' <param name="Salt">Salt to decrypt with</param>
        ''' <param name="HashAlgorithm">Can be either SHA1 or MD5</param>
        ''' <param name="PasswordIterations">Number of iterations to do</param>
        ''' <param name="InitialVector">Needs to be 16 ASCII characters long</param>
        ''' <param name="KeySize">Can be 128, 192, or 256</param>
        ''' <returns>A decrypted string</returns>
        Public Shared Function Decrypt(CipherText As [String], Password As [String], Optional Salt As [String] = "Kosher", Optional HashAlgorithm As [String] = "SHA1", _
         Optional PasswordIterations As Integer = 2, Optional InitialVector As [String] = "OFRna73m*aze01xY", Optional KeySize As Integer = 256) As [String]
            Try
                If [String].IsNullOrEmpty(CipherText) Then
                    Return ""
                End If
                Dim initialVectorBytes As Byte()
                initialVectorBytes = Encoding.ASCII.GetBytes(InitialVector)

                Dim saltValueBytes As Byte()
                saltValueBytes = Encoding.ASCII.GetBytes(Salt)

                Dim cipherTextBytes As Byte()
                ' Input that is not valid Base64 throws FormatException here.
                cipherTextBytes = Convert.FromBase64String(CipherText)

                Dim derivedPassword As New PasswordDeriveBytes(Password, saltValueBytes, HashAlgorithm, PasswordIterations)
                Dim keyBytes As Byte()
                keyBytes = derivedPassword.GetBytes(KeySize \ 8)

                Dim symmetricKey As New RijndaelManaged()
                symmetricKey.Mode = CipherMode.CBC

                ' The buffer is sized to the cipher length, which bounds the plaintext because
                ' padding only adds bytes.
                Dim plainTextBytes As Byte() = New Byte(cipherTextBytes.Length - 1) {}
                Dim decryptedByteCount As Integer = 0

                Using decryptor As ICryptoTransform = symmetricKey.CreateDecryptor(keyBytes, initialVectorBytes)
                    Using memoryStream As New MemoryStream(cipherTextBytes)
                        Using cryptoStream As New CryptoStream(memoryStream, decryptor, CryptoStreamMode.Read)
                            ' The count returned excludes the padding, so only those bytes are
                            ' decoded later. A wrong password usually makes the padding check
                            ' throw CryptographicException.
                            decryptedByteCount = cryptoStream.Read(plainTextBytes, 0, plainTextBytes.Length)
                            memoryStream.Close()
                            cryptoStream.Close()
                        End Using
                    End Using
                End Using

                symmetricKey.Clear()
                ' Decodes as UTF-8 to match the encoding used in Encrypt.
                Return Encoding.UTF8.GetString(plainTextBytes, 0, decryptedByteCount)
            Catch
                Throw
            End Try
        End Function
    End Class
End Namespace
