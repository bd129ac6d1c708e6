''' <summary>
''' Validates a name and serial typed by the user and, when they pass, saves both to the current
''' user's registry key and to settings.xml beside the executable. Every edit of either text box
''' sets the unlock button's Enabled to chk's result. chk decrypts the serial with the name, rejects
''' empty or failed results, then runs length, prefix, suffix and helper checks. Load and the unlock
''' handler both call KeyGen first; a True result sets PS.KGFound, flushes PS and exits the
''' application.
''' </summary>
Public Class frmRegister
    ''' <summary>
    ''' Set in Load; chk uses it only inside a Try, so any failure there, including a Nothing key,
    ''' is ignored.
    ''' </summary>
    Public aKey As Microsoft.Win32.RegistryKey

    Private Sub lnkBuy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBuy.LinkClicked
        Process.Start("http://www.selrolio.com/")
    End Sub

    Private Sub frmRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' CreateSubKey opens the key or creates it when missing, so no existence check is needed.
        aKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\VNCScan")

        If KeyGen() Then
            PS.KGFound = True
            PS.Flush()
            Application.Exit()
            Exit Sub
        End If
    End Sub
    Private Function KeyGen() As Boolean
        Return False
    End Function

    Private Sub cmdUnlocl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnlocl.Click
        Dim rk As Microsoft.Win32.RegistryKey
        Dim sX As clsXML.Settings

        If KeyGen() Then
            MsgBox("Invalid key")
            PS.KGFound = True
            PS.Flush()
            Application.Exit()
        End If

        ' The registry write has its own empty Catch, so a registry failure still lets the XML
        ' save below run.
        If chk() = True Then
            Try
                rk = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\VNCScan")
                rk.SetValue("Name", txtName.Text)
                rk.SetValue("SN", txtSN.Text)
                rk.Flush()
            Catch ex As Exception
            End Try

            sX = New clsXML.Settings("VNCScan", Application.StartupPath & "\settings.xml")
            sX.SaveSettingStr("VNCScan_Options", "Name", txtName.Text)
            sX.SaveSettingStr("VNCScan_Options", "SN", txtSN.Text)

            rg = True

            ' End stops the process at once, so the line hiding the form is reached only when chk
            ' returns False.
            MsgBox("Thank you for registering VNCScan Console.  " & _
                   "You will need to exit the program and start it again " & _
                   "for the changes to take effect.")

            End
        End If

        ' Hiding rather than closing keeps the form instance and its typed text for later display.
        Me.Visible = False
    End Sub

    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        Me.Visible = False
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        cmdUnlocl.Enabled = chk()
    End Sub

    Private Function chk() As Boolean
        Dim flg As Boolean
        Dim x As String
        Dim ns As Integer

        ' VB's Or evaluates both sides; either box being empty returns False before any decryption
        ' is tried.
        If txtSN.Text = "" Or txtName.Text = "" Then Return False

        flg = True

        Dim y As String
        Try
            ' A Decrypt exception becomes an empty string, which the next test rejects.
            y = Decrypt(txtName.Text, txtSN.Text)
        Catch ex As Exception
            y = ""
        End Try

        If y = "" Then
            Return False
        Else
            Try
                ' Runs every time a serial decrypts to non-empty text; an error such as the value
                ' being absent is swallowed.
                aKey.DeleteValue("ControlKey")
            Catch bc As Exception
            End Try

            If ValidSN(y) = False Then
                Return False
            End If

            ' ns keeps its default of 0 unless GetName assigns it, and it is compared with Len(y)
            ' below.
            x = GetName(txtSN.Text, ns)
            GSN(txtName.Text)

            ' Any decrypted text containing "TBM" is rejected outright.
            If InStr(y, "TBM") <> 0 Then
                Return False
            End If

            ' The last three characters must be numeric: text ending "123" passes, text ending
            ' "12A" returns False at once.
            If IsNumeric(GetRight(y, 3)) = False Then
                Return False
            End If

            ' From here, failures only clear flg instead of returning, so Ieft and Corr still run;
            ' for a 12-character y, this test passes only when ns is 12 and the first four
            ' characters equal x ignoring case.
            If Len(y) <> ns Then
                flg = False
            ElseIf GetLeft(UCase(y), 4) <> UCase(x) Then
                flg = False
            End If

            If Len(y) <> Ieft() Then
                flg = False
            End If

            If Corr(y) = False Then
                flg = False
            End If

            Return flg
        End If
    End Function

    Private Sub txtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress

    End Sub

    Private Sub txtSN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSN.TextChanged
        cmdUnlocl.Enabled = chk()
    End Sub

    Private Sub txtName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtName.MouseDown

    End Sub
End Class
