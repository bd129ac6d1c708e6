''' <summary>
''' Changes a Windows account's password on a set of computers handed to the constructor, as a
''' multi-page wizard. Load lists the computers, skipping blank names, and fills the login boxes in
''' one of two ways: from AdminUser and AdminPassword when they were set, or else from GetUserName
''' for the first computer. Page 2 requires both new-password boxes to match. Leaving page 3 starts
''' one ChangePass thread per listed computer. Those threads share Finished and Count to find the
''' last one to report, which restores the cursor and enables Finish, and every step goes through
''' Status into a list that cmdPrint writes to a text file.
''' </summary>
Public Class frmWindowsPasswordWizard
    ''' <summary>
    ''' Computer names as given to the constructor; entries may be empty strings, which Load leaves
    ''' out.
    ''' </summary>
    Dim Computers As ArrayList
    Dim cp As String
    Dim admUser As String
    Dim admPass As String

    ''' <summary>
    ''' When set to a non-empty value before the form loads, Load splits it into user name and
    ''' domain and fills the login boxes from it and AdminPassword instead of looking credentials
    ''' up.
    ''' </summary>
    Property AdminUser() As String
        Get
            Return admUser
        End Get
        Set(ByVal value As String)
            admUser = value
        End Set
    End Property

    Property AdminPassword() As String
        Get
            Return admPass
        End Get
        Set(ByVal value As String)
            admPass = value
        End Set
    End Property

    Private Sub chkUseAlternate_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseAlternate.CheckedChanged
        ' Enabling the group makes the alternate login boxes editable; Load checks this option
        ' whenever it fills them from a lookup.
        AuthGroup.Enabled = True
    End Sub

    Private Sub chkUseCurrent_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseCurrent.CheckedChanged
        AuthGroup.Enabled = False
    End Sub

    Public Sub New(ByVal _Computers As ArrayList)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Computers = _Computers

    End Sub
    ''' <summary>
    ''' Count of worker threads that have already reported in; reset to zero before each run.
    ''' </summary>
    Dim Finished As Integer
    Dim Count As Integer
    Private Sub frmWindowsPasswordWizard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Worker threads started per computer read the wizard's boxes directly, so cross-thread
        ' checks are turned off for the whole form; they change the list views, cursor and wizard
        ' buttons on the form's thread.
        Control.CheckForIllegalCrossThreadCalls = False
        Count = Computers.Count
        Finished = 0
        Try
            For I = 0 To Computers.Count - 1
                ' Blank names are skipped; an error while reading ends the loop quietly and keeps
                ' the entries added so far.
                If Computers.Item(I) <> "" Then
                    Dim lvi As New ListViewItem
                    lvi.Text = Computers.Item(I)
                    lvi.ImageIndex = 0
                    lstComputers.Items.Add(lvi)
                End If
            Next
        Catch ex As Exception

        End Try
        ' Taken from the list view so that skipped blank names are not counted as threads to wait
        ' for.
        Count = lstComputers.Items.Count
        If lstComputers.Items.Count = 0 Then
            MsgBox("Can't reboot without any computers!")
            ' With no computers the message is shown during Load and the form then closes as soon
            ' as it is first shown.
            AddHandler Me.Shown, Sub() Me.Close()
        End If
        Try
            If admUser <> "" Then
                ' Element 0 of the split goes to the user box and element 1 to the domain box.
                Dim Sp() As String = SplitDomain(admUser)
                txtWinUserName.Text = Sp(0)
                txtDomain.Text = Sp(1)
                txtWinPassword.Text = admPass
            Else
                ' Pull the username/password
                Dim sp() As String = GetUserName(SelectedGroup, Computers.Item(0))
                If InStr(sp(0), "\") Then
                    Dim sp1() As String = Split(sp(0), "\")
                    Try
                        txtDomain.Text = sp1(0)
                    Catch ex As Exception

                    End Try
                    Try
                        txtWinUserName.Text = sp1(1)
                    Catch ex As Exception

                    End Try
                    Try
                        txtWinPassword.Text = sp(1)
                    Catch ex As Exception

                    End Try
                Else
                    txtWinUserName.Text = sp(0)
                    ' Without a backslash the domain box gets the literal text %HOST%.
                    txtDomain.Text = "%HOST%"
                    Try
                        txtWinPassword.Text = sp(1)
                    Catch ex As Exception

                    End Try
                End If
                ' Checking this fires chkUseAlternate_CheckedChanged, which enables the login
                ' group so the looked-up values can be edited.
                chkUseAlternate.Checked = True
            End If

        Catch ex As Exception
            'Something went wrong
        End Try
    End Sub

    Private Sub Wizard1_CancelButtonClick(sender As Object, e As EventArgs) Handles Wizard1.CancelButtonClick
        Me.Close()
    End Sub

    Private Sub WizardPage3_NextButtonClick(sender As Object, e As ActiproSoftware.Wizard.WizardPageCancelEventArgs) Handles WizardPage3.NextButtonClick
        ' Threads start when either the new user name or the new password is filled in; with both
        ' empty no thread starts.
        If txtNewUserName.Text <> "" Or txtNewPassword.Text <> "" Then
            'Everything is fine
            Finished = 0
            Me.Cursor = Cursors.WaitCursor
            Wizard1.Cursor = Cursors.WaitCursor
            ' Finish stays disabled until the last ChangePass thread re-enables it.
            Wizard1.FinishButtonEnabled = False
            WizardPage4.FinishButtonEnabled = ActiproSoftware.Wizard.WizardButtonEnabledDefault.[True]
            WizardPage4.BackButtonEnabled = ActiproSoftware.Wizard.WizardButtonEnabledDefault.[True]
            For a = 0 To lstComputers.Items.Count - 1
                ' The thread name carries the computer name, which is the only way ChangePass
                ' learns which machine to update.
                Dim t As New Threading.Thread(AddressOf ChangePass)
                t.Name = lstComputers.Items(a).Text
                t.Start()
            Next
        End If
    End Sub
    Private Sub ChangePass()
        Dim Name As String = Threading.Thread.CurrentThread.Name
        Status("Updating password on " & Name, 0)
        OnWindowThread(Me, Sub()
        Try
            For i = 0 To lstComputers.Items.Count - 1
                If lstComputers.Items(i).Text = Name Then
                    ' Image index 1 marks this computer as being worked on.
                    lstComputers.Items(i).ImageIndex = 1
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
                       End Sub)
        Dim w As New Selrolio.clsWMI(Name)
        Dim results As Boolean
        ' Alternate credentials are passed when that option is chosen and a login name is filled in.
        If chkUseAlternate.Checked And txtWinUserName.Text <> "" Then
            results = w.ChangeWindowsPassword(txtNewUserName.Text, txtNewPassword.Text, txtWinUserName.Text, txtWinPassword.Text)
        Else
            'No alternate credentials
            results = w.ChangeWindowsPassword(txtNewUserName.Text, txtNewPassword.Text)
        End If
        If results Then
            Status("Password changed for " & Name, 0)
        Else
            ' LastError from the helper is appended so the log shows why that machine failed.
            Status("Failed to change password on " & Name & " - " & w.LastError, 2)
        End If
        OnWindowThread(Me, Sub()
        ' The last thread to report finds Finished equal to Count - 1. With three computers, the
        ' first two see 0 and 1 and only increment it, and the third sees 2 and restores the
        ' cursors and Finish.
        If Finished >= Count - 1 Then
            Wizard1.Cursor = Cursors.Default
            Me.Cursor = Cursors.Default
            WizardPage4.FinishButtonEnabled = ActiproSoftware.Wizard.WizardButtonEnabledDefault.[Default]
            Wizard1.FinishButtonEnabled = True
            Status("Finished updating the computers", 0)
        Else
            Finished += 1
        End If
                       End Sub)
    End Sub
    'Little sub to add to the status list
    Private Sub Status(ByVal Message As String, ByVal Level As Integer)
        ' A call from a worker thread is passed to the form's thread and this call then exits, so
        ' items are added to lstStatus only on the form's thread.
        If Me.InvokeRequired Then
            OnWindowThread(Me, Sub() Status(Message, Level))
            Exit Sub
        End If
        Dim lvi As New ListViewItem
        lvi.Text = Message
        ' Level doubles as the image index, which cmdPrint maps back to a prefix: 0 message, 1
        ' warning, 2 error.
        lvi.ImageIndex = Level
        lstStatus.Items.Add(lvi)
        Try
            ' Scrolls the list so the newest line stays in view.
            lstStatus.Items(lstStatus.Items.Count - 1).EnsureVisible()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub WizardPage4_FinishButtonClick(sender As Object, e As EventArgs) Handles WizardPage4.FinishButtonClick
        Me.Close()
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Try
            'Write all to a log file in the path
            Dim Path As String = Application.StartupPath & "\log.txt"
            ' False overwrites any earlier log.txt in the application folder rather than appending
            ' to it.
            Dim sw As New System.IO.StreamWriter(Path, False)
            Dim s As String
            For a = 0 To lstStatus.Items.Count - 1
                Select Case lstStatus.Items(a).ImageIndex
                    Case 0
                        'Message
                        s = "Message: "
                    Case 1
                        'Warning
                        s = "Warining: "
                    Case 2
                        s = "**ERROR: "
                End Select
                s += lstStatus.Items(a).Text
                sw.WriteLine(s)
            Next
            sw.Flush()
            sw.Close()
            ' Opens the written file in Notepad; any error, such as an unwritable folder, is
            ' swallowed and nothing opens.
            Process.Start("notepad.exe", Path)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub WizardPage2_NextButtonClick(sender As Object, e As ActiproSoftware.Wizard.WizardPageCancelEventArgs) Handles WizardPage2.NextButtonClick
        If txtNewPassword.Text <> txtNewPassword2.Text Then
            MsgBox("Your passwords to not match")
            ' Cancelling the Next keeps the wizard on page 2 until both password boxes match.
            e.Cancel = True
            Wizard1.SelectedPage = WizardPage2
        End If
    End Sub
End Class
