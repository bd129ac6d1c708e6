''' <summary>
''' Various utility functions.
''' </summary>
Public Class clsGeneral
    ''' <summary>
    ''' Decrypts the given string
    ''' </summary>
    ''' <param name="sToDecrypt">The text to be decrytped</param>
    ''' <param name="Password">The password with which the string was encrypted</param>
    ''' <returns>decrypted string</returns>
    Public Shared Function Decrypt(ByVal sToDecrypt As String, ByVal Password As String) As String
        ' ECB encrypts each 8-byte block independently with the key alone, so Encrypt and Decrypt
        ' must both use this mode to round-trip.
        Const CipherMode As Security.Cryptography.CipherMode = System.Security.Cryptography.CipherMode.ECB
        Dim keyArr As Byte()

        Try
            Dim encryptedBytes As Byte() = System.Convert.FromBase64String(sToDecrypt)


            ' Hash the password with MD5
            Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
            ' The 16-byte MD5 digest of the password's ASCII bytes becomes the Triple DES key, so
            ' the same password always yields the same key; Encrypt derives it the same way.
            keyArr = md5.ComputeHash(System.Text.Encoding.ASCII.GetBytes(Password))

            ' Decrypt the string
            Dim tDesAlg As New System.Security.Cryptography.TripleDESCryptoServiceProvider
            tDesAlg.Key = keyArr
            tDesAlg.Mode = CipherMode
            Dim decryptor As System.Security.Cryptography.ICryptoTransform = tDesAlg.CreateDecryptor
            ' The plaintext is read back as ASCII, matching Encrypt, which encoded it that way;
            ' characters outside ASCII were already turned into '?' before encryption.
            Return System.Text.Encoding.ASCII.GetString(decryptor.TransformFinalBlock(encryptedBytes, 0, encryptedBytes.Length))
        Catch ex As Exception
            ' Bad Base64 input, a wrong password that fails the padding check, or any other error
            ' gives an empty string, the same value an encrypted empty string decrypts to.
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Encrypts the given string
    ''' </summary>
    ''' <param name="sToEncrypt">String to encrypt</param>
    ''' <param name="Password">Password to use for encryption</param>
    ''' <returns>encrypted string</returns>
    Public Shared Function Encrypt(ByVal sToEncrypt As String, ByVal Password As String) As String
        Const CipherMode As Security.Cryptography.CipherMode = System.Security.Cryptography.CipherMode.ECB
        ' Converting to bytes happens outside the Try, so an exception here reaches the caller
        ' instead of producing an empty string.
        Dim bytes() As Byte = System.Text.Encoding.ASCII.GetBytes(sToEncrypt)
        Dim keyArr As Byte()

        Try

            ' Hash the password with MD5
            Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
            keyArr = md5.ComputeHash(System.Text.Encoding.ASCII.GetBytes(Password))

            ' Encrypt the string
            Dim tDesAlg As New System.Security.Cryptography.TripleDESCryptoServiceProvider
            tDesAlg.Key = keyArr
            tDesAlg.Mode = CipherMode
            Dim encryptor As System.Security.Cryptography.ICryptoTransform = tDesAlg.CreateEncryptor
            ' The cipher bytes are returned as Base64 text, which is the form Decrypt expects as
            ' input.
            Return System.Convert.ToBase64String(encryptor.TransformFinalBlock(bytes, 0, bytes.Length))
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

#Region "Utilities"


    Public Shared Function GetLocalIPAddress() As String
        Try

            ' Resolves the local host name and takes the first address in its list; any lookup
            ' failure, including an empty list, returns an empty string.
            Return System.Net.Dns.GetHostByName(System.Net.Dns.GetHostName).AddressList(0).ToString
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    Public Shared Function IsRealIP(ByVal _IPAddress As String) As Boolean
        Try
            System.Net.IPAddress.Parse(_IPAddress)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function NBTStatInfo(ByVal ip As String) As String
        Dim nbtProcess As Process = Nothing
        Try
            Dim address As System.Net.IPAddress = Nothing
            ' Parsing first and passing address.ToString() means only normalized address text
            ' reaches the command line; unparseable input returns Nothing without starting a
            ' process.
            If Not System.Net.IPAddress.TryParse(ip, address) Then
                Return Nothing
            End If

            nbtProcess = New Process
            Dim filename As String = Environment.GetFolderPath(Environment.SpecialFolder.System) + "\cmd.exe"
            nbtProcess.StartInfo.FileName = filename
            ' /C makes cmd run nbtstat against the remote address and then exit.
            nbtProcess.StartInfo.Arguments = "/C nbtstat -A " & address.ToString()
            nbtProcess.StartInfo.RedirectStandardOutput = True
            nbtProcess.StartInfo.UseShellExecute = False
            nbtProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            nbtProcess.Start()
            ' The wait is capped at one second, but ReadToEnd below still blocks until the process
            ' closes its output stream.
            nbtProcess.WaitForExit(1000)

            Dim text As String = nbtProcess.StandardOutput.ReadToEnd
            Return text
        Catch ex As Exception
            Debug.WriteLine(ex.ToString)
            ' Any failure is written to debug output and reported as Nothing, the same value an
            ' invalid address gives.
            Return Nothing
        Finally
            ' Disposal runs on every path, including the early return for an invalid address,
            ' where nbtProcess is still Nothing and is skipped.
            If (nbtProcess IsNot Nothing) Then
                nbtProcess.Dispose()
                nbtProcess = Nothing
            End If
        End Try

    End Function


    ''' <summary>
    ''' Returns the owner name of each explorer.exe process on the target computer, read over WMI;
    ''' there is one entry per process, so a user with two explorer processes appears twice and a
    ''' computer with none gives an empty list.
    ''' </summary>
    Public Function LoggedOnUser(ByVal MyComputer As String, ByVal UserName As String, ByVal Password As String, ByVal GroupName As String) As ArrayList

        Dim logged As New ArrayList


        Dim myConnection As Management.ConnectionOptions = New Management.ConnectionOptions()
        Dim myScope As Management.ManagementScope
        Dim thePath As String = "\\" & MyComputer & "\root\cimv2"
        Dim myValues() As String
        myValues = GetUserName(GroupName, MyComputer)
        Dim logdinUser As String
        ' Credentials are chosen in order: the explicit UserName and Password, then the first two
        ' values from GetUserName if both are non-empty, otherwise the caller's own identity.
        If Not String.IsNullOrEmpty(UserName) Then
            myConnection.Username = UserName
            myConnection.Password = Password
            myScope = New Management.ManagementScope(thePath, myConnection)
        ElseIf myValues(0) <> "" And myValues(1) <> "" Then
            myConnection.Username = myValues(0)
            myConnection.Password = myValues(1)
            myScope = New Management.ManagementScope(thePath, myConnection)
        Else
            myScope = New Management.ManagementScope(thePath)
        End If
        Dim slctQuery As New Management.SelectQuery("SELECT * FROM Win32_Process")
        Dim processes = New Management.ManagementObjectSearcher(myScope, slctQuery)
        Dim pc As Management.ManagementObject
        For Each pc In processes.Get
            If Trim(pc.Properties("Name").Value) = "explorer.exe" Then
                ' A failure for one process is swallowed so the remaining processes are still
                ' checked.
                Try
                    Dim ownerInfo(2) As Object
                    Dim varIsErr = pc.InvokeMethod("GetOwner", ownerInfo)
                    ' After GetOwner fills the array, element 0 holds the user name and element 1
                    ' the domain; only the name is kept.
                    If UBound(ownerInfo) > 0 Then
                        logdinUser = ownerInfo(0)
                    End If
                    logged.Add(logdinUser)
                Catch ex As Exception

                End Try

            End If

        Next
        Return logged
    End Function

#End Region

End Class
