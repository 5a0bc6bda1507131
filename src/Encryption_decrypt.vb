''' <summary>
''' The password encoding of the lock file (first line of pF\p in the lock folder).
''' Each character's code is shifted by a fixed amount and written as four hex digits,
''' so the result is plain ASCII and fits on one line of a text file.
''' </summary>
Module Encryption_decrypt
    Private Const SHIFT As Integer = 7
    Public globalfinal As String

    ''' <summary>
    ''' Encodes a password for the lock file.
    ''' </summary>
    Public Function encryption(ByVal text As String) As String
        If text Is Nothing Then Return ""
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In text
            sb.Append(((AscW(c) + SHIFT) And &HFFFF).ToString("X4"))
        Next c
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Decodes a line written by encryption and leaves the password in globalfinal
    ''' (an empty string when the line is missing or not in this format).
    ''' </summary>
    Public Sub decryption(ByVal text As String)
        globalfinal = ""
        If text Is Nothing Then Return
        text = text.Trim
        If text.Length Mod 4 <> 0 Then Return
        Try
            Dim sb As New System.Text.StringBuilder
            For i As Integer = 0 To text.Length - 1 Step 4
                Dim code As Integer = Convert.ToInt32(text.Substring(i, 4), 16)
                sb.Append(ChrW((code - SHIFT + &H10000) And &HFFFF))
            Next i
            globalfinal = sb.ToString
        Catch ex As Exception
            globalfinal = ""
        End Try
    End Sub

End Module
