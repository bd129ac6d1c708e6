' Stand-in for PureComponents.ActionSet (Navigators, Navigators.Items, Licensing), written from
' frmMain, its only caller. OutlookNavigator is a side bar that the user collapses and restores
' with its title button; the Minimalize/Restore events let frmMain resize its split containers.
Imports System.ComponentModel

Namespace PureComponents.ActionSet

    Public Class Licensing
        Public Shared Property RunTimeLicenseKey As String = ""
    End Class

End Namespace

Namespace PureComponents.ActionSet.Navigators

    Public Class OutlookNavigator
        Inherits Global.System.Windows.Forms.Panel

        Private mMaximalized As Boolean = True
        Private ReadOnly btnToggle As New Global.System.Windows.Forms.Button

        ' Raised after Maximalized turned False / True.
        Public Event Minimalize As EventHandler
        Public Event Restore As EventHandler

        Public Sub New()
            btnToggle.Dock = Global.System.Windows.Forms.DockStyle.Top
            btnToggle.Height = 22
            btnToggle.Text = "<<"
            AddHandler btnToggle.Click, Sub() Maximalized = Not mMaximalized
            Controls.Add(btnToggle)
        End Sub

        ' True while the bar is expanded. Setting it collapses or restores the bar and raises
        ' Minimalize or Restore.
        Public Property Maximalized() As Boolean
            Get
                Return mMaximalized
            End Get
            Set(ByVal value As Boolean)
                If value = mMaximalized Then Exit Property
                mMaximalized = value
                btnToggle.Text = If(value, "<<", ">>")
                For Each c As Global.System.Windows.Forms.Control In Controls
                    If c IsNot btnToggle Then c.Visible = value
                Next
                If value Then
                    RaiseEvent Restore(Me, EventArgs.Empty)
                Else
                    RaiseEvent Minimalize(Me, EventArgs.Empty)
                End If
            End Set
        End Property
    End Class

    Public Class GroupEventArgs
        Inherits EventArgs

        Public Property Item As NavItem

        Public Class NavItem
            Public Property Text As String = ""
            Public Property Parent As NavItem
        End Class
    End Class

    Public Class NavigatorsThemeController
        Inherits Component
    End Class

End Namespace

Namespace PureComponents.ActionSet.Navigators.Items

    Public Class NavigatorControlGroup
        Inherits Global.System.Windows.Forms.Panel
    End Class

    Public Class NavigatorGroupItemContainerPanel
        Inherits Global.System.Windows.Forms.Panel
    End Class

    Public Class NavigatorGroupItemContainer
        Inherits Component
    End Class

    Public Class NavigatorMenuItem
        Inherits Component
    End Class

    Public Class NavigatorMenuSection
        Inherits Component
    End Class

End Namespace
