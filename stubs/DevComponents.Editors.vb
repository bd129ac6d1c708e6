' Stand-in for the DevComponents DotNetBar editors (namespace DevComponents.Editors).
' It only holds what the code uses: IpAddressInput is a text box whose Value is the address typed in it.
Imports System.ComponentModel
Imports DevComponents.DotNetBar

Namespace DevComponents.Editors

    Public Class IpAddressInput
        Inherits TextBox
        Implements ISupportInitialize

        Public Property AutoOverwrite As Boolean
        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public ReadOnly Property ButtonFreeText As New InputButtonSettings()
        Public Property Style As eDotNetBarStyle

        Public Property Value() As String
            Get
                Return Me.Text
            End Get
            Set(ByVal value As String)
                Me.Text = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class InputButtonSettings
        Public Property Shortcut As eShortcut
        Public Property Visible As Boolean
    End Class

End Namespace
