' Sets up the properties form for a new computer, with fresh client settings, and fills scripts on
' a background thread while the form loads; disposal releases the designer's components.
Imports System.DirectoryServices
Partial Public Class frmComputerProperties
    Inherits System.Windows.Forms.Form

    Private WithEvents NewEntry As frmNewEntry
    Private LargeImageList As New ImageList()
    Private ShouldRefresh As Boolean = False
    Private WithEvents UserInfo As frmUserProperties

    'Required by the Windows Form Designer

    Sub New()
        MyBase.New()
        CheckForIllegalCrossThreadCalls = False
        InitializeComponent()
        NewComputer = True
        mComputer = New VNCScanSettings.ClientSettings
        ' Started only after InitializeComponent and the new settings are in place.
        Dim myFill As New Threading.Thread(AddressOf FillScripts)
        myFill.Start()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
