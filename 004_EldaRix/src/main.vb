Module main
    Sub Main()
        ' Both settings must be made before any window is created. Run returns when frmMain
        ' closes.
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Application.Run(New frmMain)
    End Sub
End Module
