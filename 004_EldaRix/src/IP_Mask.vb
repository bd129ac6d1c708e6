Public Class IP_Mask
    Public Test As String
    Private Sub UserControl1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    ''' <summary>
    ''' Empty boxes still give their dots, so with all four empty this returns "...".
    ''' </summary>
    Public Function IPAddress() As String
        Dim Str As String
        Str = txtIP1.Text & "." & txtIP2.Text & "." & txtIP3.Text & "." & txtIP4.Text
        Return Str
    End Function
    ''' <summary>
    ''' Digits and backspace pass through. A dot moves focus to the second box and is dropped, and
    ''' any other key is dropped.
    ''' </summary>
    Private Sub txtIP1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIP1.KeyPress
        If Not IsNumeric(e.KeyChar) Then
            Select Case e.KeyChar
                Case ControlChars.Back
                    'do nothing
                Case "."c
                    txtIP2.Select()
                    e.Handled = True
                Case Else
                    e.Handled = True
            End Select
        End If
        ' When the box already holds two characters, any key but backspace moves focus to the next
        ' box.
        If Len(txtIP1.Text) = 2 AndAlso Asc(e.KeyChar) <> 8 Then
            txtIP2.Select()
        End If
    End Sub
    ''' <summary>
    ''' Same rules as the first box, moving on to the third.
    ''' </summary>
    Private Sub txtIP2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIP2.KeyPress
        If Not IsNumeric(e.KeyChar) Then
            Select Case e.KeyChar
                Case ControlChars.Back
                    'do nothing
                Case "."c
                    txtIP3.Select()
                    e.Handled = True
                Case Else
                    e.Handled = True
            End Select
        End If
        If Len(txtIP2.Text) = 2 AndAlso Asc(e.KeyChar) <> 8 Then
            txtIP3.Select()
        End If
    End Sub
    Private Sub txtIP3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIP3.KeyPress
        If Not IsNumeric(e.KeyChar) Then
            Select Case e.KeyChar
                Case ControlChars.Back
                    'do nothing
                Case "."c
                    txtIP4.Select()
                    e.Handled = True
                Case Else
                    e.Handled = True
            End Select
        End If
        If Len(txtIP3.Text) = 2 AndAlso Asc(e.KeyChar) <> 8 Then
            txtIP4.Select()
        End If
    End Sub
    ''' <summary>
    ''' Last box, so a dot is not handled and is dropped like any other non-digit.
    ''' </summary>
    Private Sub txtIP4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIP4.KeyPress
        If Not IsNumeric(e.KeyChar) Then
            Select Case e.KeyChar
                Case ControlChars.Back
                    'do nothing
                Case Else
                    e.Handled = True
            End Select
        End If
    End Sub
    Public Function IP1() As String
        Dim Str As String
        Str = txtIP1.Text
        Return Str
    End Function
    Public Function IP2() As String
        Dim Str As String
        Str = txtIP2.Text
        Return Str
    End Function
    Public Function IP3() As String
        Dim Str As String
        Str = txtIP3.Text
        Return Str
    End Function
    Public Function IP4() As String
        Dim Str As String
        Str = txtIP4.Text
        Return Str
    End Function

    ''' <summary>
    ''' Shared by all four boxes. Val reads the leading digits, so "300" becomes "255". Writing
    ''' "255" fires this handler again, but it stops there.
    ''' </summary>
    Private Sub _TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIP1.TextChanged, txtIP2.TextChanged, txtIP3.TextChanged, txtIP4.TextChanged
        Dim Value As Double
        Value = Val(sender.text)
        If Value > 255 Then
            sender.text = "255"
        End If
    End Sub
    ''' <summary>
    ''' Only an address that splits into exactly four parts is applied, so "1.2.3" leaves the boxes
    ''' unchanged. Parts above 255 are capped by the text handler.
    ''' </summary>
    Public Sub SetIP(ByVal Address As String)
        Dim IPArray() As String
        IPArray = Split(Address, ".")
        If UBound(IPArray) = 3 Then
            txtIP1.Text = IPArray(0)
            txtIP2.Text = IPArray(1)
            txtIP3.Text = IPArray(2)
            txtIP4.Text = IPArray(3)
        End If

    End Sub
End Class
