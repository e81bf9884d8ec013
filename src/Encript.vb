Imports System
Imports System.IO
Imports System.Text
Imports System.Security
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Encription class
''' </summary>
''' <remarks></remarks>
Public Class Encript
    ''' <summary>
    ''' Encode String to MD5
    ''' </summary>
    ''' <remarks></remarks>
    Public Function getMD5Hash(strToHash As String) As String
        ' Output is 32 lowercase hex characters.
        Dim md5Obj As New System.Security.Cryptography.MD5CryptoServiceProvider()
        ' UTF-8 keeps every character apart and gives ASCII text the same bytes as before.
        Dim bytesToHash() As Byte = System.Text.Encoding.UTF8.GetBytes(strToHash)

        bytesToHash = md5Obj.ComputeHash(bytesToHash)
        Dim strResult As String = ""

        For Each b As Byte In bytesToHash
            strResult += b.ToString("x2")
        Next

        Return strResult
    End Function

    ''' <summary>
    ''' Encode file to MD5
    ''' </summary>
    ''' <remarks>
    ''' #<param name="filePath">Path to file which needs to be encoded </param>
    ''' </remarks>
    Function getFileMd5(filePath As String) As String
        ' The whole file is loaded into memory before hashing.
        Dim fileBytes As Byte() = File.ReadAllBytes(filePath)

        Dim md5Obj As New MD5CryptoServiceProvider()

        Dim hash As Byte() = md5Obj.ComputeHash(fileBytes)

        ' Returns Base64 (24 characters), not hex like getMD5Hash, so the two results cannot be
        ' compared directly.
        Dim base64string As String = Convert.ToBase64String(hash)

        Return base64string
    End Function

    ''' <summary>
    ''' Hash text (Unicode) with MD5CryptoServiceProvider and return the hash as Base64
    ''' </summary>
    ''' <remarks>
    ''' #<param name="SourceText">text to hash</param>
    ''' </remarks>
    Private Function GenerateHash(ByVal SourceText As String) As String
        'Create an encoding object to ensure the encoding standard for the source text
        Dim Ue As New UnicodeEncoding()
        'Retrieve a byte array based on the source text
        Dim ByteSourceText As Byte() = Ue.GetBytes(SourceText)
        'Instantiate an MD5 Provider object
        Dim Md5 As New MD5CryptoServiceProvider()
        'Compute the hash value from the source
        Dim ByteHash As Byte() = Md5.ComputeHash(ByteSourceText)
        'And convert it to String format for return
        Return Convert.ToBase64String(ByteHash)
    End Function

    ''' <summary>
    ''' Encription method, hash key using MD5CryptoServiceProvider, Encrypt message with TripleDESCryptoServiceProvider
    ''' </summary>
    ''' <remarks>
    ''' #<param name="toEncrypt">message to encrypt</param>
    ''' #<param name="key">key to encrypt message</param>
    ''' #<param name="useHashing">If true, code will use MD5CryptoServiceProvider to hash Key before using them to Encrypt method</param>
    ''' </remarks>
    Private Function Encrypt(ByVal toEncrypt As String, ByVal key As String, ByVal useHashing As Boolean) As String
        Dim keyArray As Byte()
        Dim toEncryptArray As Byte() = UTF8Encoding.UTF8.GetBytes(toEncrypt)

        If useHashing Then
            Dim hashmd5 As New MD5CryptoServiceProvider()
            ' MD5 gives 16 bytes, which TripleDES accepts as a two-part key.
            keyArray = hashmd5.ComputeHash(UTF8Encoding.UTF8.GetBytes(key))
        Else
            ' Without hashing, the UTF-8 key must be exactly 16 or 24 bytes, or the Key setter
            ' throws.
            keyArray = UTF8Encoding.UTF8.GetBytes(key)
        End If

        Dim tdes As New TripleDESCryptoServiceProvider()
        tdes.Key = keyArray
        ' ECB takes no IV, so the same text and key always give the same output. Decrypt must use
        ' the same mode, padding and key handling.
        tdes.Mode = CipherMode.ECB
        tdes.Padding = PaddingMode.PKCS7

        Dim cTransform As ICryptoTransform = tdes.CreateEncryptor()
        ' PKCS7 pads to a multiple of 8 bytes. For example, 5 bytes of text give 8 bytes, or 12
        ' Base64 characters, and 8 bytes give 16.
        Dim resultArray As Byte() = cTransform.TransformFinalBlock(toEncryptArray, 0, toEncryptArray.Length)

        Return Convert.ToBase64String(resultArray, 0, resultArray.Length)
    End Function

    ''' <summary>
    ''' Decription method, hash key using MD5CryptoServiceProvider, Descript message with TripleDESCryptoServiceProvider
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Decrypt(ByVal toDecrypt As String, ByVal key As String, ByVal useHashing As Boolean) As String
        Dim keyArray As Byte()
        ' Input that is not valid Base64 throws FormatException here.
        Dim toEncryptArray As Byte() = Convert.FromBase64String(toDecrypt)

        ' useHashing and key must match the values given to Encrypt. Otherwise the padding check
        ' fails or the result is garbage.
        If useHashing Then
            Dim hashmd5 As New MD5CryptoServiceProvider()
            keyArray = hashmd5.ComputeHash(UTF8Encoding.UTF8.GetBytes(key))
        Else
            keyArray = UTF8Encoding.UTF8.GetBytes(key)
        End If

        Dim tdes As New TripleDESCryptoServiceProvider()
        tdes.Key = keyArray
        tdes.Mode = CipherMode.ECB
        tdes.Padding = PaddingMode.PKCS7

        Dim cTransform As ICryptoTransform = tdes.CreateDecryptor()
        Dim resultArray As Byte() = cTransform.TransformFinalBlock(toEncryptArray, 0, toEncryptArray.Length)

        Return UTF8Encoding.UTF8.GetString(resultArray)
    End Function

End Class
