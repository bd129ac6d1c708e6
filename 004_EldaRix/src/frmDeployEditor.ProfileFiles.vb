' Builds a deployment profile folder on disk from the editor form's settings and imports the
' generated settings into the local registry. CreateRegFile starts the shared RegFile text with a
' header, AppendSetting adds one value line per setting while also saving it to the settings file,
' and WriteFinalRegfile writes the finished text out. CreateProfile expects RegFile to be complete
' before it calls WriteFinalRegfile, then calls WriteIniFiles, which rereads that file and imports
' copies of it under numbered registry keys through generated command scripts. Common files, a key
' file, a custom .reg, an optional ACL file and the selected flavor are then placed in the profile
' folder.
Imports System.IO
Imports Microsoft.Win32

Partial Public Class frmDeployEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only an exactly empty name is refused; a name made of spaces passes and becomes a folder
    ''' name. MyProfileName and MyProfileFolder are form fields set here and read later by
    ''' WriteIniFiles, so they must be assigned before it runs.
    ''' </summary>
    Private Sub CreateProfile()
        If (txtProfileName.Text = "") Then
            MsgBox("Could not create a profile with no name!")
            Return
        End If
        DW("Creating the profile " & txtProfileName.Text)
        MyProfileName = txtProfileName.Text
        ' Example: with AllProfilesFolder "C:\P" and name "Lab", the folder is C:\P\Lab and the
        ' reg file is C:\P\Lab\Lab.reg, the same path WriteIniFiles rebuilds from the text box.
        MyProfileFolder = AllProfilesFolder & "\" & MyProfileName
        Dim MyProfileRegFile As String = MyProfileFolder & "\" & MyProfileName & ".reg"
        Try
            If (Directory.Exists(MyProfileFolder) = False) Then
                Directory.CreateDirectory(MyProfileFolder)
                Module1.DW("Creating " & MyProfileFolder)
            End If
        Catch ex As Exception
            ' Folder creation errors are passed on unchanged, so the method stops before any file
            ' is written.
            Throw
        End Try
        WriteFinalRegfile(MyProfileRegFile)
        ' The registry import step runs unless the first five characters of Flavor are "Ultra"; it
        ' must follow WriteFinalRegfile because it reads the file just written.
        If (Microsoft.VisualBasic.Left(Flavor, 5) <> "Ultra") Then
            WriteIniFiles()
        End If


        'Process the files in AllProfiles\common
        Dim CommonPath = PushPathFolder & "\common"
        ' Removing these two files from the common folder first keeps them out of the copy loop
        ' below; the profile's custom.reg is produced separately further on.
        Try
            If (IO.File.Exists(CommonPath & "\custom.reg")) Then
                IO.File.Delete(CommonPath & "\custom.reg")
            End If
            If (IO.File.Exists(CommonPath & "\ultravnc.ini")) Then
                IO.File.Delete(CommonPath & "\ultravnc.ini")
            End If
        Catch ex As Exception

        End Try

        'Copy the other files in the common folder to the profile folder.
        Dim dir(500) As FileInfo
        Dim idx As Integer
        Dim di As New DirectoryInfo(CommonPath)
        ' GetFiles replaces the 501-slot array, so UBound follows the real file count; with no
        ' files it is -1 and the loop is skipped. The common folder must exist, since a missing
        ' folder makes GetFiles throw and nothing here catches it.
        dir = di.GetFiles
        For idx = 0 To UBound(dir)
            Try
                ' Existing profile files are overwritten, and a file that fails to copy is skipped
                ' without notice.
                IO.File.Copy(dir(idx).FullName(), MyProfileFolder & "\" & dir(idx).Name(), True)
            Catch ex As Exception
            End Try
        Next

        'Copy the rc4.key file
        If (IO.File.Exists(txtRC4Path.Text())) Then
            Try
                IO.File.Copy(txtRC4Path.Text(), MyProfileFolder & "\rc4.key", True)
            Catch ex As Exception
            End Try
        Else
            Try
                IO.File.Copy(PushPathFolder & "\ultra\rc4.key", MyProfileFolder & "\rc4.key", True)
            Catch ex As Exception

            End Try
        End If

        ' The chosen reg path is saved even if the file does not exist, so the next run shows the
        ' same entry.
        SettingsFile.SaveSettingStr("Settings", "RegFilePath", txtRegFile.Text)

        'Copy the custom.reg file
        Try
            ' When the user's file exists it is copied and then patched; otherwise a new file is
            ' written from scratch. An error in either branch ends in the message box below.
            If (IO.File.Exists(txtRegFile.Text)) Then
                IO.File.Copy(txtRegFile.Text(), MyProfileFolder & "\custom.reg", True)

                'Check the custom.reg to see if the dsm plugin has a value assigned.  If not, set it.

                Try
                    Dim sr As New StreamReader(MyProfileFolder & "\custom.reg")
                    Dim data As String = sr.ReadToEnd
                    sr.Close()

                    ' The search lowercases the file and looks for the quoted name, so "DSMPlugin"
                    ' in any letter case counts as present and the file is left as copied.
                    If (InStr(data.ToLower(), Chr(34) & "dsmplugin" & Chr(34)) = 0) Then
                        ' The writer truncates custom.reg, which is why the whole original text is
                        ' held in data and written back ahead of the added section. No REGEDIT4
                        ' header is added here, since the copied file keeps its own.
                        Dim sw2 As New StreamWriter(MyProfileFolder & "\custom.reg")

                        Dim RegFile As String = ""

                        RegFile = data & vbCrLf

                        RegFile = RegFile & "[HKEY_CURRENT_USER\SOFTWARE\orl\winvnc3\default]" & vbCrLf
                        ' The same binary value is written in the other branch; the backslash at
                        ' each line end continues the hex list on the next line in .reg syntax.
                        RegFile = RegFile & """DSMPlugin""=hex:6d,73,72,63,34,70,6c,75,67,69,6e,5f,6e,6f,72,65,67,2e,64,73,6d,\" & vbCrLf
                        RegFile = RegFile & "   00,00,00,00,00,00,00,00,b0,fd,7f,fc,07,30,c0,14,9c,6c,f7,cf,cb,44,80,00,a0,\" & vbCrLf
                        RegFile = RegFile & "   fd,7f,00,00,00,00,00,00,00,00,00,a0,fd,7f,88,81,14,fd,01,51,a7,fd,00,00,00,\" & vbCrLf
                        RegFile = RegFile & "   00,68,ff,1f,c0,88,e3,78,fd,b0,65,a7,fd,00,00,00,00,88,e3,78,fd,00,9c,6c,f7,\" & vbCrLf
                        RegFile = RegFile & "   d5,3c,42,80,00,00,00,00,10,2f,06,80,00,2e,06,80,dc,9b,6c,f7,03,00,00,00,10,\" & vbCrLf
                        RegFile = RegFile & "   a7,46,80,60,2c,37,fd,68,53,8f,00,01,00,00,00,00,00,00,00,00,00,00,00,00,ae,\" & vbCrLf
                        RegFile = RegFile & "   46,80,60,2c,37,fd,01,00,00,00,70,d1,62,fe,40,74,8c,fe,cc,fc,af,00,04,00,00,\" & vbCrLf
                        RegFile = RegFile & "   00,40,ff,af,00,00,70,d8,77,c0,4f,d3,77,ff,ff,ff,ff,50,ff,af,00,e5,d3,2d,7c,\" & vbCrLf
                        RegFile = RegFile & "   d8,ce,2e,7c,ba,44,2e,7c,1c,ff,af,00,01,00,00,00,00,00,00,00,00,00,00,00,90,\" & vbCrLf
                        RegFile = RegFile & "   a6,13,00,00,00,00,00,58,56,8f,00,5a,00,17,00,11,01,00,00,40,9c,00,00,00,00,\" & vbCrLf
                        RegFile = RegFile & "   00,00,42,36,69,15,a6,02,00,00" & vbCrLf

                        ' WriteLine adds one more line break after the trailing vbCrLf, leaving a
                        ' blank last line.
                        sw2.WriteLine(RegFile)
                        sw2.Flush()
                        sw2.Close()
                    End If
                Catch ex As Exception

                End Try

            Else
                'There is no custom.reg specified in settings.  Provide a dummy.

                Dim RegFile As String = "REGEDIT4" & vbCrLf & vbCrLf

                ' Same key and binary value as the patch above, preceded here by the REGEDIT4
                ' header and a blank line because this file has no other content.
                RegFile = RegFile & "[HKEY_CURRENT_USER\SOFTWARE\orl\winvnc3\default]" & vbCrLf
                RegFile = RegFile & """DSMPlugin""=hex:6d,73,72,63,34,70,6c,75,67,69,6e,5f,6e,6f,72,65,67,2e,64,73,6d,\" & vbCrLf
                RegFile = RegFile & "   00,00,00,00,00,00,00,00,b0,fd,7f,fc,07,30,c0,14,9c,6c,f7,cf,cb,44,80,00,a0,\" & vbCrLf
                RegFile = RegFile & "   fd,7f,00,00,00,00,00,00,00,00,00,a0,fd,7f,88,81,14,fd,01,51,a7,fd,00,00,00,\" & vbCrLf
                RegFile = RegFile & "   00,68,ff,1f,c0,88,e3,78,fd,b0,65,a7,fd,00,00,00,00,88,e3,78,fd,00,9c,6c,f7,\" & vbCrLf
                RegFile = RegFile & "   d5,3c,42,80,00,00,00,00,10,2f,06,80,00,2e,06,80,dc,9b,6c,f7,03,00,00,00,10,\" & vbCrLf
                RegFile = RegFile & "   a7,46,80,60,2c,37,fd,68,53,8f,00,01,00,00,00,00,00,00,00,00,00,00,00,00,ae,\" & vbCrLf
                RegFile = RegFile & "   46,80,60,2c,37,fd,01,00,00,00,70,d1,62,fe,40,74,8c,fe,cc,fc,af,00,04,00,00,\" & vbCrLf
                RegFile = RegFile & "   00,40,ff,af,00,00,70,d8,77,c0,4f,d3,77,ff,ff,ff,ff,50,ff,af,00,e5,d3,2d,7c,\" & vbCrLf
                RegFile = RegFile & "   d8,ce,2e,7c,ba,44,2e,7c,1c,ff,af,00,01,00,00,00,00,00,00,00,00,00,00,00,90,\" & vbCrLf
                RegFile = RegFile & "   a6,13,00,00,00,00,00,58,56,8f,00,5a,00,17,00,11,01,00,00,40,9c,00,00,00,00,\" & vbCrLf
                RegFile = RegFile & "   00,00,42,36,69,15,a6,02,00,00" & vbCrLf

                Dim sw As New StreamWriter(MyProfileFolder & "\custom.reg")
                sw.WriteLine(RegFile)
                sw.Flush()
                sw.Close()
            End If
        Catch ex As Exception
            MsgBox("Error copying the custom reg file.  Error was: " & vbCrLf & ex.Message)
        End Try


        'Write out other files that need to be copied down
        If (chkWindowsLogon.Checked = True) Then
            ' acl.txt is written only when Windows logon is checked and the ACL box has text;
            ' write errors are ignored.
            If (txtACL.Text <> "") Then
                Try
                    Dim sw As New StreamWriter(MyProfileFolder & "\acl.txt")
                    sw.Write(txtACL.Text)
                    sw.Close()
                Catch ex As Exception
                End Try
            End If
        End If

        'Copy the flavor file to the folder
        GenerateLocalScript(MyProfileFolder & "\flavor.txt")

    End Sub

    ''' <summary>
    ''' Stores the selected flavor as LastFlavor in the VNCScan settings, ignoring any failure
    ''' there, then writes the same item as the single line of the file at Path. Errors in writing
    ''' that file are not caught and reach the caller.
    ''' </summary>
    Private Sub GenerateLocalScript(ByVal Path As String)

        Dim md As New clsXML.Settings("VNCScan", SettingsPath)

        Try
            md.SaveSettingStr("VNCScan_Options", "LastFlavor", cmbVNCVersion.SelectedItem)
            aKey.Flush()
        Catch ex As Exception

        End Try

        Dim sw As New StreamWriter(Path)
        sw.WriteLine(cmbVNCVersion.SelectedItem())
        sw.Flush()
        sw.Close()

    End Sub

    Private Sub WriteIniFiles()
        DW("Writing INI Files")

        Dim VNCScanNameKey As String = txtProfileName.Text
        Dim FastProfileRegFile As String = MyProfileFolder & "\" & VNCScanNameKey & ".reg"
        Dim aKey As RegistryKey
        Dim myFileContents As String
        Dim passid As Integer
        Dim stuff As String
        Dim ToPathFolder As String

        Try
            ' If opening the key fails, aKey stays Nothing, each DeleteSubKey below throws and is
            ' swallowed, and the Close is skipped.
            aKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\VNCScan")
            'Delete all key values
        Catch ex As Exception

        End Try

        DW("Deleting keys")
        Try
            ' Clears the five numbered keys so the imports below start from empty keys; a key that
            ' is absent throws and is ignored.
            aKey.DeleteSubKey("pushvnc1")
        Catch ex As Exception

        End Try
        Try
            aKey.DeleteSubKey("pushvnc2")
        Catch ex As Exception

        End Try
        Try
            aKey.DeleteSubKey("pushvnc3")
        Catch ex As Exception

        End Try
        Try
            aKey.DeleteSubKey("pushvnc4")
        Catch ex As Exception

        End Try
        Try
            aKey.DeleteSubKey("pushvnc5")
        Catch ex As Exception

        End Try

        If aKey IsNot Nothing Then aKey.Close()
        ToPathFolder = PushPathFolder
        DW("FastPushDir: " & ToPathFolder)

        'Template VNC Reg template and dataset names
        Try
            DW("Copying " & FastProfileRegFile & " to " & MyProfileFolder & "\" & MyProfileName & ".orig.reg")
            ' Keeps a copy of the unmodified file; without overwrite, the copy fails silently when
            ' an .orig.reg from an earlier run exists.
            IO.File.Copy(FastProfileRegFile, MyProfileFolder & "\" & MyProfileName & ".orig.reg")
        Catch ex As Exception

        End Try
        Try
            DW("Reading " & FastProfileRegFile)
            Dim sr As New StreamReader(FastProfileRegFile)
            myFileContents = sr.ReadToEnd()
            sr.Close()
        Catch ex As Exception
            ' A read failure is only logged, and the method carries on with whatever
            ' myFileContents holds.
            DW("Error reading " & FastProfileRegFile & " " & ex.ToString())
        End Try

        ' Every occurrence of this key path in the file text is renamed per pass, so one template
        ' produces copies under pushvnc1 to pushvnc5.
        Dim defaultSearchStr As String = "HKEY_LOCAL_MACHINE\SOFTWARE\VNCScan\temp"
        'Have to create the bat here so that we can run multiple regasms in one sequence

        Dim Temp2 As New StreamWriter(My.Computer.FileSystem.SpecialDirectories.Temp & "\vncscan.cmd", False)

        ' Each pass writes tmpN.reg and adds one silent regedit line to the script, and all three
        ' imports then run from a single Shell call. Example: pass 2 writes tmp2.reg with
        ' ...\VNCScan\pushvnc2 in place of ...\VNCScan\temp.
        For passid = 1 To 3
            Try
                'Rewrite the vncscan temp file to update it with the new values
                stuff = Replace(myFileContents, defaultSearchStr, "HKEY_LOCAL_MACHINE\SOFTWARE\VNCScan\pushvnc" & passid)
                DW("writing1 " & MyProfileFolder & "\tmp" & passid & ".reg")
                'Write the string to a temp file
                Dim sw As New StreamWriter(MyProfileFolder & "\tmp" & passid & ".reg")
                sw.Write(stuff)
                sw.Close()
            Catch ex As Exception

            End Try

            DW("Running regedit /s " & Chr(34) & MyProfileFolder & "\tmp" & passid & ".reg" & Chr(34))
            Temp2.WriteLine(Environment.SystemDirectory & "\regedit.exe /s " & Chr(34) & MyProfileFolder & "\tmp" & passid & ".reg" & Chr(34))
        Next

        Temp2.Flush()
        Temp2.Close()
        MsgBox("You may be prompted for authentication from UAC so that the registry access can happen", MsgBoxStyle.Information)
        Try
            ' Wait = True blocks until the script ends, before the script is rewritten below.
            Shell(My.Computer.FileSystem.SpecialDirectories.Temp & "\vncscan.cmd", AppWinStyle.Hide, True)
        Catch ex As Exception

        End Try

        DW("Trying " & MyProfileFolder & "\tmp4.reg")
        ' tmp4 and tmp5 are written only after the first script has finished, and outside any Try,
        ' so a write error here leaves the method.
        stuff = Replace(myFileContents, defaultSearchStr, "HKEY_LOCAL_MACHINE\SOFTWARE\VNCScan\pushvnc4")
        Dim sw4 As New StreamWriter(MyProfileFolder & "\tmp4.reg")
        sw4.Write(stuff)
        sw4.Close()

        stuff = Replace(myFileContents, defaultSearchStr, "HKEY_LOCAL_MACHINE\SOFTWARE\VNCScan\pushvnc5")
        Dim sw5 As New StreamWriter(MyProfileFolder & "\tmp5.reg")
        sw5.Write(stuff)
        sw5.Close()

        ' Opening with append False replaces vncscan.cmd, so the second script holds only the two
        ' remaining imports.
        Temp2 = New StreamWriter(My.Computer.FileSystem.SpecialDirectories.Temp & "\vncscan.cmd", False)
        ' passid is 4 after the loop, so this line imports tmp4.reg, and the next one tmp5.reg.
        Temp2.WriteLine(Environment.SystemDirectory & "\regedit" & " /s " & Chr(34) & MyProfileFolder & "\tmp" & passid & ".reg" & Chr(34))
        Temp2.WriteLine(Environment.SystemDirectory & "\regedit" & " /s " & Chr(34) & MyProfileFolder & "\tmp5.reg" & Chr(34))
        Temp2.Flush()
        Temp2.Close()
        ' Waits for the second script to finish before WriteFile runs.
        Shell(My.Computer.FileSystem.SpecialDirectories.Temp & "\vncscan.cmd", AppWinStyle.Hide, True)

        WriteFile()

    End Sub


    Private Sub CreateRegFile()

        ' Every case sets the same path and header, so the selected item does not change the
        ' output. Assigning RegFile here discards any text from an earlier profile; AppendSetting
        ' calls add to it afterwards.
        Select Case LCase(cmbVNCVersion.SelectedItem)
            Case "realvnc4"
                mPath = MyProfileFolder & "\settings.reg"
                RegFile = "REGEDIT4" & vbCrLf & vbCrLf & "[HKEY_LOCAL_MACHINE\SOFTWARE\VNCScan\temp]" & vbCrLf
            Case "tightvnc"
                mPath = MyProfileFolder & "\settings.reg"
                RegFile = "REGEDIT4" & vbCrLf & vbCrLf & "[HKEY_LOCAL_MACHINE\SOFTWARE\VNCScan\temp]" & vbCrLf
            Case Else
                mPath = MyProfileFolder & "\settings.reg"
                RegFile = "REGEDIT4" & vbCrLf & vbCrLf & "[HKEY_LOCAL_MACHINE\SOFTWARE\VNCScan\temp]" & vbCrLf

        End Select

        ' Only the header is written to settings.reg; write errors are logged and not raised.
        Try
            Dim sw3 As New StreamWriter(mPath)
            sw3.Write(RegFile)
            sw3.Close()
        Catch ex As Exception
            DW("Error writing " & mPath & " - " & ex.ToString)
        End Try

    End Sub


    Private Sub WriteFinalRegfile(ByVal Path As String)
        Try
            ' This is a case-sensitive exact match: only "TightVNC" moves every occurrence of the
            ' temp key to the server key before writing. Errors are logged, so WriteIniFiles may
            ' then find the file partial or missing.
            If Flavor = "TightVNC" Then
                RegFile = Replace(RegFile, "HKEY_LOCAL_MACHINE\SOFTWARE\VNCScan\temp", "HKEY_LOCAL_MACHINE\SOFTWARE\TightVNC\server")
            End If


            Dim sw3 As New StreamWriter(Path)
            DW("Creating Regfile at " & Path)
            sw3.Write(RegFile)
            sw3.Flush()
            sw3.Close()
        Catch ex As Exception
            DW("Error creating the reg file! " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one name=value line to RegFile in .reg syntax and saves the setting in the settings
    ''' file, with "1" and "0" stored there as "True" and "False". For the three password keys, the
    ''' settings copy is encrypted from the original text before Value is replaced by the Password
    ''' output, so that order must stay.
    ''' </summary>
    Private Sub AppendSetting(ByVal Key As String, ByVal Type As String, ByVal Value As String)
        Dim hexX As String
        Dim XML As String = Value
        Select Case Value
            Case "1"
                XML = "True"
            Case "0"
                XML = "False"
        End Select
        If LCase(Key) = "password" Then
            XML = Encrypt(Value, "YOUR_ENCRYPTION_KEY")
            Value = Password(Value)
        End If

        If LCase(Key) = "passwordviewonly" Then
            XML = Encrypt(Value, "YOUR_ENCRYPTION_KEY")
            Value = Password(Value)
        End If

        If LCase(Key) = "controlpassword" Then
            XML = Encrypt(Value, "YOUR_ENCRYPTION_KEY")
            Value = Password(Value)
        End If

        Select Case UCase(Type)
            Case "REG_SZ"
                RegFile = RegFile & Chr(34) & Key & Chr(34) & "=" & Chr(34) & Value & Chr(34) & vbCrLf
            ' Example: Value "10" gives Hex(10) = "A" and the line "Key"=dword:A. Types other than
            ' the three listed add no line, but the setting is still saved.
            Case "REG_DWORD"
                If IsNumeric(Value) Then
                    hexX = Hex(Val(Value))
                End If
                RegFile = RegFile & Chr(34) & Key & Chr(34) & "=dword:" & hexX & vbCrLf
            Case "REG_BINARY"
                ' The REG_BINARY Value must already be comma-separated hex bytes, since it is
                ' copied after hex: unchanged.
                RegFile = RegFile & Chr(34) & Key & Chr(34) & "=hex:" & Value & vbCrLf
        End Select

        SettingsFile.SaveSettingStr("Settings", Key, XML)

    End Sub

    ''' <summary>
    ''' Builds eight comma-separated two-character groups from bytes 0 to 15 of the buffer after it
    ''' is passed to vncEncryptPasswd, turning each byte into a character with Chr. On Error Resume
    ''' Next makes any failing step skip ahead, keeping the text built so far.
    ''' </summary>
    Private Function Password(ByVal _Password As String) As String
        Dim sBuffer(16) As Byte

        vncEncryptPasswd(sBuffer, _Password)
        On Error Resume Next
        Password = Password & Chr(sBuffer(0)) & Chr(sBuffer(1))
        Password = Password & ","
        Password = Password & Chr(sBuffer(2)) & Chr(sBuffer(3))
        Password = Password & ","
        Password = Password & Chr(sBuffer(4)) & Chr(sBuffer(5))
        Password = Password & ","
        Password = Password & Chr(sBuffer(6)) & Chr(sBuffer(7))
        Password = Password & ","
        Password = Password & Chr(sBuffer(8)) & Chr(sBuffer(9))
        Password = Password & ","
        Password = Password & Chr(sBuffer(10)) & Chr(sBuffer(11))
        Password = Password & ","
        Password = Password & Chr(sBuffer(12)) & Chr(sBuffer(13))
        Password = Password & ","
        Password = Password & Chr(sBuffer(14)) & Chr(sBuffer(15))

    End Function

End Class
