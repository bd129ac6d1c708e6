<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScanning
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lstFound = New System.Windows.Forms.ListView()
        Me.colHost = New System.Windows.Forms.ColumnHeader()
        Me.colIP = New System.Windows.Forms.ColumnHeader()
        Me.colPing = New System.Windows.Forms.ColumnHeader()
        Me.colVNC = New System.Windows.Forms.ColumnHeader()
        Me.colRDP = New System.Windows.Forms.ColumnHeader()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.Worker = New System.ComponentModel.BackgroundWorker()
        Me.SuspendLayout()
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(12, 9)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(420, 20)
        Me.lblStatus.Text = "Preparing the scan..."
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 32)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(420, 18)
        '
        'lstFound
        '
        Me.lstFound.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstFound.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colHost, Me.colIP, Me.colPing, Me.colVNC, Me.colRDP})
        Me.lstFound.FullRowSelect = True
        Me.lstFound.Location = New System.Drawing.Point(12, 58)
        Me.lstFound.Name = "lstFound"
        Me.lstFound.Size = New System.Drawing.Size(420, 200)
        Me.lstFound.View = System.Windows.Forms.View.Details
        '
        'columns
        '
        Me.colHost.Text = "Computer"
        Me.colHost.Width = 130
        Me.colIP.Text = "IP Address"
        Me.colIP.Width = 110
        Me.colPing.Text = "Ping"
        Me.colPing.Width = 55
        Me.colVNC.Text = "VNC"
        Me.colVNC.Width = 55
        Me.colRDP.Text = "RDP"
        Me.colRDP.Width = 55
        '
        'cmdStop
        '
        Me.cmdStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStop.Location = New System.Drawing.Point(357, 266)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(75, 25)
        Me.cmdStop.Text = "Stop"
        Me.cmdStop.UseVisualStyleBackColor = True
        '
        'Worker
        '
        Me.Worker.WorkerReportsProgress = True
        Me.Worker.WorkerSupportsCancellation = True
        '
        'frmScanning
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 301)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.lstFound)
        Me.Controls.Add(Me.cmdStop)
        Me.MinimumSize = New System.Drawing.Size(360, 220)
        Me.Name = "frmScanning"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scanning"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lstFound As System.Windows.Forms.ListView
    Friend WithEvents colHost As System.Windows.Forms.ColumnHeader
    Friend WithEvents colIP As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPing As System.Windows.Forms.ColumnHeader
    Friend WithEvents colVNC As System.Windows.Forms.ColumnHeader
    Friend WithEvents colRDP As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdStop As System.Windows.Forms.Button
    Friend WithEvents Worker As System.ComponentModel.BackgroundWorker
End Class
