Imports System.IO
Imports EldaRix
Imports Xunit

''' <summary>
''' The twelve screens whose resources are in .resx files, opened under Xvfb as their callers
''' create them, with the main window started (frmOptions is created in its Load).
''' </summary>
Public Class ScreenTests
    Implements IDisposable

    Private ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "eldarix-screen-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Main As frmMain = StartMainWindow(Root)

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseMainWindow(Main)
        Try
            Directory.Delete(Root, True)
        Catch
        End Try
    End Sub

    ''' <summary>Creates and shows the screen as its caller does.</summary>
    Private Function Open(ByVal screen As String) As Form
        Select Case screen
            Case "frmComputerProperties"
                Dim f As New frmComputerProperties
                f.init("", "Default Group")
                Return f
            Case "frmOptions"
                Dim f As New frmOptions
                f.Show()
                Return f
            Case "frmRebootWizard"
                Dim f As New frmRebootWizard(New ArrayList({"PC-01"}), "Default Group")
                f.Show()
                Return f
            Case "frmRemoteScript"
                Dim f As New frmRemoteScript(False)
                f.Show()
                Return f
            Case "frmVNCPasswordWizard"
                Dim f As New frmVNCPasswordWizard(New ArrayList({"PC-01"}))
                f.Show()
                Return f
            Case "frmImportAD"
                Dim f As New frmImportAD("Default Group")
                f.Show()
                Return f
            Case "frmAddCommand"
                Dim f As New frmAddCommand
                f.Show()
                Return f
            Case "frmPleaseRegister"
                Dim f As New frmPleaseRegister
                f.Show()
                Return f
            Case "frmImportCSV"
                Dim f As New frmImportCSV
                f.Show()
                Return f
            Case "frmImportTSV"
                Dim f As New frmImportTSV
                f.Show()
                Return f
            Case "frmRegister"
                Dim f As New frmRegister
                f.Show()
                Return f
            Case Else
                ' The caller shows it with ShowDialog; shown modeless here so that the test goes on.
                Dim f As New dlgGetDomainName
                f.Show()
                Return f
        End Select
    End Function

    <Theory>
    <InlineData("frmComputerProperties", "cmdOK")>
    <InlineData("frmOptions", "cmdOK")>
    <InlineData("frmRebootWizard", "Next >")>
    <InlineData("frmRemoteScript", "cmdAddFile")>
    <InlineData("frmVNCPasswordWizard", "Next >")>
    <InlineData("frmImportAD", "cmdApplyDomain")>
    <InlineData("frmAddCommand", "cmdNew")>
    <InlineData("frmPleaseRegister", "R_Continue")>
    <InlineData("frmImportCSV", "cmdOK")>
    <InlineData("frmImportTSV", "cmdOK")>
    <InlineData("frmRegister", "cmdUnlocl")>
    <InlineData("dlgGetDomainName", "OK_Button")>
    Public Sub ScreenOpensWithItsControlInReach(ByVal screen As String, ByVal control As String)
        Dim f As Form = Open(screen)
        Try
            For i As Integer = 1 To 20
                Application.DoEvents()
            Next
            Assert.True(f.Visible)
            Assert.NotEqual("", f.Text)
            ' The control is named, or for a wizard's own buttons, known by its text.
            Dim c As Control = Find(f, control)
            Assert.NotNull(c)
            Assert.NotEqual("", c.Text)
            Dim r As Rectangle = f.RectangleToClient(c.RectangleToScreen(c.ClientRectangle))
            Assert.True(f.ClientRectangle.Contains(r), control & " at " & r.ToString & " is outside " & f.ClientRectangle.ToString)
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>The first visible control with that name, or unnamed with that text.</summary>
    Private Function Find(ByVal parent As Control, ByVal key As String) As Control
        For Each c As Control In parent.Controls
            If Not c.Visible Then Continue For
            If c.Name = key OrElse (c.Name = "" AndAlso c.Text = key) Then Return c
            Dim inner As Control = Find(c, key)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub MessagesOfTheMainWindowAreRead()
        For Each key As String In {"msg10", "msg11", "msg12", "msg13", "msg14", "msg15", "msg18", "msg22", "msg24", "msg25", "msg30", "msg31"}
            Assert.False(String.IsNullOrWhiteSpace(Main.GetLang(key)), key)
        Next
    End Sub

End Class
