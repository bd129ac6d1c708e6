''' <summary>
''' Hosts a WebBrowser control in a COM-visible form that loads a home page or a given address and
''' reloads it periodically. Every navigation follows one path: a caller sets CurrAddress and starts
''' a short-lived thread on NavCurrent. NavCurrent switches to the UI thread and then calls
''' Browser.Navigate. CurrAddress is the shared state: the public Navigate methods, the toolbar
''' buttons, BeforeNavigate2 and the five-minute timer all read or write it. The constructor writes
''' a per-user registry setting for the embedded browser before the controls exist, and DW appends
''' diagnostic lines to a daily log file.
''' </summary>
<ComClass()> _
Public Class SelrolioBrowser

    Public vers As String

    Dim HomeAddress As String

    ''' <summary>
    ''' Holds the address the next NavCurrent call will load. BeforeNavigate2 overwrites it on every
    ''' navigation, so it also follows link clicks.
    ''' </summary>
    Public CurrAddress As String
    Dim ShouldDebug As Boolean = True

    ''' <summary>
    ''' Because this field is declared WithEvents, assigning it in the constructor connects
    ''' tm_refresh_Elapsed. With no SynchronizingObject, Elapsed runs on a thread-pool thread.
    ''' </summary>
    Dim WithEvents tm_refresh As System.Timers.Timer

    Dim CurrDaysLeft As Integer

    Property DaysLeft() As Integer
        Get
            Return (CurrDaysLeft)
        End Get
        Set(ByVal value As Integer)
            CurrDaysLeft = value
        End Set
    End Property

    ''' <summary>
    ''' Appends one timestamped line to a log beside the executable. Any failure, such as a locked
    ''' file, is swallowed so logging never interrupts navigation.
    ''' </summary>
    Sub DW(Text As String)
        Try
            If ShouldDebug = True Then
                Try

                    ' The file name is the machine name plus year, month and day without zero
                    ' padding, so each machine gets one file per day; True opens the file in
                    ' append mode.
                    Dim FileWrite1 As New System.IO.StreamWriter(Application.StartupPath & "\" & Environment.MachineName.ToString & "." & Now.Year & "." & Now.Month & "." & Now.Day & ".log", True)
                    FileWrite1.WriteLine(Now.ToString & " - " & Text)

                    FileWrite1.Dispose()
                Catch ex As Exception

                End Try
            End If

        Catch ex As Exception

        End Try
    End Sub


    Property CurrentAddress() As String
        Get
            Return (CurrAddress)
        End Get
        Set(ByVal value As String)
            CurrAddress = value
        End Set
    End Property

    Property HomePage() As String
        Get
            Return (HomeAddress)
        End Get
        Set(ByVal value As String)
            HomeAddress = value
        End Set
    End Property

    ''' <summary>
    ''' This is why the reload button and the timer reload the page the user actually reached.
    ''' </summary>
    Private Sub Browser_BeforeNavigate2(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_BeforeNavigate2Event) Handles Browser.BeforeNavigate2
        CurrAddress = e.uRL
    End Sub

    Private Sub Browser_DocumentComplete(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_DocumentCompleteEvent)
        Try
            txtAddress.Text = e.uRL
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Browser_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Dim Registered As Boolean = False
    ''' <summary>
    ''' Shows the current home page in the address box and leaves HomeAddress unchanged.
    ''' </summary>
    Public Sub Navigate2(IsRegistered As Boolean)
        Registered = IsRegistered
        Try

            Dim TestBlacklistValue As Object = 0
            Dim TestWhitelistValue As Object = ""

            CurrAddress = HomeAddress

            ' The worker thread only posts NavCurrent back to the UI thread and exits, so this
            ' method returns without waiting for the page.
            Dim S22 As New System.Threading.Thread(AddressOf NavCurrent)
            S22.Start()

            txtAddress.Text = HomeAddress
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Makes Address the new home page but does not update the address box; Navigate3 does both.
    ''' </summary>
    Public Sub Navigate(Address As String, IsRegistered As Boolean)
        Registered = IsRegistered
        Try

            Dim TestBlacklistValue As Object = 0
            Dim TestWhitelistValue As Object = ""

            CurrAddress = Address

            Dim S22 As New System.Threading.Thread(AddressOf NavCurrent)
            S22.Start()


            HomeAddress = Address
        Catch ex As Exception
        End Try

    End Sub
    Public Sub Navigate3(Address As String, IsRegistered As Boolean)
        Registered = IsRegistered
        Try

            Dim TestBlacklistValue As Object = 0
            Dim TestWhitelistValue As Object = ""

            CurrAddress = Address

            Dim S22 As New System.Threading.Thread(AddressOf NavCurrent)
            S22.Start()

            txtAddress.Text = Address


            HomeAddress = Address
        Catch ex As Exception
        End Try

    End Sub
    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        Try
            Browser.GoBack()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForward.Click
        Try
            Browser.GoForward()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Try

            CurrAddress = HomeAddress
            Dim NAT As New System.Threading.Thread(AddressOf NavCurrent)
            NAT.Start()


        Catch ex As Exception
        End Try

    End Sub

    Private Sub txtAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddress.Click

    End Sub

    Private Sub txtAddress_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress.KeyDown
        Dim key As Integer = e.KeyCode

    End Sub

    Private Sub Browser_NavigateError(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NavigateErrorEvent)

    End Sub

    Private Sub Browser_NewWindow2(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NewWindow2Event)
    End Sub

    Private Sub Browser_NewWindow3(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NewWindow3Event)
    End Sub

    Private Sub Browser_WindowClosing(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_WindowClosingEvent) Handles Browser.WindowClosing
        'We must control Closing Actions and avoid special sites tricks!
        Try
            e.cancel = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SelrolioBrowser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Form.CheckForIllegalCrossThreadCalls = False
        Browser.Silent = True
        Brs2.Silent = True
    End Sub

    ''' <summary>
    ''' Reloads CurrAddress as it stands, which is normally the last page the control started
    ''' loading.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try

            Dim ST As New System.Threading.Thread(AddressOf NavCurrent)
            ST.Start()

        Catch ex As Exception

        End Try
    End Sub
    Public Function Ver() As String

        Return ("33038")

    End Function

    Public Sub New()
        ' This is set before any worker thread starts. NavCurrent marshals its Browser call
        ' back to the UI thread.
        Form.CheckForIllegalCrossThreadCalls = False


        'Force Internet Explorer 11!!!!
        Try
            Dim RegKey As String = "SOFTWARE\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION"
            ' CreateSubKey opens the key if it already exists, so building the form again only
            ' rewrites the same values.
            Dim RKY1 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RegKey)
            ' The value is keyed by executable file name and applies only to a process with that
            ' name. Writing it before InitializeComponent puts it in place before the browser
            ' control is created.
            RKY1.SetValue("vncscan.exe", 11001, Microsoft.Win32.RegistryValueKind.DWord)
            RKY1.SetValue("venm.exe", 11001, Microsoft.Win32.RegistryValueKind.DWord)
            RKY1.Flush()
            RKY1.Close()
        Catch ex As Exception
            'Fail silently as we are running in a restrictive enviroment
        End Try

        DW("Created new SimpleBrowser")

        InitializeComponent()

        DW("Init Components complete for SimpleBrowser")

        tm_refresh = New System.Timers.Timer

        ' 5 × 60000 ms = 300000 ms, so Elapsed fires every five minutes.
        tm_refresh.Interval = (5 * 60000)

        tm_refresh.Start()

    End Sub

    Private Sub Browser_Enter_1(sender As Object, e As EventArgs) Handles Browser.Enter

    End Sub

    ''' <summary>
    ''' Stops the timer so that no Elapsed call arrives after the controls are gone.
    ''' </summary>
    Private Sub SelrolioBrowser_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        If tm_refresh IsNot Nothing Then
            tm_refresh.Stop()
            tm_refresh.Dispose()
        End If
    End Sub

    Private Sub Brs2_BeforeNavigate2(sender As System.Object, e As AxSHDocVw.DWebBrowserEvents2_BeforeNavigate2Event) Handles Brs2.BeforeNavigate2



    End Sub

    Private Sub Brs2_Enter(sender As Object, e As EventArgs) Handles Brs2.Enter

    End Sub

    Private Sub tm_refresh_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles tm_refresh.Elapsed
        Try
            Dim ShouldRefresh As String = ""
            Using RKR As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\VNCScan")
                ' GetValue returns Nothing when the value is absent, and VB compares Nothing as
                ' equal to "", so a missing value acts like an empty one.
                ShouldRefresh = RKR.GetValue("Refresh")
            End Using
            ' Any non-empty Refresh value turns periodic reloading off.
            If ShouldRefresh = "" Then
                ' InStr returns 0 when the text is absent, so a reload happens only while the
                ' current address contains this page path and any other page is left alone.
                If InStr(CurrAddress, "www.selrolio.com/blog/?ver=") <> 0 Then
                    Dim TsT As New System.Threading.Thread(AddressOf NavCurrent)
                    TsT.Start()

                End If

            End If
        Catch ex As Exception
            'We might not need to refresh so we silently fail if needed
        End Try
    End Sub
    ''' <summary>
    ''' Reads CurrAddress only once it runs on the UI thread, so it loads whatever value is current
    ''' at that moment.
    ''' </summary>
    Public Sub NavCurrent()
        Dim TestBlacklistValue As Object = 0
        Dim TestWhitelistValue As Object = ""


        Try
            ' BeginInvoke queues this same method on the UI thread and returns at once; the queued
            ' call sees InvokeRequired as False and reaches Navigate.
            If Me.InvokeRequired Then
                Me.BeginInvoke(New MethodInvoker(AddressOf NavCurrent))
                Return
            End If
            Browser.Navigate(CurrAddress)
        Catch ex As Exception
            ' Logs the error instead of rethrowing it, so a failed navigation never reaches the
            ' thread that called this method.
            DW("NavCurrent failed: " & ex.Message)
        End Try

    End Sub


End Class
