Imports System.Security.Cryptography
Imports System.IO
Imports System.Text

Namespace Encryption
''' <summary>
''' Shared-only helper whose private constructor blocks instantiation; Encrypt and Decrypt derive
''' the 3DES key and IV from the Key string in the same way, so a ciphertext can be reversed only
''' with the identical Key.
''' </summary>
Public NotInheritable Class TripleDESEncryption
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Encrypts string 3DES
    ''' </summary>
    ''' <param name="Input">string value to encrypt.</param>
    ''' <param name="Key">Key to use.</param>
    ''' <returns>Encrypted string</returns>
    ''' <exception cref="System.ArgumentNullException">The input/key string can not be empty.</exception>
    Public Shared Function Encrypt(ByVal Input As String, ByVal Key As String) As String
        ' Null and empty values are both rejected before any key material is built.
        If String.IsNullOrEmpty(Input) OrElse String.IsNullOrEmpty(Key) Then
            Throw New ArgumentNullException("The input/key string can not be empty.")
        End If

        Try
            Dim ascii As New ASCIIEncoding()
            ' ASCII gives one byte per character, so the character count of Key is the byte count
            ' used below.
            Dim Key_() As Byte = ascii.GetBytes(Key)
            Dim _3DESKey(23) As Byte
            Dim _3DESVector(7) As Byte

            ' Key must yield at least 24 bytes or Key_(i) throws IndexOutOfRangeException; bytes
            ' past index 23 are ignored, so a 30-character key behaves like its first 24
            ' characters.
            For i As Integer = 0 To 23
                _3DESKey(i) = Key_(i)
            Next

            ' The IV is bytes 8 through 15 of the same key bytes; for the key
            ' "ABCDEFGHIJKLMNOPQRSTUVWX" the IV is "IJKLMNOP".
            For i As Integer = 0 To 7
                _3DESVector(i) = Key_(i + 8)
            Next
            Dim tripleDES() As Byte = Nothing

            Dim tripleDESCryptoService As New TripleDESCryptoServiceProvider()

            Using memStream As New MemoryStream()
                Using cryptoStream As New CryptoStream(memStream, tripleDESCryptoService.CreateEncryptor(_3DESKey, _3DESVector), CryptoStreamMode.Write)
                    Using writer As New StreamWriter(cryptoStream)
                        writer.Write(Input)
                        ' The writer's buffered characters must reach the crypto stream before
                        ' FlushFinalBlock pads and writes the last block, or the tail of Input
                        ' would be left out of the ciphertext.
                        writer.Flush()
                        cryptoStream.FlushFinalBlock()
                        writer.Flush()
                        ' The bytes are copied while the streams are still open, after the final
                        ' block has been written to memStream.
                        tripleDES = memStream.ToArray()
                    End Using
                End Using
            End Using

            tripleDESCryptoService.Clear()

            ' Convert the encrypted stream to a printable string
            Return Convert.ToBase64String(tripleDES, 0, tripleDES.Length)
        Catch
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Decrypts string 3DES.
    ''' </summary>
    ''' <param name="Input">string value to decrypt.</param>
    ''' <param name="Key">Key to use.</param>
    ''' <returns>Decrypted string</returns>
    ''' <exception cref="System.ArgumentNullException">The input/key string can not be empty.</exception>
    Public Shared Function Decrypt(ByVal Input As String, ByVal Key As String) As String
        If String.IsNullOrEmpty(Input) OrElse String.IsNullOrEmpty(Key) Then
            Throw New ArgumentNullException("The input/key string can not be empty.")
        End If

        Try
            Dim ascii As New ASCIIEncoding()
            Dim Key_() As Byte = ascii.GetBytes(Key)
            Dim _3DESKey(23) As Byte
            Dim _3DESVector(7) As Byte

            ' This derivation has to stay identical to Encrypt's, or the decryptor gets a
            ' different key or IV.
            For i As Integer = 0 To 23
                _3DESKey(i) = Key_(i)
            Next

            For i As Integer = 0 To 7
                _3DESVector(i) = Key_(i + 8)
            Next

            Dim DecryptedString As String = ""

            Dim tripleDESCryptoServiceProvider As New TripleDESCryptoServiceProvider()

            ' FromBase64String throws FormatException for text that is not Base64; a wrong key
            ' usually surfaces as a CryptographicException while the reader pulls the padded final
            ' block.
            Using memoryStream As New MemoryStream(Convert.FromBase64String(Input))
                Using cryptoStream As New CryptoStream(memoryStream, tripleDESCryptoServiceProvider.CreateDecryptor(_3DESKey, _3DESVector), CryptoStreamMode.Read)
                    ' The reader decodes the plaintext bytes that Encrypt's StreamWriter produced
                    ' from Input.
                    Using reader As New StreamReader(cryptoStream)
                        DecryptedString = reader.ReadToEnd()
                    End Using
                End Using
            End Using

            tripleDESCryptoServiceProvider.Clear()

            Return DecryptedString


        Catch
            Throw
        End Try
    End Function

End Class
End Namespace
