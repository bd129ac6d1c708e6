Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports System.Web
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports System.DirectoryServices
Imports PureComponents.EntrySet
Imports System.Security.Principal

Partial Public Class frmMain


    Inherits System.Windows.Forms.Form
    'Groups Menu


End Class
