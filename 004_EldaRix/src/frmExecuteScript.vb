''' <summary>
''' Runs one remote script (ScriptsRoot\name, as frmRemoteScript saves it) on a list of
''' computers through remoteExec, one after another on a background thread, showing what each
''' run prints and how it ended.
''' </summary>
Public Class frmExecuteScript
    Public Structure ComputerNames
        Public ComputerName As String
        Public GroupName As String
    End Structure

    Private mComputers As List(Of ComputerNames)
    Private mScript As String

    Public Sub New(ByVal Computers As List(Of ComputerNames), ByVal ScriptName As String)
        InitializeComponent()
        mComputers = Computers
        mScript = ScriptName
        Me.Text = "Running " & ScriptName
        For Each cn As ComputerNames In Computers
            Dim itm As New ListViewItem(cn.ComputerName)
            itm.SubItems.Add(cn.GroupName)
            itm.SubItems.Add("Waiting")
            lstComputers.Items.Add(itm)
        Next
    End Sub

    Private Sub frmExecuteScript_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim Runner As New Threading.Thread(AddressOf RunAll)
        Runner.IsBackground = True
        Runner.Start()
    End Sub

    ''' <summary>
    ''' Each computer is pinged first when PS.PingFirst is on, then the script is started hidden
    ''' and waited for; its last output line (normally the exit code) is its result.
    ''' </summary>
    Private Sub RunAll()
        For i As Integer = 0 To mComputers.Count - 1
            Dim Index As Integer = i
            Dim cn As ComputerNames = mComputers(i)
            SetResult(Index, "Running")
            Try
                If PS.PingFirst AndAlso Not sPing(cn.ComputerName) Then
                    SetResult(Index, "Did not answer a ping")
                    AddOutput(cn.ComputerName & ": did not answer a ping, skipped")
                    Continue For
                End If
                ' Credentials are stored under the computer's name, so an address is looked up.
                Dim HostName As String = cn.ComputerName
                If IsRealIP(cn.ComputerName) Then
                    Try
                        Dim Found As String = GroupSettings.GetHostNameFromIP(cn.ComputerName, cn.GroupName)
                        If Found <> "" Then HostName = Found
                    Catch ex As Exception
                        DW(ex.ToString)
                    End Try
                End If
                Dim rExec As New remoteExec
                AddHandler rExec.OutPut, Sub(text As String)
                                             AddOutput(text)
                                             SetResult(Index, If(text.StartsWith(HostName & ": "), text.Substring(Len(HostName) + 2), text))
                                         End Sub
                rExec.StartScripting(cn.ComputerName, mScript, cn.GroupName, HostName, False, True)
                Dim m1 As New VNCScanSettings.MaintenanceLogs
                m1.AddLog(cn.ComputerName, mScript & "(Remote Script)", "Launched remote script: " & mScript)
            Catch ex As Exception
                SetResult(Index, "Failed: " & ex.Message)
                AddOutput(cn.ComputerName & ": " & ex.Message)
                DW(ex.ToString)
            End Try
        Next
        AddOutput("All computers done.")
    End Sub

    Private Sub SetResult(ByVal Index As Integer, ByVal Result As String)
        OnForm(Sub() lstComputers.Items(Index).SubItems(2).Text = Result)
    End Sub

    Private Sub AddOutput(ByVal Text As String)
        OnForm(Sub() txtOutput.AppendText(Text & vbCrLf))
    End Sub

    Private Sub OnForm(ByVal Work As MethodInvoker)
        Try
            If Me.IsDisposed Then Exit Sub
            If Me.InvokeRequired Then Me.BeginInvoke(Work) Else Work()
        Catch ex As Exception
            ' The window was closed while scripts still ran.
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
