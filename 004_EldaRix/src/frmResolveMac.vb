''' <summary>
''' The MAC address resolver under the name frmMain's "Resolve MAC" menu uses.
''' </summary>
Public Class frmResolveMac
    Inherits frmResolveMACAddresses
End Class
