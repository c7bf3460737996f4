Option Explicit On

Imports System
Imports System.IO
Imports System.Security.Cryptography

Public Class clsSecurity

#Region "Properties"

    Private pKey As String = ""

    Public Property CryptKey() As String
        Get
            Return pKey
        End Get
        Set(ByVal kValue As String)
            pKey = kValue
        End Set
    End Property
#End Region

    Public Sub EncryptXML(ByVal XMLInputFileName As String, ByVal OutputFileName As String)
        EncryptFile(XMLInputFileName, OutputFileName, pKey)
    End Sub

    Public Function DecryptXML(ByVal InputFileName As String) As Stream
        Return DecryptFile(InputFileName, pKey)
    End Function

    'Encrypts a file with a key and writes the result to another file.
    Private Sub EncryptFile(
    ByVal sInputFileName As String,
    ByVal sOutputFileName As String,
    ByVal sKey As String)

        '  Create Input and Output Streams.
        '  Input stream is the file you want to encrypt.
        '  Output stream is the file that is encrypted.

        Using fsInput As New FileStream(sInputFileName, FileMode.Open, FileAccess.Read)
            Using fsOutput As New FileStream(sOutputFileName, FileMode.Create, FileAccess.Write)

                Dim DES As New DESCryptoServiceProvider

                '  Set the secret key for the DES algorithm.
                DES.Key = System.Text.Encoding.ASCII.GetBytes(sKey)
                '  Set the initialization vector for the DES algorithm.
                DES.IV = System.Text.Encoding.ASCII.GetBytes(sKey)

                '  Create a DES encryptor from the secret key that was entered.
                Dim desencrypt As ICryptoTransform = DES.CreateEncryptor()

                '  Create Crypto Stream that transforms a stream using the encryption.
                Dim cryptostream As New CryptoStream(fsOutput, desencrypt, CryptoStreamMode.Write)

                Dim bytearrayinput(CInt(fsInput.Length) - 1) As Byte
                fsInput.Read(bytearrayinput, 0, bytearrayinput.Length)
                cryptostream.Write(bytearrayinput, 0, bytearrayinput.Length)
                cryptostream.Close()
                fsInput.Close()
                fsOutput.Close()
            End Using
        End Using
    End Sub

    Private Function DecryptFile(ByVal sInputFileName As String, ByVal sKey As String) As Stream

        Dim DES As New DESCryptoServiceProvider

        '  Set the secret key for the DES algorithm.
        DES.Key = System.Text.Encoding.ASCII.GetBytes(sKey)
        '  Set the initialization vector for the DES algorithm.
        DES.IV = System.Text.Encoding.ASCII.GetBytes(sKey)

        Dim desDecrypt As ICryptoTransform
        Dim cryptostream As CryptoStream

        Dim fsInput As New FileStream(sInputFileName, FileMode.Open, FileAccess.Read)

        desDecrypt = DES.CreateDecryptor()

        '  Create Crypto Stream that transforms a stream using the decryption.
        cryptostream = New CryptoStream(fsInput, desDecrypt, CryptoStreamMode.Read)

        Return cryptostream

    End Function

End Class
