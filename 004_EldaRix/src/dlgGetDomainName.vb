' Modal prompt that collects a domain name and an Active Directory flag, then closes with OK or
' Cancel.
Imports System.Windows.Forms

Public Class dlgGetDomainName

  Public DomainName As String
  Public ActiveDirectory As Boolean


  Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
    ' Both public fields are set only on OK, so callers should read them only after ShowDialog
    ' returns DialogResult.OK.
    DomainName = txtNewDomain.Text
    ActiveDirectory = chkAD.Checked
    Me.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.Close()
  End Sub

  Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

End Class
