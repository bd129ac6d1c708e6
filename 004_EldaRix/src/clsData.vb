Imports System.Data.OleDb
Imports System.Web
Public Class clsData
    Public Sub New()


    End Sub
    Public Sub SaveXML()
        Dim da As OleDbDataAdapter
        Dim DS As DataSet
        Dim cnn As OleDbConnection
        DS = New DataSet
        ' The Data Source is a relative file name, so USCG.mdb is resolved from the current
        ' working directory.
        cnn = New OleDbConnection("Provider = Microsoft.JET.OleDB.4.0; Data Source= USCG.mdb")
        da = New OleDbDataAdapter("Select * from Rules", cnn)
        da.Fill(DS)
    End Sub
End Class
