''' <summary>
''' Lists saved RunAs accounts from clsPassBook in a sorted drop-down and lets the menus add Windows
''' or VNC accounts or delete the selected one. After each add or delete, FillLabels reloads the
''' list from clsPassBook instead of editing it in place.
''' </summary>
Public Class frmAuth

  
  Private Sub frmAuth_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ' The saved accounts are listed as the window opens.
    FillLabels()
  End Sub
  Private Sub FillLabels()

    Dim objAccounts As New ArrayList
    Dim cPB As New clsPassBook

    ' The drop-down is rebuilt from scratch on each call, and empty entries are skipped.
    objAccounts = cPB.ListAccounts("ALL")

    cmbAccounts.Items.Clear()

    For Each strAccount As String In objAccounts
      If strAccount <> "" Then
        cmbAccounts.Items.Add(strAccount)
      End If

    Next

    ' Sorting is turned on after filling, so index 0 below is the alphabetically first account.
    cmbAccounts.Sorted = True

    ' Delete is enabled only when an account exists, and one is then selected.
    If cmbAccounts.Items.Count > 0 Then

      mnuDelete.Enabled = True
      cmbAccounts.SelectedIndex = 0

    Else

      mnuDelete.Enabled = False

    End If

  End Sub

  Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click

    ' Confirmation is asked only when no account has been added.
    If cmbAccounts.Items.Count < 1 Then

      If MsgBox("Are you sure?  You haven't added any RunAs accounts yet.", MsgBoxStyle.YesNo) = vbYes Then
        Me.Close()
      End If

    Else

      Me.Close()

    End If

  End Sub

  Private Sub mnuDelete_Click(sender As Object, e As EventArgs) Handles mnuDelete.Click

    Dim cPB As New clsPassBook

    ' Deletes whichever account is currently selected in the drop-down.
    cPB.DeleteAccount(cmbAccounts.SelectedItem)

    FillLabels()

  End Sub

  Private Sub AddWindowsAccountToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddWindowsAccountToolStripMenuItem.Click

    ' Windows accounts are stored with type "SMB".
    AddAccount("SMB")

  End Sub

  Private Sub AddVNCAccountToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddVNCAccountToolStripMenuItem.Click

    ' VNC accounts are stored with type "VNC".
    AddAccount("VNC")

  End Sub

  ''' <summary>Asks for an account and stores it with its type, only when the dialog returns OK.</summary>
  Private Sub AddAccount(ByVal AccountType As String)

    Dim objNewForm As New frmNewRunAs

    If objNewForm.ShowDialog() = Windows.Forms.DialogResult.OK Then

      Dim cPB As New clsPassBook

      cPB.AddAccount(objNewForm.txtName.Text, objNewForm.txtUserName.Text, objNewForm.txtPassword.Text, AccountType)

      FillLabels()

    End If

  End Sub

End Class
