Imports System
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography ' add this so we can use the Crypto objects below 
Public Class Crypt

    Private TheKey() As Byte = {1, 2, 3, 4, 5, 6, 7, 8} ' placeholder key
    Private Vector() As Byte = {8, 7, 6, 5, 4, 3, 2, 1} ' placeholder vector

    Public Function Encrypt(ByVal message As String) As String

        Dim TheEncode As New DESCryptoServiceProvider

        ' check for empty string 
        If message = "" Then
            Return ""
        End If

        Dim BytesToEncode() As Byte

        Dim TheEncoderStream As New MemoryStream

        ' Need to put it into bytes to pass to the provider

        BytesToEncode = Encoding.ASCII.GetBytes(message)
        Try
            ' now create a crypto stream and give it the inputs it needs, including the bytes to encode

            Dim TheCryptoStream As New CryptoStream(TheEncoderStream, TheEncode.CreateEncryptor(TheKey, Vector), CryptoStreamMode.Write)

            ' CryptoStream do the work; you could specify a start position in the byte array and length instead of the zeroes below 

            TheCryptoStream.Write(BytesToEncode, 0, BytesToEncode.Length)
            ' have to tell it we have done the most important thing:
            TheCryptoStream.FlushFinalBlock()
            ' then (and I admitt this was puzzling at first) grab what we need from the memory stream HERE not the Crypto stream!
            Dim TheEncodedBytes() As Byte = TheEncoderStream.ToArray
            TheEncoderStream.Close()
            TheCryptoStream.Close()
            Return Convert.ToBase64String(TheEncodedBytes)
        Catch e As CryptographicException
            Return ""
        End Try
    End Function


    Public Function Decrypt(ByVal message As String) As String

        Dim TheDecode As New DESCryptoServiceProvider

        ' check for empty string

        If message = "" Then
            Return ""
        End If

        Dim BytesFromEncoding() As Byte
        Dim TheDecoderStream As New MemoryStream

        'Need to check for invalid input string to FromBase64String ()
        Try

            BytesFromEncoding = Convert.FromBase64String(message)
        Catch e As FormatException

            Return ""
        End Try


        ' Essentially the same, but with some differences. 
        ' for the conversion back to an unencoded string

        Try
            Dim TheCryptoStream As New CryptoStream(TheDecoderStream, TheDecode.CreateDecryptor(TheKey, Vector), CryptoStreamMode.Write)

            ' calling write on the Crypto stream passes the work to the decoder ultimately 
            TheCryptoStream.Write(BytesFromEncoding, 0, BytesFromEncoding.Length)
            ' then flush final block 
            TheCryptoStream.FlushFinalBlock()
            ' again, get the souce bytes out of the Memory Stream not the Crypto stream 
            Dim TheDecodedBytes() As Byte
            TheDecodedBytes = TheDecoderStream.ToArray()
            TheDecoderStream.Close()
            TheCryptoStream.Close()

            ' bytes to a normal string
            Return Encoding.ASCII.GetString(TheDecodedBytes)
        Catch e As CryptographicException

            Return ""
        End Try


    End Function
End Class
