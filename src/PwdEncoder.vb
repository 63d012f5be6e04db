Imports System.Security.Cryptography
Imports System.IO
Imports System.Text

Module PwdEncoder

    ''' <summary>
    ''' Encrypts text with DES under the given key and returns Base64; DecryptPass reverses it only
    ''' with a key whose first 8 characters match.
    ''' </summary>
    Function EncryptPass(ByVal strText As String, ByVal strEncrKey As String) As String
        Dim byKey() As Byte = {}
        ' Both methods must use this same fixed IV; with a fixed key and IV, equal plaintexts
        ' always give equal ciphertexts.
        Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Try
            ' Only the first 8 characters of the key count; DES needs exactly 8 key bytes, so a
            ' shorter key, or one whose first 8 characters take more than 8 UTF-8 bytes, makes
            ' CreateEncryptor throw.
            byKey = System.Text.Encoding.UTF8.GetBytes(Microsoft.VisualBasic.Left(strEncrKey, 8))
            Dim inputByteArray() As Byte = Encoding.UTF8.GetBytes(strText)
            Dim des As New DESCryptoServiceProvider()
            Dim ms As New System.IO.MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateEncryptor(byKey, IV), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' FlushFinalBlock applies the default PKCS7 padding, so output is a multiple of 8
            ' bytes: 3 bytes of text become 8 (12 Base64 characters), and exactly 8 bytes become
            ' 16 (24 characters) because a full padding block is added.
            cs.FlushFinalBlock()
            ' Base64 lets the result be stored as text; DecryptPass must receive it unchanged.
            Return Convert.ToBase64String(ms.ToArray())
        Catch ex As Exception
            ' Throw with no argument rethrows the same exception with its stack trace kept, so
            ' callers see every failure.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Reverses EncryptPass: strText must be Base64 it produced, and the key's first 8 characters
    ''' must match the ones used then.
    ''' </summary>
    Function DecryptPass(ByVal strText As String, ByVal sDecrKey As String) As String
        Dim byKey() As Byte = {}
        Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Dim inputByteArray(strText.Length) As Byte
        Try
            byKey = System.Text.Encoding.UTF8.GetBytes(Microsoft.VisualBasic.Left(sDecrKey, 8))
            Dim des As New DESCryptoServiceProvider()
            ' Text that is not valid Base64 throws a FormatException here, which is rethrown
            ' below.
            inputByteArray = Convert.FromBase64String(strText)
            Dim ms As New System.IO.MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateDecryptor(byKey, IV), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' FlushFinalBlock removes the padding; a wrong key or altered text usually fails here
            ' with a CryptographicException instead of returning text.
            cs.FlushFinalBlock()
            Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8
            ' Bytes are decoded as UTF-8, the same encoding EncryptPass used to produce them.
            Return encoding.GetString(ms.ToArray)
        Catch ex As Exception
            Throw
        End Try
    End Function

    '*********************************** EncryptPhone ******************************************
    Public Function EncryptPhone(ByVal strtext As String) As String
        ' Applies a fixed one-to-one substitution to each letter and digit; letters match in
        ' either case but always come out upper case, and any other character, such as a space or
        ' hyphen, is dropped, so the output can be shorter than the input.
        Dim strReturn As String = ""

        For Each MyChar As Char In strtext

            Select Case MyChar
                Case Is = "A"c, Is = "a"c : strReturn = strReturn & "P"
                Case Is = "B"c, Is = "b"c : strReturn = strReturn & "H"
                Case Is = "C"c, Is = "c"c : strReturn = strReturn & "M"
                Case Is = "D"c, Is = "d"c : strReturn = strReturn & "N"
                Case Is = "E"c, Is = "e"c : strReturn = strReturn & "U"
                Case Is = "F"c, Is = "f"c : strReturn = strReturn & "S"
                Case Is = "G"c, Is = "g"c : strReturn = strReturn & "A"
                Case Is = "H"c, Is = "h"c : strReturn = strReturn & "T"
                Case Is = "I"c, Is = "i"c : strReturn = strReturn & "C"
                Case Is = "J"c, Is = "j"c : strReturn = strReturn & "V"
                Case Is = "K"c, Is = "k"c : strReturn = strReturn & "R"
                Case Is = "L"c, Is = "l"c : strReturn = strReturn & "O"
                Case Is = "M"c, Is = "m"c : strReturn = strReturn & "Z"
                Case Is = "N"c, Is = "n"c : strReturn = strReturn & "G"
                Case Is = "O"c, Is = "o"c : strReturn = strReturn & "J"
                Case Is = "P"c, Is = "p"c : strReturn = strReturn & "D"
                Case Is = "Q"c, Is = "q"c : strReturn = strReturn & "X"
                Case Is = "R"c, Is = "r"c : strReturn = strReturn & "B"
                Case Is = "S"c, Is = "s"c : strReturn = strReturn & "W"
                Case Is = "T"c, Is = "t"c : strReturn = strReturn & "Q"
                Case Is = "U"c, Is = "u"c : strReturn = strReturn & "K"
                Case Is = "V"c, Is = "v"c : strReturn = strReturn & "I"
                Case Is = "W"c, Is = "w"c : strReturn = strReturn & "F"
                Case Is = "X"c, Is = "x"c : strReturn = strReturn & "Y"
                Case Is = "Y"c, Is = "y"c : strReturn = strReturn & "E"
                Case Is = "Z"c, Is = "z"c : strReturn = strReturn & "L"

                ' Digits map only to digits, so an all-digit number keeps its length: "0123"
                ' becomes "7935".
                Case Is = "1"c : strReturn = strReturn & "9"

                Case Is = "2"c : strReturn = strReturn & "3"
                Case Is = "3"c : strReturn = strReturn & "5"
                Case Is = "4"c : strReturn = strReturn & "1"
                Case Is = "5"c : strReturn = strReturn & "6"
                Case Is = "6"c : strReturn = strReturn & "2"
                Case Is = "7"c : strReturn = strReturn & "0"
                Case Is = "8"c : strReturn = strReturn & "4"
                Case Is = "9"c : strReturn = strReturn & "8"
                Case Is = "0"c : strReturn = strReturn & "7"
            End Select
        Next

        Return strReturn
    End Function
    '*********************************** DecryptPhone ******************************************
    Public Function DecryptPhone(ByVal strtext As String) As String
        ' Inverts EncryptPhone's table; only upper-case letters are recognised, matching its
        ' output, so lower case and other characters are dropped, and EncryptPhone("12-ab") =
        ' "93PH" decodes to "12AB" with the hyphen and original case lost.
        Dim strReturn As String = ""

        For Each MyChar As Char In strtext
            Select Case MyChar
                Case Is = "P"c : strReturn = strReturn & "A"
                Case Is = "H"c : strReturn = strReturn & "B"
                Case Is = "M"c : strReturn = strReturn & "C"
                Case Is = "N"c : strReturn = strReturn & "D"
                Case Is = "U"c : strReturn = strReturn & "E"
                Case Is = "S"c : strReturn = strReturn & "F"
                Case Is = "A"c : strReturn = strReturn & "G"
                Case Is = "T"c : strReturn = strReturn & "H"
                Case Is = "C"c : strReturn = strReturn & "I"
                Case Is = "V"c : strReturn = strReturn & "J"
                Case Is = "R"c : strReturn = strReturn & "K"
                Case Is = "O"c : strReturn = strReturn & "L"
                Case Is = "Z"c : strReturn = strReturn & "M"
                Case Is = "G"c : strReturn = strReturn & "N"
                Case Is = "J"c : strReturn = strReturn & "O"
                Case Is = "D"c : strReturn = strReturn & "P"
                Case Is = "X"c : strReturn = strReturn & "Q"
                Case Is = "B"c : strReturn = strReturn & "R"
                Case Is = "W"c : strReturn = strReturn & "S"
                Case Is = "Q"c : strReturn = strReturn & "T"
                Case Is = "K"c : strReturn = strReturn & "U"
                Case Is = "I"c : strReturn = strReturn & "V"
                Case Is = "F"c : strReturn = strReturn & "W"
                Case Is = "Y"c : strReturn = strReturn & "X"
                Case Is = "E"c : strReturn = strReturn & "Y"
                Case Is = "L"c : strReturn = strReturn & "Z"

                ' Digit cases are ordered differently from EncryptPhone's, but each undoes its
                ' counterpart: "7935" decodes back to "0123".
                Case Is = "9"c : strReturn = strReturn & "1"
                Case Is = "7"c : strReturn = strReturn & "0"
                Case Is = "5"c : strReturn = strReturn & "3"

                Case Is = "1"c : strReturn = strReturn & "4"

                Case Is = "6"c : strReturn = strReturn & "5"
                Case Is = "2"c : strReturn = strReturn & "6"
                Case Is = "0"c : strReturn = strReturn & "7"
                Case Is = "4"c : strReturn = strReturn & "8"
                Case Is = "8"c : strReturn = strReturn & "9"
                Case Is = "3"c : strReturn = strReturn & "2"
            End Select
        Next

        Return strReturn
    End Function
End Module
