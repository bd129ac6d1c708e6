' Stand-in for Cjwdev.ActiveDirectory.Dialogs.SelectAdContainerDialog, written from frmImportAD,
' its only caller. The real dialog browses the containers of an Active Directory domain, which is
' not here: this one asks for the container path in a text box and returns it, or Cancel.

Namespace Cjwdev.ActiveDirectory.Dialogs

    Public Class SelectAdContainerDialog
        Inherits Global.System.Windows.Forms.CommonDialog

        Public Property Title As String = "Select a container"
        Public Property DomainName As String = ""
        Public Property Username As String = ""
        Public Property Password As String = ""
        Public Property SelectedContainerPath As String = ""

        Public Overrides Sub Reset()
            SelectedContainerPath = ""
        End Sub

        Protected Overrides Function RunDialog(ByVal hwndOwner As IntPtr) As Boolean
            Using frm As New Global.System.Windows.Forms.Form
                Dim lbl As New Global.System.Windows.Forms.Label
                Dim txt As New Global.System.Windows.Forms.TextBox
                Dim btnOK As New Global.System.Windows.Forms.Button
                Dim btnCancel As New Global.System.Windows.Forms.Button
                frm.Text = Title
                frm.FormBorderStyle = Global.System.Windows.Forms.FormBorderStyle.FixedDialog
                frm.StartPosition = Global.System.Windows.Forms.FormStartPosition.CenterParent
                frm.MinimizeBox = False
                frm.MaximizeBox = False
                frm.ShowInTaskbar = False
                frm.ClientSize = New Size(360, 100)
                lbl.SetBounds(10, 10, 340, 18)
                lbl.Text = "Container path" & If(DomainName <> "", " in " & DomainName, "") & ":"
                txt.SetBounds(10, 30, 340, 20)
                txt.Text = SelectedContainerPath
                btnOK.Text = "OK"
                btnOK.DialogResult = Global.System.Windows.Forms.DialogResult.OK
                btnOK.SetBounds(194, 65, 75, 23)
                btnCancel.Text = "Cancel"
                btnCancel.DialogResult = Global.System.Windows.Forms.DialogResult.Cancel
                btnCancel.SetBounds(275, 65, 75, 23)
                frm.Controls.AddRange(New Global.System.Windows.Forms.Control() {lbl, txt, btnOK, btnCancel})
                frm.AcceptButton = btnOK
                frm.CancelButton = btnCancel
                If frm.ShowDialog() <> Global.System.Windows.Forms.DialogResult.OK OrElse Trim(txt.Text) = "" Then Return False
                SelectedContainerPath = Trim(txt.Text)
                Return True
            End Using
        End Function
    End Class

End Namespace
