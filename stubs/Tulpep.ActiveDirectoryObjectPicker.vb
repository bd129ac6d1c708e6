' Stand-in for Tulpep.ActiveDirectoryObjectPicker (DirectoryObjectPickerDialog, DirectoryObject),
' written from frmMain's "Active Directory picker" menu, its only caller. The real dialog browses
' Active Directory, which is not here: this one asks for the computer names in a text box (one
' per line, or separated by commas) and returns them as SelectedObjects, or Cancel.

Namespace Tulpep.ActiveDirectoryObjectPicker

    Public Enum Locations
        None = 0
        JoinedDomain = 1
    End Enum

    Public Enum ObjectTypes
        None = 0
        Computers = 1
    End Enum

    Public Class DirectoryObject
        Public Sub New(ByVal name As String, ByVal path As String)
            Me.Name = name
            Me.Path = path
        End Sub

        Public Property Name As String
        Public Property Path As String
    End Class

    Public Class DirectoryObjectPickerDialog
        Inherits Global.System.Windows.Forms.CommonDialog

        Private mSelected As DirectoryObject() = New DirectoryObject() {}

        Public Property DefaultLocations As Locations
        Public Property AllowedObjectTypes As ObjectTypes
        Public Property DefaultObjectTypes As ObjectTypes
        Public Property MultiSelect As Boolean

        Public ReadOnly Property SelectedObjects() As DirectoryObject()
            Get
                Return mSelected
            End Get
        End Property

        Public Overrides Sub Reset()
            mSelected = New DirectoryObject() {}
        End Sub

        Protected Overrides Function RunDialog(ByVal hwndOwner As IntPtr) As Boolean
            Using frm As New Global.System.Windows.Forms.Form
                Dim lbl As New Global.System.Windows.Forms.Label
                Dim txt As New Global.System.Windows.Forms.TextBox
                Dim btnOK As New Global.System.Windows.Forms.Button
                Dim btnCancel As New Global.System.Windows.Forms.Button
                frm.Text = "Select Computers"
                frm.FormBorderStyle = Global.System.Windows.Forms.FormBorderStyle.FixedDialog
                frm.StartPosition = Global.System.Windows.Forms.FormStartPosition.CenterParent
                frm.MinimizeBox = False
                frm.MaximizeBox = False
                frm.ShowInTaskbar = False
                frm.ClientSize = New Size(360, If(MultiSelect, 200, 100))
                lbl.SetBounds(10, 10, 340, 18)
                lbl.Text = If(MultiSelect, "Computer names (one per line):", "Computer name:")
                txt.Multiline = MultiSelect
                txt.AcceptsReturn = MultiSelect
                txt.ScrollBars = If(MultiSelect, Global.System.Windows.Forms.ScrollBars.Vertical, Global.System.Windows.Forms.ScrollBars.None)
                txt.SetBounds(10, 30, 340, frm.ClientSize.Height - 75)
                btnOK.Text = "OK"
                btnOK.DialogResult = Global.System.Windows.Forms.DialogResult.OK
                btnOK.SetBounds(194, frm.ClientSize.Height - 35, 75, 23)
                btnCancel.Text = "Cancel"
                btnCancel.DialogResult = Global.System.Windows.Forms.DialogResult.Cancel
                btnCancel.SetBounds(275, frm.ClientSize.Height - 35, 75, 23)
                frm.Controls.AddRange(New Global.System.Windows.Forms.Control() {lbl, txt, btnOK, btnCancel})
                frm.AcceptButton = If(MultiSelect, Nothing, btnOK)
                frm.CancelButton = btnCancel
                If frm.ShowDialog() <> Global.System.Windows.Forms.DialogResult.OK Then Return False
                Dim picked As New List(Of DirectoryObject)
                For Each n As String In txt.Text.Split(New Char() {ControlChars.Cr, ControlChars.Lf, ","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
                    If Trim(n) <> "" Then picked.Add(New DirectoryObject(Trim(n), Trim(n)))
                    If Not MultiSelect AndAlso picked.Count = 1 Then Exit For
                Next
                mSelected = picked.ToArray()
                Return picked.Count > 0
            End Using
        End Function
    End Class

End Namespace
