Imports System.IO
Imports System.Security.Cryptography

Public Class clsCrypto
    ' Enum for indicating which crypto function to perform
    Private Enum CryptoAction
        'Specify encryption
        ActionEncrypt = 1
        'Specify decryption
        ActionDecrypt = 2
    End Enum

    'File to be encrypted (Unencrypted file)
    Private strFileToEncrypt As String
    'File to be decrypted (encrypted file)
    Private strFileToDecrypt As String
    'Encrypted file
    Private strOutputEncrypt As String
    'Decrypted file
    Private strOutputDecrypt As String

    Private fsInput As System.IO.FileStream
    Private fsOutput As System.IO.FileStream

    '---------------------------------------------------------------------------------------
    ' Procedure : CreateKey
    ' Purpose   : Uses SHA-512 hash value of password to make symmetric key.  Using
    '             a hash ensures password is a specific length.  If we were to
    '             accept any length of password, an attacker could gain valuable info
    '             about the length of our key, simply by measuring how long it takes
    '             to encrypt the data.  We could just pad all passwords with blanks
    '             up to the maximum key length, but this would lower the maximum
    '             entropy of the keys.
    '---------------------------------------------------------------------------------------
    '
    Private Function CreateKey(strPassword As String) As Byte()
        'Convert strPassword to an array and store in chrData.
        Dim chrData() As Char = strPassword.ToCharArray
        'Use intLength to store strPassword's length.
        Dim intLength As Integer = chrData.GetUpperBound(0)
        'Declare bytDataToHash and make it the same size as chrData.
        Dim bytDataToHash(intLength) As Byte

        'Use For Next to convert and store chrData into bytDataToHash.
        For i As Integer = 0 To chrData.GetUpperBound(0)
            bytDataToHash(i) = CByte(Asc(chrData(i)))
        Next

        'Declare what hash to use.
        Dim SHA512 As New System.Security.Cryptography.SHA512Managed()
        'Declare bytResult, Hash bytDataToHash and store it in bytResult.
        Dim bytResult As Byte() = SHA512.ComputeHash(bytDataToHash)
        'Declare bytKey(31).  It will hold 256 bits.
        Dim bytKey(31) As Byte

        'Use For Next to put a specific size (256 bits) of  
        'bytResult into bytKey. The 0 To 31 will put the first 256 bits
        'of 512 bits into bytKey.
        For i As Integer = 0 To 31
            bytKey(i) = bytResult(i)
        Next

        Return bytKey 'Return the key.
    End Function

    '---------------------------------------------------------------------------------------
    ' Procedure : CreateIV
    ' Purpose   : Uses SHA-512 hash value of password to make initialization vector.
    '             Using a hash to make the password fit the necessary length is 
    '             completely unrelated from the subject of initialization vectors.
    '             I'm doing it in this way simply because it eliminates the need
    '             to keep any more information than just the password handy.
    '             The first half of the key hash (first 256 bits) is the key.
    '             The last half (last 256 bits) is the Initialization Vector.
    '             Neither part of the hash has any special significance, they
    '             just happen to work out that way.  Besides, what's important is that
    '             nobody can break them (and unless attackers have the password,
    '             they can't).
    '---------------------------------------------------------------------------------------
    '
    Private Function CreateIV(strPassword As String) As Byte()
        'Convert strPassword to an array and store in chrData.
        Dim chrData() As Char = strPassword.ToCharArray
        'Use intLength to store strPassword's length.
        Dim intLength As Integer = chrData.GetUpperBound(0)
        'Declare bytDataToHash and make it the same size as chrData.
        Dim bytDataToHash(intLength) As Byte

        'Use For Next to convert and store chrData into bytDataToHash.
        For i As Integer = 0 To chrData.GetUpperBound(0)
            bytDataToHash(i) = CByte(Asc(chrData(i)))
        Next

        'Declare what hash to use.
        Dim SHA512 As New System.Security.Cryptography.SHA512Managed()
        'Declare bytResult, Hash bytDataToHash and store it in bytResult.
        Dim bytResult As Byte() = SHA512.ComputeHash(bytDataToHash)
        'Declare bytIV(15). It will hold 128 bits.
        Dim bytIV(15) As Byte

        'Use For Next to put a specific size (128 bits) of bytResult into bytIV.
        'The 32 To 47 will put bits 256 through 383 of bytResult into bytIV.
        For i As Integer = 32 To 47
            bytIV(i - 32) = bytResult(i)
        Next

        Return bytIV 'Return the Initialization Vector.
    End Function

    '---------------------------------------------------------------------------------------
    ' Procedure : EncryptOrDecryptFile
    ' Purpose   : Encrypts or decrypts a file given the following:
    '               Name of file to encrypt, name of encrypted file to write to, 32 byte key
    '               16 byte initialization vector, and whether to encrypt or decrypt.
    '---------------------------------------------------------------------------------------
    Private Sub EncryptOrDecryptFile( _
         strInputFile As String, _
         strOutputFile As String, _
         bytKey() As Byte, _
         bytIV() As Byte, _
         Direction As clsCrypto.CryptoAction)
        Dim cStream As System.Security.Cryptography.CryptoStream

        Try
            'Setup file streams to handle input and output.
            fsInput = New System.IO.FileStream(strInputFile, FileMode.Open, FileAccess.Read)

            fsOutput = New System.IO.FileStream(strOutputFile, FileMode.OpenOrCreate, FileAccess.Write)
            fsOutput.SetLength(0)

            Dim bytBuffer(4096) As Byte 'Holds a block of bytes for processing
            Dim lPosition As Long       'Holds the current Stream being processed.
            Dim lLength As Long         'Total length of the Stream to be processed.

            lPosition = 0
            lLength = fsInput.Length

            'Read block of bytes of size 4096 from fsInput into bytBuffer.
            'lPosition holds the current Stream location.
            'lLength is total length of Stream to be processed.
            Dim lBytesProcessed As Integer

            'Declare your CryptoServiceProvider and pass 256 bit Key and 128 bit Initialization Vector into it.
            Dim Csp256 As New System.Security.Cryptography.RijndaelManaged()

            'Determine whether Encryption or Decryption should take place.
            Select Case Direction
                Case CryptoAction.ActionEncrypt
                    cStream = New System.Security.Cryptography.CryptoStream(fsOutput, Csp256.CreateEncryptor(bytKey, bytIV), System.Security.Cryptography.CryptoStreamMode.Write)
                Case CryptoAction.ActionDecrypt
                    cStream = New System.Security.Cryptography.CryptoStream(fsOutput, Csp256.CreateDecryptor(bytKey, bytIV), System.Security.Cryptography.CryptoStreamMode.Write)
            End Select

            Do While lPosition < lLength
                lBytesProcessed = fsInput.Read(bytBuffer, 0, 4096)

                'If Encrypting write to cStream as clear text will  
                'pass through System.Security.Cryptography.CryptoStream.
                'If Decrypting write to cStream as cipher text will 
                'pass through System.Security.Cryptography.CryptoStream.
                cStream.Write(bytBuffer, 0, lBytesProcessed)

                lPosition = lPosition + lBytesProcessed
            Loop
            'Close System.Security.Cryptography.CryptoStream.
            cStream.Close()
            'Close FileStreams.
            fsInput.Close()
            fsOutput.Close()

        Catch ex As System.Exception When Err.Number = 53
        Catch ex As Exception
            'Any other exceptions.
            fsInput.Close()
            fsOutput.Close()
            If Direction = CryptoAction.ActionDecrypt Then
                'A more generic catchblock
                'that catches any other exception that may occur.
                DW(ex.ToString)
            Else
                ex.ToString()
                DW(ex.ToString)
            End If
        End Try
    End Sub
    Public Function encrypt(Src As String) As Boolean
        Dim bReturn As Boolean = False
        Try
            Dim bytKey() As Byte 'Encryption Key for CryptoService Provider
            Dim bytIV() As Byte  'Initialization Vector for CryptoService Provider.
            bytKey = CreateKey("YOUR_KEY_PASSWORD")
            bytIV = CreateIV("YOUR_IV_PASSWORD")

            EncryptOrDecryptFile(Src, Src & ".enc", bytKey, bytIV, CryptoAction.ActionEncrypt)
            bReturn = True
        Catch ex As Exception
            DW(ex.ToString())
            bReturn = False
        End Try
        Return bReturn
    End Function

    Public Function decrypt(src As String) As Boolean
        Dim bReturn As Boolean
        Try
            Dim bytKey() As Byte 'Encryption Key for CryptoService Provider
            Dim bytIV() As Byte  'Initialization Vector for CryptoService Provider.
            bytKey = CreateKey("YOUR_KEY_PASSWORD")
            bytIV = CreateIV("YOUR_IV_PASSWORD")

            EncryptOrDecryptFile(src, src & ".dec", bytKey, bytIV, CryptoAction.ActionDecrypt)
            Try
                System.IO.File.Delete(src)
                System.IO.File.Move(src & ".dec", src)
            Catch ex As Exception
                DW(ex.ToString())
            End Try
        Catch ex As Exception
            DW(ex.ToString())
        End Try
        Return bReturn
    End Function
End Class
Public Class clsGroup

End Class
