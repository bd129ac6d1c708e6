' Runs the licence gate shown at start-up: it either closes at once when a stored registration is
' valid, or shows the days left in a 30-day trial kept as an encrypted date in the current user's
' registry. Load first reads the stored name and serial through CheckKey1, and falls back to
' CheckTime when they fail or the KGFound flag is set. CheckTime sets the shared Expires and
' DaysLeft values, which the Closing handler and cmdOK_Click later read. cmdOK_Click either
' validates newly typed details through KeyGen and chk and saves them, or continues the trial.
Imports System
Imports System.IO
Imports System.Net.Mail
Imports System.Threading
Imports System.Timers
Imports System.Web
Imports System.Web.Mail
Imports System.Runtime.InteropServices
Imports System.IO.IsolatedStorage
Imports Microsoft.Win32
Imports System.ComponentModel
Public Class frmPleaseRegister

    Private WithEvents tm As New Timers.Timer
    ''' <summary>
    ''' Set to True only in Button1_Click, after a successful recheck while KGFound is False.
    ''' </summary>
    Private CanTry As Boolean

    Private Sub frmPleaseRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' A reset.tmp file next to the executable clears KGFound once; deleting the file means
            ' the reset applies to a single start, and any file error is ignored so loading goes
            ' on.
            If File.Exists(Application.StartupPath & "\" & "reset.tmp") Then
                File.Delete(Application.StartupPath & "\" & "reset.tmp")
                PS.KGFound = False
            End If
        Catch ex As Exception

        End Try
        tm.Interval = 500
        ' Or evaluates both sides, so CheckKey1 always runs and sets Me.Name and SN; the form
        ' closes without a trial check only when the key passes and KGFound is False.
        If Not (CheckKey1()) Or PS.KGFound Then
            Bar2.Maximum = 30
            Bar2.Minimum = 0
            Dim ret As Integer = (CheckTime())
            ' Only 1 to 30 counts as time left: for example ret = 12 gives bar 12 and "You have 12
            ' days left.", while 0, negative or above 30 shows Expired with an empty bar.
            If ret > 0 And ret < 31 Then
                Bar2.Value = ret
                lblTimeLeft.Text = "You have " & ret & " days left."
            Else
                Bar2.Value = 0
                lblTimeLeft.Text = "*** Expired ***"
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Function CheckTime() As Integer
        ' Today's date as year:month:day, encrypted; stored as the trial start on a first run or a
        ' restart.
        Dim chk As String = Encrypt(Now.Year & ":" & Now.Month & ":" & Now.Day, "vncscan")

        Dim su As RegistryKey

        Dim Path As String = Impersonate.i2
        Dim Name As String = "DriverHashv201"
        Dim dd As String
        Try
            su = Registry.CurrentUser.CreateSubKey(Path)
            dd = su.GetValue(Name)
        Catch ex As Exception

        End Try
        ' A missing value comes back as Nothing, which VB compares equal to "", so it is treated
        ' as a first run and gives a full 30 days.
        If dd = "" Then
            su.SetValue(Name, chk)
            Expires = (Now.AddDays(30))
            DaysLeft = 30
            su.Flush()
            Return DaysLeft
        End If

        Try
            ' A stored value that cannot be decrypted counts as expired and is not overwritten.
            dd = Decrypt(dd, "vncscan")
        Catch
            DaysLeft = 0
            Return DaysLeft
        End Try
        Try
            Dim arr() As String = Split(dd, ":")
            Expires = (New DateTime(arr(0), arr(1), arr(2)).AddDays(30))
            ' Days truncates toward zero: a start date 10.5 days ago puts Expires 19.5 days ahead,
            ' so DaysLeft is 19.
            DaysLeft = Expires.Subtract(Now).Days

        Catch
            DaysLeft = 0
            Return DaysLeft
        End Try

        ' From 16 days past expiry (DaysLeft -16, i.e. 46 days after the stored start), the trial
        ' restarts from today; -15 through 0 stays expired.
        If (DaysLeft) < (0 - 15) Then
            su.SetValue(Name, chk)
            Expires = (Now.AddDays(30))
            DaysLeft = 30
            su.Flush()
        End If
        Return DaysLeft
    End Function

    Private Function CheckKey1() As Boolean
        Dim KName As String = ""
        Dim KSN As String = ""
        ini.rad += d3
        Try
            Dim su As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\VNCScan")
            KName = CStr(su.GetValue("Name"))
            KSN = CStr(su.GetValue("SN"))

        Catch
        End Try

        ' Only both values empty returns False here; a single empty one goes on to decryption.
        If KName = "" And KSN = "" Then
            Return False
        Else
            Try
                ' The stored name is decrypted with the serial as key, so a wrong serial normally
                ' throws or yields "" and fails.
                KName = Decrypt(KName, KSN)
            Catch
                KName = ""
            End Try
            If KName = "" Then
                Return False
            Else
                ' Me.Name and the shared SN are set before the checks, so they keep these values
                ' even when validation then fails.
                Me.Name = KName
                SN = KSN
                If ValidSN(KName) Then
                    ' InStr returns a position, and any nonzero position reads as True, so a
                    ' decrypted name containing "TBM" is rejected.
                    If InStr(Me.Name, "TBM") Then
                        Return False
                    End If
                Else
                    Return False
                End If

                Dim FName As String
                Dim Mult As Integer
                ' KName is already known to be non-empty, so this jumps only on an empty serial;
                ' the function then ends without a Return and yields False.
                If (KName = "" Or KSN = "") Then GoTo Done
                FName = GetName(KSN, Mult)
                GSN(KName)
                Dim CCheck As Boolean = True

                ' All four checks must pass: the decrypted length must equal both Mult from
                ' GetName and Ieft(), and its first four letters must match FName ignoring case.
                If Len(KName) <> Mult Then CCheck = False
                If GetLeft(UCase(KName), 4) <> UCase(FName) Then CCheck = False

                If Len(KName) <> Ieft() Then CCheck = False
                If Not Corr(KName) Then CCheck = False

                If CCheck Then
                    Return True
                Else
                    Return False
                End If

            End If
        End If

Done:

    End Function

    Private Sub frmPleaseRegister_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' End stops the whole process, so an expired trial cannot get past this form however it is
        ' closed.
        If (DaysLeft) < 1 Then
            End
        End If
    End Sub

    Private Sub cmdBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim p As New System.Diagnostics.Process
        p.StartInfo.FileName = "http://www.vendor.example/"
        p.Start()
    End Sub

    Private Sub cmdRunTrial_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' frmRegister is shown modelessly, and the loop pumps messages until it hides; only then
        ' is the stored key checked again.
        Dim f As New frmRegister
        f.Show()
        While f.Visible
            Application.DoEvents()
        End While
        If CheckKey1() Then
            If Not PS.KGFound Then CanTry = True
            Me.Close()
        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim p As New System.Diagnostics.Process
        p.StartInfo.FileName = "http://www.vendor.example/"
        p.Start()
    End Sub

    Private Sub R_Register_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles R_Register.CheckedChanged
        GroupBox2.Enabled = R_Register.Checked
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If R_Register.Checked Then

            'register
            If KeyGen() Then 'kg run
                MsgBox("Invalid key - Keygen detected!")
                PS.KGFound = True
                PS.Flush()
                Application.Exit()
            End If
            If chk() Then 'chk reg info

                ' The details are written to both the registry and settings.xml; registry errors
                ' are ignored.
                Try
                    Dim su As RegistryKey
                    su = Registry.CurrentUser.CreateSubKey("SOFTWARE\VNCScan")
                    su.SetValue("Name", txtName.Text)
                    su.SetValue("SN", txtSN.Text)
                    su.Flush()

                Catch
                End Try

                Dim XMLF As New clsXML.Settings("VNCScan", Application.StartupPath & "\settings.xml")
                XMLF.SaveSettingStr("VNCScan_Options", "Name", txtName.Text)
                XMLF.SaveSettingStr("VNCScan_Options", "SN", txtSN.Text)

                rg = True
                ' A restart is needed because the stored key is checked only in Load.
                MsgBox("Thank you for registering VNCScan Console.  You will need to exit the program and start it again for the changes to take effect.")
                End
            Else
                MsgBox("Invalid key or serial.  Try copy/paste from the registraion email.", MsgBoxStyle.Critical, "Invalid registration information.")
            End If
        Else
            'run trial
            If (DaysLeft) < 1 Then
                MsgBox("Your trial time has expired.  Please support the development of this product by purchasing a license.")
                Dim p As New System.Diagnostics.Process
                p.StartInfo.FileName = "http://www.vendor.example/venm/pricing.html"
                p.Start()
                End
            Else
                Me.Close()
            End If
        End If
    End Sub

    Private Function KeyGen() As Boolean
        ' Returns True when the flag is already set, or when any running process name contains
        ' "keygen" in any letter case.
        Dim iFound As Boolean = False

        If PS.KGFound Then Return True
        For Each p As Process In Process.GetProcesses()
            Dim str As String = p.ProcessName
            If InStr(LCase(p.ProcessName), "keygen") Then iFound = True
        Next
        Return iFound
    End Function

    Private Function chk() As Boolean
        ' An empty name or serial falls through to the end, so the function yields False.
        If txtSN.Text = "" Or txtName.Text = "" Then
        Else
            Dim CCheck As Boolean = True
            Dim DKey As String
            Try
                DKey = Decrypt(txtName.Text, txtSN.Text)
            Catch
                DKey = ""

            End Try
            If DKey = "" Then
                Return False
            Else

                Try
                    ' The ControlKey value is removed before validation, and a missing value or
                    ' any other error is ignored.
                    aKey.DeleteValue("ControlKey")
                Catch
                End Try
                If Not ValidSN(DKey) Then
                    Return False
                End If

                Dim FName As String
                Dim Mult As Integer

                FName = GetName(txtSN.Text, Mult)
                GSN(txtName.Text)

                If InStr(DKey, "TBM") Then
                    Return False
                End If

                ' This check is stricter than CheckKey1: the last three characters of the
                ' decrypted text must be numeric.
                If Not IsNumeric(GetRight(DKey, 3)) Then
                    Return False
                End If
                If Len(DKey) <> Mult Then CCheck = False
                If GetLeft(UCase(DKey), 4) <> UCase(FName) Then CCheck = False
                If Len(DKey) <> Ieft() Then CCheck = False
                If Not Corr(DKey) Then CCheck = False
                Return CCheck
            End If
        End If
    End Function

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        End
    End Sub

    Private Sub Bar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Bar1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    Private Sub Bar2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bar2.Click
        ' KGFound is cleared in memory only, without the PS.Flush call that cmdOK_Click makes.
        PS.KGFound = False
        MsgBox("Reset Success")
    End Sub
End Class
