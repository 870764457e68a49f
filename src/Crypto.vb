Module Crypto
    ' to encrypt text Strings:
    Public Function EncryptText(ByVal strText As String, ByVal strPwd As String)
        Dim i As Integer
        Dim c As Integer

        ' Encryption code can not handle lowercase, convert the password to uppercase    
        strPwd = UCase(strPwd)

        ' Build the eventual string...
        If Len(strPwd) Then
            For i = 1 To Len(strText)
                ' Here we get the character code from the original text string
                c = Asc(Mid(strText, i, 1))

                ' Here we add the code from the password we use as a key. This algorithm will repeat the password if it is shorter than the message 
                c = c + Asc(Mid(strPwd, i Mod Len(strPwd) + 1, 1))

                '// Here we trim out any ASCII code greater than 255, subtracting 256 from the number
                c = c And 255

                '// Now we convert the number back to a character, and then add it to the rest of the message
                EncryptText = EncryptText & Chr(c)
            Next i

        Else
            ' If you set the password blank, it is treated as void, and does no encryption or decryption.
            ' In other words, if you set the password to be blank, it will always send the text as plain text
            EncryptText = strText
        End If
    End Function

    Public Function DecryptText(ByVal strText As String, ByVal strPwd As String)
        Dim i As Integer
        Dim c As Integer

        strPwd = UCase(strPwd)

        ' Again, if you set the password blank, it is treated as void, and does no encryption or decryption.
        ' In other words, if you set the password to be blank, any data sent with a blank password is assumed to be not encrypted.

        If Len(strPwd) Then
            For i = 1 To Len(strText)

                ' Here we get the character code from the original text string
                c = Asc(Mid(strText, i, 1))

                ' Here we subtract the code from the password we use as a key.
                c = c - Asc(Mid(strPwd, i Mod Len(strPwd) + 1, 1))

                ' Here we trim out any ASCII code greater than 255, subtracting 256 from the number
                c = c And 255

                '// Now we convert the number back to a character, and then add it to the rest of the message
                DecryptText = DecryptText & Chr(c)
            Next i
        Else
            DecryptText = strText
        End If
    End Function
End Module
