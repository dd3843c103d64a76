Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Public Class clsCryptography
    ''' <summary>
    ''' Crypto Ciphers available in .NET Framework
    ''' </summary>
    Public Enum EnumCryptoProvider
        DES
        RC2
        Rijndael
        TripleDES
    End Enum

    ''' <summary>
    ''' Encrypt a string using then given crypto provider and key
    ''' </summary>
    ''' <param name="prv">Cipher passed as EnumCryptoProvider</param>
    ''' <param name="key">Encryption key, it can be of any length</param>
    ''' <param name="str">Clear text</param>
    ''' <returns>Encrypted text converted to Base64.</returns>
    ''' <remarks>Encrypted</remarks>
    Public Shared Function EncryptString(ByVal prv As EnumCryptoProvider, ByVal key As String, ByVal str As String) As String
        Dim bytToEnc() As Byte
        Dim bytEncrypted() As Byte
        Dim SymAlg As SymmetricAlgorithm
        Dim trans As ICryptoTransform
        Dim MemStr As MemoryStream
        Dim CryptoStr As CryptoStream

        bytToEnc = Encoding.UTF8.GetBytes(str)

        SymAlg = Nothing
        Select Case prv
            Case EnumCryptoProvider.DES
                SymAlg = New DESCryptoServiceProvider()
            Case EnumCryptoProvider.RC2
                SymAlg = New RC2CryptoServiceProvider()
            Case EnumCryptoProvider.Rijndael
                SymAlg = New RijndaelManaged()
            Case EnumCryptoProvider.TripleDES
                SymAlg = New TripleDESCryptoServiceProvider()
        End Select

        ' Calculating Key and IV from the given key
        Dim bytTemp() As Byte
        bytTemp = Encoding.UTF8.GetBytes(key)

        SymAlg.Key = ResizeBytesArray(bytTemp, SymAlg.Key.Length)
        SymAlg.IV = ResizeBytesArray(bytTemp, SymAlg.IV.Length)

        MemStr = New MemoryStream()
        trans = SymAlg.CreateEncryptor()
        CryptoStr = New CryptoStream(MemStr, trans, CryptoStreamMode.Write)
        CryptoStr.Write(bytToEnc, 0, bytToEnc.Length)
        CryptoStr.FlushFinalBlock()

        bytEncrypted = MemStr.ToArray()
        CryptoStr.Close()
        MemStr.Close()

        Return Convert.ToBase64String(bytEncrypted)
    End Function

    ''' <summary>
    ''' Decrypt a string given the crypto provider and key used to encrypt it
    ''' </summary>
    ''' <param name="prv">Cipher passed as EnumCryptoProvider</param>
    ''' <param name="key">Key used to encrypt the string</param>
    ''' <param name="str">Encrypted text converted to Base64</param>
    ''' <returns>Decrypted string</returns>
    ''' <remarks>Decrypted</remarks>
    Public Shared Function DecryptString(ByVal prv As EnumCryptoProvider, ByVal key As String, ByVal str As String) As String
        Dim bytDecrypted() As Byte
        Dim CryptoStr As CryptoStream
        Dim SymAlg As SymmetricAlgorithm

        SymAlg = Nothing
        Select Case prv
            Case EnumCryptoProvider.DES
                SymAlg = New DESCryptoServiceProvider()
            Case EnumCryptoProvider.RC2
                SymAlg = New RC2CryptoServiceProvider()
            Case EnumCryptoProvider.Rijndael
                SymAlg = New RijndaelManaged()
            Case EnumCryptoProvider.TripleDES
                SymAlg = New TripleDESCryptoServiceProvider()
        End Select

        ' Calculating Key and IV from the given key
        Dim bytTemp() As Byte
        bytTemp = Encoding.UTF8.GetBytes(key)

        SymAlg.Key = ResizeBytesArray(bytTemp, SymAlg.Key.Length)
        SymAlg.IV = ResizeBytesArray(bytTemp, SymAlg.IV.Length)

        Dim bytArrEnc() As Byte = Convert.FromBase64String(str)
        Dim MemStr As MemoryStream

        MemStr = New MemoryStream(bytArrEnc)

        Dim trans As ICryptoTransform = SymAlg.CreateDecryptor()

        CryptoStr = New CryptoStream(MemStr, trans, CryptoStreamMode.Read)

        Dim srReader As StreamReader = New StreamReader(CryptoStr, System.Text.Encoding.UTF8)
        Dim strDec As String = srReader.ReadToEnd()

        srReader.Close()
        CryptoStr.Close()
        MemStr.Close()

        Return strDec
    End Function

    ''' <summary>
    ''' Changes the size of the byte array used as Key or IV
    ''' </summary>
    ''' <param name="bytes">Array to be reisized</param>
    ''' <param name="newSize">New size</param>
    ''' <returns>A byte array resized</returns>
    Private Shared Function ResizeBytesArray(ByVal bytes() As Byte, ByVal newSize As Integer) As Byte()
        Dim newBytes(newSize - 1) As Byte
        Dim i As Integer
        Dim j As Integer
        Dim ctr As Integer

        If bytes.Length <= newSize Then
            For i = 0 To bytes.Length - 1
                newBytes(i) = bytes(i)
            Next i
        Else
            ctr = 0
            For j = 0 To bytes.Length - 1
                newBytes(ctr) = newBytes(ctr) Xor bytes(j)

                ctr += 1
                If ctr >= newBytes.Length Then ctr = 0
            Next j
        End If

        Return newBytes
    End Function

End Class
