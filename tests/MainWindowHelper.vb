Imports Microsoft.Win32

''' <summary>
''' Starts the program's main window as main.vb does, on a settings root chosen the way a user
''' chooses it (HKCU\SOFTWARE\VNCScan\SettingsDataPath, read by frmMain's New), and answers the
''' start's prompts as a new user does: the trial prompt with "Continue the trial", the service
''' account prompt with Cancel.
''' </summary>
Friend Module MainWindowHelper

    Private PreviousRoot As Object

    Function StartMainWindow(ByVal root As String) As EldaRix.frmMain
        IO.Directory.CreateDirectory(root)
        Dim k As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\VNCScan")
        PreviousRoot = k.GetValue("SettingsDataPath")
        k.SetValue("SettingsDataPath", root)
        k.Close()

        ' The trial prompt is shown from frmMain's New, which waits for it in its own DoEvents
        ' loop; this timer ticks in that loop and answers the prompt.
        Dim answer As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler answer.Tick, AddressOf AnswerPrompts
        answer.Start()
        Try
            Dim f As New EldaRix.frmMain
            f.Show()
            Dim until As Date = Now.AddSeconds(30)
            Do Until (f.Visible AndAlso f.WindowState <> FormWindowState.Minimized) OrElse Now > until
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            For i As Integer = 1 To 20
                Application.DoEvents()
            Next
            Return f
        Finally
            answer.Stop()
            answer.Dispose()
        End Try
    End Function

    Private Sub AnswerPrompts(ByVal sender As Object, ByVal e As EventArgs)
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not frm.Visible Then Continue For
            Select Case frm.GetType().Name
                Case "frmPleaseRegister"
                    CType(frm.Controls.Find("R_Continue", True)(0), RadioButton).Checked = True
                    CType(frm.Controls.Find("cmdOK", True)(0), Button).PerformClick()
                Case "frmServiceAccount"
                    CType(frm.Controls.Find("cmdCancel", True)(0), Button).PerformClick()
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Closes the main window as the user does (its FormClosing saves the settings and stops its
    ''' timers), with the windows it left open, and puts back the registry's settings root.
    ''' </summary>
    Sub CloseMainWindow(ByVal f As EldaRix.frmMain)
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If frm IsNot f Then
                Try
                    frm.Close()
                Catch
                End Try
            End If
        Next
        f.Close()
        f.Hide()
        For i As Integer = 1 To 20
            Application.DoEvents()
        Next
        Dim k As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\VNCScan")
        If PreviousRoot Is Nothing Then
            k.DeleteValue("SettingsDataPath", False)
        Else
            k.SetValue("SettingsDataPath", PreviousRoot)
        End If
        k.Close()
    End Sub

End Module
