Public Class frmImportUsers

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Dim Finished As Boolean

    Private Sub frmImportUsers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckForIllegalCrossThreadCalls = False

    End Sub
    ''' <summary>
    ''' Pumps messages until OK or Cancel sets Finished. It returns "" after Cancel.
    ''' </summary>
    Function GetDomain() As String
        While Finished = False
            Application.DoEvents()
        End While
        Return txtDomainController.Text
    End Function

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Finished = True
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' An empty result is how a cancel is reported to the caller of GetDomain.
        txtDomainController.Text = ""
        Finished = True
    End Sub
End Class
