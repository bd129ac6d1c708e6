Imports System.Windows.Forms

''' <summary>
''' Creates a managed group kept in step with an Active Directory path: scans of the group add the
''' computers found under the path (frmMain.StartScan, frmScanning).
''' </summary>
Public Class dlgNewADGroup

  Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
    Dim GroupName As String = Trim(txtGroupName.Text)
    Dim Path As String = Trim(txtADPath.Text)
    If GroupName = "" Or Path = "" Then
      MsgBox("Please enter a group name and the Active Directory path (for example OU=Computers,DC=example,DC=com).")
      Exit Sub
    End If
    GroupName = MakeNice(GroupName)
    If UCase(Strings.Left(Path, 7)) = "LDAP://" Then Path = Mid(Path, 8)
    Try
      If GroupSettings.GroupExists(GroupName) Then
        MsgBox("A group named " & GroupName & " already exists.")
        Exit Sub
      End If
      GroupSettings.AddGroup(GroupName)
      GroupSettings.SyncADPath(GroupName) = Path
      GroupSettings.SyncAD(GroupName) = True
      DW("New Active Directory group " & GroupName & " for " & Path)
    Catch ex As Exception
      DW("Error creating the AD group " & GroupName & ": " & ex.ToString)
      MsgBox("The group could not be created: " & ex.Message)
      Exit Sub
    End Try
    Me.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.Close()
  End Sub

  Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

End Class
