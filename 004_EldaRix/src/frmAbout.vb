' Fills an About form with the build version, the registered name and serial read from a
' current-user registry key, and a count of remaining free-upgrade or trial days. The Load handler
' sets every label. A blank registered name switches the form to its trial text. The close buttons
' hide and then dispose the form. The link handlers open a web page or a mail client through the
' shell and ignore any failure.
Imports System
Imports Microsoft.Win32
Imports clsXML




Public Class frmAbout
  Inherits System.Windows.Forms.Form


  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call
  End Sub

  Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Dim objXMLSettings As Settings

    Me.Text = "About VNCScan Console " & Application.ProductVersion
    Me.lblVersion.Text = "Build " & Application.ProductVersion



    ' ********************************* Registry settings
    Dim regKey As RegistryKey

    regKey = Registry.CurrentUser.CreateSubKey("Software\vncscan")

    regKey = Registry.CurrentUser.CreateSubKey("Software\vncscan")


    objXMLSettings = New clsXML.Settings("VNCScan", SettingsPath)


    Try
      Try
        ' CreateSubKey creates the key if it is absent. On a first run GetValue then returns
        ' Nothing, the name label ends up empty, and the trial branch below takes over.
        regKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\VNCScan")
        Me.lblRegName.Text = regKey.GetValue("Name")
        Me.lblSerialNum.Text = regKey.GetValue("SN")

      Catch ex As Exception

      End Try
      ' A negative count is clamped, so -5 is shown as "Free upgrades for 0 more days".
      If UpgDate < 0 Then
        UpgDate = 0
      End If

      Me.lblupdates.Text = "Free upgrades for " & UpgDate & " more days"

    Catch ex As Exception

    End Try


    ' This replaces the upgrade line set above with the trial day count.
    If Me.lblRegName.Text = "" Then
      Me.lblRegName.Text = "* Trial Version *"

      Me.lblupdates.Text = DaysLeft & " days left in trial"
    End If
  End Sub

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Me.Hide()
    Dispose()
  End Sub

  Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

  End Sub

  Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Me.Hide()
    Dispose()
  End Sub

  Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    System.Diagnostics.Process.Start("http://www.vendor.example/venm")

  End Sub

  Private Sub LinkLabel1_LinkClicked_1(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    Try
      System.Diagnostics.Process.Start("mailto://support@vendor.example")
    Catch ex As Exception

    End Try

  End Sub

  Private Sub lblVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblVersion.Click

  End Sub

  Private Sub lnkURL_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkURL.LinkClicked
    ' Process.Start can throw when no handler is registered for the link, and that error is
    ' ignored.
    Try
      System.Diagnostics.Process.Start("http://www.vendor.example/venm")
    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' One handler serves both close buttons.
  ''' </summary>
  Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click, vmdClose.Click
    Me.Hide()
    Dispose()
  End Sub

End Class
