Imports System.Windows.Forms

Public Class dlgGetTabName

  ''' <summary>
  ''' Stays Nothing unless OK is clicked, so check DialogResult first.
  ''' </summary>
  Public NewTabName As String

  Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
    NewTabName = Trim(txtTabName.Text)
    Me.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.Close()
  End Sub

  Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

End Class
