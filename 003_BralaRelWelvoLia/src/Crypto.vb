Imports System.Security.Cryptography

Public Class Crypto

    Public Shared Function EncryptString128Bit(ByVal vstrTextToBeEncrypted As String, ByVal vstrEncryptionKey As String) As String

        Dim bytValue() As Byte
        Dim bytEncrypted() As Byte
        Dim bytEncryptionKey() As Byte
        Dim InitVector() As Byte = {121, 241, 10, 1, 132, 74, 11, 39, 255, 91, 45, 78, 14, 211, 22, 62}
        Dim intLength As Integer
        Dim intRemaining As Integer
        Dim objMemoryStream As New System.IO.MemoryStream
        Dim objCryptoStream As CryptoStream
        Dim objRijndaelManaged As RijndaelManaged

        '** Remove any Null characters.
        vstrTextToBeEncrypted = StripNullCharacters(vstrTextToBeEncrypted)

        '** Value must be within ASCII range (i.e., no DBCS chars).
        bytValue = System.Text.Encoding.ASCII.GetBytes(vstrTextToBeEncrypted.ToCharArray)

        intLength = Len(vstrEncryptionKey)
        '** Encryption Key must be 256 bits long (32 bytes).
        '** If it is longer than 32 bytes it will be truncated.
        '** If it is shorter than 32 bytes it will be padded with upper-case X.
        If intLength >= 32 Then
            vstrEncryptionKey = Left(vstrEncryptionKey, 32)
        Else
            intLength = Len(vstrEncryptionKey)
            intRemaining = 32 - intLength
            vstrEncryptionKey = vstrEncryptionKey & StrDup(intRemaining, "X")
        End If

        bytEncryptionKey = System.Text.Encoding.ASCII.GetBytes(vstrEncryptionKey.ToCharArray)

        objRijndaelManaged = New RijndaelManaged()

        '** Write the encrypted value to the end of the MemoryStream.
        Try

            objCryptoStream = New CryptoStream(objMemoryStream, _
            objRijndaelManaged.CreateEncryptor(bytEncryptionKey, InitVector), _
            CryptoStreamMode.Write)
            objCryptoStream.Write(bytValue, 0, bytValue.Length)

            objCryptoStream.FlushFinalBlock()

            bytEncrypted = objMemoryStream.ToArray
            objMemoryStream.Close()
            objCryptoStream.Close()

        Catch
        End Try

        '** Return the encrypted value to the caller.
        Return Convert.ToBase64String(bytEncrypted)

    End Function
    Public Shared Function DecryptString128Bit(ByVal vstrStringToBeDecrypted As String, ByVal vstrDecryptionKey As String) As String

        Dim bytDecrypted() As Byte
        Dim bytIV() As Byte = {121, 241, 10, 1, 132, 74, 11, 39, 255, 91, 45, 78, 14, 211, 22, 62}
        Dim inputByteArray() As Byte
        Dim intLength As Integer
        Dim intRemaining As Integer
        Dim objMemoryStream As System.IO.MemoryStream
        Dim objCryptoStream As CryptoStream
        Dim objRijndaelManaged As RijndaelManaged
        '** Convert the encrypted text string to a byte array.
        inputByteArray = Convert.FromBase64String(vstrStringToBeDecrypted)

        objRijndaelManaged = New RijndaelManaged()

        '** Make sure the decryption key is 256 bits long (32 bytes).
        '** If it is longer than 32 bytes it will be truncated.
        '** If it is shorter than 32 bytes it will be padded with upper-case X.
        intLength = Len(vstrDecryptionKey)
        If intLength >= 32 Then
            vstrDecryptionKey = Left(vstrDecryptionKey, 32)
        Else
            intLength = Len(vstrDecryptionKey)
            intRemaining = 32 - intLength
            vstrDecryptionKey = vstrDecryptionKey & StrDup(intRemaining, "X")
        End If

        ReDim bytDecrypted(inputByteArray.Length)
        objMemoryStream = New System.IO.MemoryStream(inputByteArray)
        Dim bytEncryptionKey() As Byte
        bytEncryptionKey = System.Text.Encoding.ASCII.GetBytes(vstrDecryptionKey.ToCharArray)
        '** Read the decrypted value from the MemoryStream.
        Try
            objCryptoStream = New CryptoStream(objMemoryStream, _
            objRijndaelManaged.CreateDecryptor(bytEncryptionKey, bytIV), _
            CryptoStreamMode.Read)
            '** One Read may return part of the text, so read until the stream is done.
            intLength = 0
            Do
                intRemaining = objCryptoStream.Read(bytDecrypted, intLength, bytDecrypted.Length - intLength)
                intLength += intRemaining
            Loop While intRemaining > 0

            objMemoryStream.Close()
            objCryptoStream.Close()

        Catch When inputByteArray.Length = 0
            '** An empty string (a setting never saved) decrypts to an empty string; a wrong key
            '** or a damaged text throws.
        End Try
        '** Return the decrypted bytes as a string.
        Return StripNullCharacters(System.Text.Encoding.ASCII.GetString(bytDecrypted))

    End Function
    Public Shared Function StripNullCharacters(ByVal vstrStringWithNulls As String) As String
        Dim intPosition As Integer
        Dim strReturnValue As String

        intPosition = 1
        strReturnValue = vstrStringWithNulls

        Do While intPosition > 0
            intPosition = InStr(intPosition, strReturnValue, vbNullChar)
            If intPosition > 0 Then
                strReturnValue = Left$(strReturnValue, intPosition - 1) & Right$(strReturnValue, Len(strReturnValue) - intPosition)
            End If

            If intPosition > strReturnValue.Length Then
                Exit Do
            End If
        Loop

        Return strReturnValue

    End Function

End Class
