Imports System.Drawing.Imaging

''' <summary>
''' A picture of one computer's screen taken over VNC, shown and, on request, saved to a file the
''' user picks.
''' </summary>
Public Class frmSnapShot
    Private mComputer As String
    Private mGroup As String

    Public Sub New(ByVal Computer As String, ByVal GroupName As String)
        InitializeComponent()
        mComputer = Computer
        mGroup = GroupName
        Me.Text = "Snapshot of " & Computer
    End Sub

    Private Sub frmSnapShot_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        TakeSnapshot()
    End Sub

    ''' <summary>
    ''' Connects where frmMain's VNC connection goes: the stored IP when the computer or its group
    ''' is set to use it, else the name; the stored VNC port, else 5900.
    ''' </summary>
    Private Sub TakeSnapshot()
        Dim Address As String = mComputer
        Dim Port As String = "5900"
        Try
            Dim IP As String = gComputer.IPAddress(mComputer, mGroup)
            If ShouldUseIP(mComputer, mGroup) And IP <> "" And IP <> "..." Then Address = IP
            If Val(gComputer.PortNum(mComputer, mGroup)) > 0 Then Port = gComputer.PortNum(mComputer, mGroup)
        Catch ex As Exception
            DW("frmSnapShot " & mComputer & ": " & ex.Message)
        End Try
        lblStatus.Text = "Capturing " & Address & ":" & Port & "..."
        Application.DoEvents()
        Try
            Dim Old As Image = picSnapshot.Image
            picSnapshot.Image = CaptureScreen(Address, Port)
            If Old IsNot Nothing Then Old.Dispose()
            lblStatus.Text = "Snapshot of " & mComputer & " taken " & Now.ToString
            cmdSave.Enabled = True
        Catch ex As Exception
            lblStatus.Text = "Could not capture " & mComputer & ": " & ex.Message
            DW("frmSnapShot " & mComputer & ": " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The VNC frame renderer reads the screen from the computer's VNC server; it throws when no
    ''' VNC server answers there.
    ''' </summary>
    Private Function CaptureScreen(ByVal Address As String, ByVal Port As String) As Bitmap
        Return clsThumbNail.VncFrame.Capture(Address, CInt(Port))
    End Function

    ''' <summary>
    ''' Writes the snapshot to FileName, as JPEG or bitmap when the name ends so, else PNG.
    ''' </summary>
    Public Sub SaveSnapshot(ByVal FileName As String)
        Dim Format As ImageFormat = ImageFormat.Png
        Select Case LCase(IO.Path.GetExtension(FileName))
            Case ".jpg", ".jpeg"
                Format = ImageFormat.Jpeg
            Case ".bmp"
                Format = ImageFormat.Bmp
        End Select
        picSnapshot.Image.Save(FileName, Format)
        DW("Saved the snapshot of " & mComputer & " to " & FileName)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim sfd As New SaveFileDialog()
        sfd.Filter = "PNG image (*.png)|*.png|JPEG image (*.jpg)|*.jpg|Bitmap (*.bmp)|*.bmp"
        sfd.FileName = mComputer & " " & Format(Now, "yyyy-MM-dd HHmm") & ".png"
        If sfd.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            SaveSnapshot(sfd.FileName)
            lblStatus.Text = "Saved " & sfd.FileName
        Catch ex As Exception
            MsgBox("Could not save the snapshot: " & ex.Message)
        End Try
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        TakeSnapshot()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
