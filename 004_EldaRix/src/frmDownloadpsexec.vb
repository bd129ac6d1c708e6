Imports System.IO
Imports System.Web.HttpUtility
Imports RJH.Utils.WebDownload
Imports System.Threading
Public Class frmDownloadpsexec

    Private Sub Wizard1_CancelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wizard1.CancelButtonClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts the download on a separate thread so the wizard stays responsive. It then enables
    ''' Finish and Back on the second page right away, without waiting for the download to end.
    ''' </summary>
    Private Sub WizardPage1_NextButtonClick(ByVal sender As Object, ByVal e As ActiproSoftware.Wizard.WizardPageCancelEventArgs) Handles WizardPage1.NextButtonClick

        Dim tstart As Thread
        tstart = New Thread(AddressOf DownloadFile)
        tstart.Start()

        WizardPage2.FinishButtonEnabled = 1
        WizardPage2.BackButtonEnabled = 1

    End Sub

    ''' <summary>
    ''' Overwrites the fifth status entry (index 4) rather than adding a new one. DownloadFile first
    ''' adds four entries (indexes 0–3), then adds "Downloading: " at index 4, so each progress
    ''' report replaces that line in place.
    ''' </summary>
    Private Sub DownloadProgress(ByVal bytesRead As Integer, ByVal totalBytes As Integer)
        If lststatus.InvokeRequired Then
            lststatus.Invoke(New DownloadProgressHandler(AddressOf DownloadProgress), bytesRead, totalBytes)
            Return
        End If
        lststatus.Items.Item(4) = "Downloading: " & bytesRead & " bytes..."
    End Sub
    Private Sub AddStatus(ByVal text As String)
        ' Invoke is synchronous, so status lines appear in the order DownloadFile issues them.
        ' This also guarantees index 4 exists before any progress call arrives.
        If lststatus.InvokeRequired Then
            lststatus.Invoke(New Action(Of String)(AddressOf AddStatus), text)
        Else
            lststatus.Items.Add(text)
        End If
    End Sub
    Private Sub ShowFinished()
        WizardPage2.FinishButtonEnabled = 0
        WizardPage2.CancelButtonEnabled = 1
    End Sub
    Private Sub DownloadCompleted(ByVal dataDownloaded() As Byte)

    End Sub
    ''' <summary>
    ''' Runs on the worker thread. It fetches the file into memory, writes it next to the
    ''' application, and then copies it under the push folder's utils directory.
    ''' </summary>
    Private Sub DownloadFile()
        Dim wd As WebDownload
        Dim progress As DownloadProgressHandler

        Dim result As Byte()
        Dim fStream As FileStream

        Try

            AddStatus("Notice: this process will not complete if you are")
            AddStatus("behind a proxy server.  If so, please download")
            AddStatus("it from http://www.selrolio.com/venm")
            AddStatus("Downloading file...")
            wd = New WebDownload

            progress = New DownloadProgressHandler(AddressOf DownloadProgress)
            AddStatus("Downloading: ")
            result = wd.Download("https://www.selrolio.com/psexec.exe", progress)
            ' FileMode.Create truncates any earlier psexec.exe, so a rerun replaces it.
            fStream = New FileStream(Application.StartupPath & "\psexec.exe", IO.FileMode.Create)
            Try
                fStream.Write(result, 0, result.Length)
            Finally
                fStream.Close()
            End Try
            AddStatus("Download completed!")
            Try
                Dim destrootpath As String = Replace(PS.PushPath, "vnc7.cmd", "")
                AddStatus("Placing files...")

                ' Overwrite is allowed, so existing copies are replaced. A failed copy is only
                ' listed, and the run still reaches "Finished!".
                File.Copy(Application.StartupPath & "\psexec.exe", destrootpath & "utils\psexec.exe", True)

            Catch ex As Exception
                AddStatus(ex.Message)
            End Try
            AddStatus("Finished!")
            ' Wizard page changes are marshalled to the UI thread.
            Me.Invoke(New MethodInvoker(AddressOf ShowFinished))

        Catch ex As Exception

            ' Any download or save failure shows the full exception and skips the finished steps.
            ' The buttons then stay as set in WizardPage1_NextButtonClick.
            MsgBox(ex.ToString)
            Exit Sub

        End Try

    End Sub
    ''' <summary>
    ''' Clears old copies, extracts the archive with the bundled unzip tool, and copies the result
    ''' into utils. Each delete is wrapped so that a missing file is ignored.
    ''' </summary>
    Private Sub UnzipFile()

        'Establish variables.
        Dim unzipapp As String
        Dim filez, params As String
        ' Set up variables.

        filez = Application.StartupPath & "\" & "psexec.zip"

        unzipapp = Application.StartupPath & "\" & "unzip.exe"
        Try
            lststatus.Items.Add("Deleting " & Application.StartupPath & "psexec.exe")
            File.Delete(Application.StartupPath & "\psexec.exe")

        Catch ex As Exception

        End Try
        Dim destrootpath As String = Replace(PS.PushPath, "vnc7.cmd", "")
        Try
            lststatus.Items.Add("Deleting " & destrootpath & "utils\psexec.exe")
            File.Delete(destrootpath & "utils\psexec.exe")

        Catch ex As Exception

        End Try
        Try
            File.Delete(Application.StartupPath & "\readme.txt")
        Catch ex As Exception

        End Try

        ' Each path is quoted so that spaces in folder names survive the command line.
        params = """" & unzipapp & """" & "  " & """" & filez & """"

        ' Excute the Unzip runner.
        lststatus.Items.Add("Unzipping psexec.zip...")
        ' Wait is True and the timeout is -1, so this blocks until unzip exits.
        Shell(params, vbHide, True, -1)
        Try
            lststatus.Items.Add("Placing files...")

            ' No overwrite flag is set, so this relies on the earlier delete of the utils copy. If
            ' that copy still exists, the error message is added to the list.
            File.Copy(Application.StartupPath & "\psexec.exe", destrootpath & "utils\psexec.exe")

        Catch ex As Exception
            lststatus.Items.Add(ex.Message)
        End Try
        lststatus.Items.Add("Finished!")
        WizardPage2.FinishButtonEnabled = 0
        WizardPage2.CancelButtonEnabled = 1

    End Sub

    Private Sub WizardPage2_FinishButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardPage2.FinishButtonClick
        Me.Close()
    End Sub

    Private Sub frmDownloadpsexec_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Turns off cross-thread checks for the form's controls.
        Control.CheckForIllegalCrossThreadCalls = False
        Wizard1.HelpButtonEnabled = False
    End Sub
End Class
