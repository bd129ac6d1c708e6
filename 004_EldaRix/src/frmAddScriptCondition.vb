''' <summary>
''' Lets the user pick a script condition kind, OS version or processor architecture, and a matching
''' value, then returns both as a dictionary through the ReturnCondition event and closes. Choosing
''' a kind refills the value list, so the values on offer follow the chosen kind.
''' </summary>
Public Class frmAddScriptCondition
    Private OSVersions As Dictionary(Of String, String)
    Private Ret As IDictionary
    Public Event ReturnCondition(ByRef Condition As Dictionary(Of String, String))

    Private Sub FillProcessor()
        With Me.cmbValue.Items
            .Clear()
            .Add("x86")
            .Add("x64")
        End With
        Me.cmbValue.SelectedIndex = 0
    End Sub
    
    Private Sub FillOperatingSystems()
        With Me.cmbValue.Items
            .Clear()
            .Add("Windows 10")
            .Add("Windows 8.1")
            .Add("Server 2012 r2")
            .Add("Windows 8")
            .Add("Server 2012")
            .Add("Windows 7")
            .Add("Server 2008 r2")
            .Add("Windows Vista")
            .Add("Server 2008")
            .Add("Windows XP")
            .Add("Windows XP 64bit")
            .Add("Server 2003")
            .Add("Windows 2000")
        End With
        Me.cmbValue.SelectedIndex = 0
    End Sub

    Private Sub cmbCondition_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCondition.SelectedIndexChanged
        ' Index 0 is "OS Version" and 1 is "Processor", in the order FillConditions adds them, so
        ' reordering either list breaks this mapping.
        Select Case Me.cmbCondition.SelectedIndex
            Case 0
                FillOperatingSystems()
            Case 1
                FillProcessor()
        End Select
    End Sub

    Private Sub FillConditions()
        Dim Items As System.Windows.Forms.ComboBox.ObjectCollection = Me.cmbCondition.Items
        With Items
            .Add("OS Version")
            .Add("Processor")
        End With
        ' Setting the index fires SelectedIndexChanged, which fills the value list with OS
        ' versions as the form is built.
        Me.cmbCondition.SelectedIndex = 0
    End Sub

    Sub New()
        InitializeComponent()
        FillConditions()
    End Sub


    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Dim Ret As New Dictionary(Of String, String)
        ' The combo box text is stored, so callers get display strings such as "x64".
        Ret.Add("condition", Me.cmbCondition.Text)
        Ret.Add("value", Me.cmbValue.Text)
        RaiseEvent ReturnCondition(Ret)
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Closes without raising ReturnCondition, so listeners receive nothing.
        Me.Close()
    End Sub
End Class
