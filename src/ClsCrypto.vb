Imports System.Security.Cryptography
Imports System.IO
Imports System.Text

Public Class ClsCrypto
    ''' <summary>
    ''' Shared by every instance and read by GetKey on each Cifra or DeCifra call, so setting
    ''' SetVersion changes the key for all instances from then on.
    ''' </summary>
    Private Shared strVerionHash As String
    Private myKey As String

    ''' <summary>
    ''' Each Cifra or DeCifra call sets Key and Mode on this provider again before it builds a
    ''' transform, so the shared version in force at call time decides the key.
    ''' </summary>
    Private des As New TripleDESCryptoServiceProvider
    Private hashmd5 As New MD5CryptoServiceProvider

    Public Function clsCrypto(ByVal texto As String, ByVal Operacao As Boolean) As String
        If Operacao Then
            Return Cifra(texto)
        Else
            Return DeCifra(texto)
        End If
    End Function

    ''' <summary>
    ''' Reverses Cifra, so the text must be Base64 produced under the same version key.
    ''' FromBase64String throws on malformed text, and TransformFinalBlock may throw when the key or
    ''' padding does not match.
    ''' </summary>
    Public Function DeCifra(ByVal texto As String) As String

        GetKey()

        ' The MD5 of the ASCII key text gives 16 bytes, a length TripleDES accepts as a key. ECB
        ' uses no IV, so only the key has to match between Cifra and DeCifra.
        des.Key = hashmd5.ComputeHash((New ASCIIEncoding).GetBytes(myKey))
        des.Mode = CipherMode.ECB
        Dim desdencrypt As ICryptoTransform = des.CreateDecryptor()
        Dim buff() As Byte = Convert.FromBase64String(texto)

        Return (Encoding.UTF8.GetString(desdencrypt.TransformFinalBlock(buff, 0, buff.Length)))

    End Function

    Public Function Cifra(ByVal texto As String) As String

        GetKey()

        des.Key = hashmd5.ComputeHash((New ASCIIEncoding).GetBytes(myKey))
        des.Mode = CipherMode.ECB

        Dim desdencrypt As ICryptoTransform = des.CreateEncryptor()

        Dim buff As Byte() = (New UTF8Encoding).GetBytes(texto)

        Return Convert.ToBase64String(desdencrypt.TransformFinalBlock(buff, 0, buff.Length))

    End Function

    Public Function GeraHashMD5(ByVal texto As String) As String

        Dim encoder As New ASCIIEncoding()
        Dim encryptionValue() As Byte = encoder.GetBytes(texto)

        Dim md5 As New MD5CryptoServiceProvider()

        Dim encValue() As Byte = md5.ComputeHash(encryptionValue)

        ' This is only a capacity hint: 16 digest bytes give 16*2 + CInt(16/8) = 34.
        Dim encLen As Integer = encValue.Length * 2 + CInt(encValue.Length / 8)

        Dim sb As New StringBuilder(encLen)

        Dim i As Integer

        For i = 0 To encValue.Length - 1
            ' Given one byte, BitConverter.ToString returns two uppercase hex digits with no
            ' hyphen, so 171 becomes "AB". After ToLower the result is 32 lowercase hex
            ' characters.
            sb.Append(BitConverter.ToString(encValue, i, 1))
        Next i

        Return sb.ToString().TrimEnd(" "c).ToLower()

    End Function

    Public Function GetMD5HashFromFile(ByVal FilePath As String) As String
        Dim fs As New FileStream(FilePath, FileMode.Open, FileAccess.Read, FileShare.Read)
        Dim md5 As MD5 = New MD5CryptoServiceProvider
        Dim fileData() As Byte = md5.ComputeHash(fs)
        fs.Close()
        Dim sBuilder As New StringBuilder
        Dim i As Integer
        For i = 0 To fileData.Length - 1
            ' "x2" writes each byte as two lowercase hex digits, which gives the same 32-character
            ' form as GeraHashMD5.
            sBuilder.Append(fileData(i).ToString("x2"))
        Next
        Return sBuilder.ToString

    End Function

    Public Function CifraMD5(ByVal texto As String) As String
        ' The hash is taken over the Base64 ciphertext, not the plain text. With a fixed key and
        ' ECB, equal input gives equal ciphertext, so equal text and version give equal hashes.
        texto = Cifra(texto)

        Dim encoder As New ASCIIEncoding()
        Dim encryptionValue() As Byte = encoder.GetBytes(texto)

        Dim md5 As New MD5CryptoServiceProvider()

        Dim encValue() As Byte = md5.ComputeHash(encryptionValue)

        Dim encLen As Integer = encValue.Length * 2 + CInt(encValue.Length / 8)

        Dim sb As New StringBuilder(encLen)

        Dim i As Integer

        For i = 0 To encValue.Length - 1
            sb.Append(BitConverter.ToString(encValue, i, 1))
        Next i

        Return sb.ToString().TrimEnd(" "c).ToLower()
    End Function

    Private Sub GetKey()

        ' Any version not listed here, including one that was never set, falls to Case Else.
        Select Case strVerionHash
            Case "1.01"
                myKey = "KEY_PLACEHOLDER_V101"
            Case "1.02"
                myKey = "KEY_PLACEHOLDER_V102"
            Case "1.03"
                myKey = ""
            Case Else
                myKey = "KEY_PLACEHOLDER_DEFAULT"
        End Select

    End Sub

    ''' <summary>
    ''' Despite its name, this property both reads and writes the shared version; set it before
    ''' calling Cifra, DeCifra or CifraMD5.
    ''' </summary>
    Public Shared Property SetVersion() As String
        Get
            Return strVerionHash
        End Get
        Set(ByVal Value As String)
            strVerionHash = Value
        End Set
    End Property

End Class
