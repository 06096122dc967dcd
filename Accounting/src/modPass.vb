Imports System
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Module modPass

    Friend strH As String = "|:\@%&#$"


    Friend Function TH(strText As String, strEncrKey As String) As String
        Dim bIV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Try
            Dim bKey() As Byte = Encoding.UTF8.GetBytes(strEncrKey.Substring(0, 8))
            Dim bText() As Byte = Encoding.UTF8.GetBytes(strText)
            Dim oDESProvider As New DESCryptoServiceProvider
            Dim oMemoryStream As New MemoryStream()
            Dim oCryptoStream As New CryptoStream(oMemoryStream, oDESProvider.CreateEncryptor(bKey, bIV), CryptoStreamMode.Write)

            oCryptoStream.Write(bText, 0, bText.Length)
            oCryptoStream.FlushFinalBlock()

            Return Convert.ToBase64String(oMemoryStream.ToArray())
        Catch oException As Exception
            Return oException.Message
        End Try
    End Function

    ''' <summary>
    ''' Decrypt data with DES symmetric encryption key
    ''' </summary>
    ''' <param name="strText">String text you want to decrypt</param>
    ''' <param name="sDecrKey">Key Encrypt, Because key is same so input to this function is same the input frunction ENCRYPT </param>
    Friend Function HN(strText As String, sDecrKey As String) As String
        ' unsafe IV always use for encrypt and decrypt
        Dim IV As Byte() = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        'byte input for processing decryptByte
        Dim inputByteArray() As Byte = New Byte(strText.Length) {}
        Try
            'provider Key encrypt /decrypt
            Dim byKey() As Byte = Encoding.UTF8.GetBytes(Left(sDecrKey, 8))
            Dim des As New DESCryptoServiceProvider()
            'Convert string to byte array 
            'input byte array encrypt text 
            inputByteArray = Convert.FromBase64String(strText)
            'PROCESSING Decrypt
            Dim ms As New MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateDecryptor(byKey, IV), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            cs.FlushFinalBlock()
            Dim utf8Encoding As Encoding = Encoding.UTF8
            Return utf8Encoding.GetString(ms.ToArray())

        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
End Module
