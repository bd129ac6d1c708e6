Module main
    Sub Main()
        ' Both settings must be made before any window is created. Run returns when frmMain
        ' closes.
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Application.Run(New frmMain)
        ' frmMain's closing saves and stops its work; the process ends then, with any worker thread
        ' still running, as the closing's End once did.
        End
    End Sub
End Module
