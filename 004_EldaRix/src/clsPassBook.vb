' Stores labelled credential entries (label, user name, password, type) in a PassBook table,
' reached through the Jet OLE DB provider at PS.databasepath. One OleDbConnection per instance is
' opened on demand by any method that finds it not Open, and most methods leave it open
' afterwards. The constructor seeds default Windows and VNC entries once, guarded by
' PS.PassBookDone. Reads go through AccountExists, ListAccounts and the UserName and Password
' indexed properties. Writes go through AddAccount, UpdateAccount, DeleteAccount and the property
' setters. AuthUser checks credentials against a computer through clsWindowsAuth.
Imports System.Data.OleDb

Public Class clsPassBook

    ''' <summary>
    ''' Field initializers run in declaration order before the constructor body, so conn is built
    ''' from PS.databasepath before oAccessConn uses it and before InitNewPassBook runs.
    ''' </summary>
    Dim conn As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & PS.databasepath & ";Persist Security Info=False"
    Private WithEvents oAccessConn As New OleDbConnection(conn)

    Public Sub New()


        ' InitNewPassBook sets PassBookDone to True, so seeding runs only for the first instance
        ' while the flag stays True.
        If PS.PassBookDone = False Then
            InitNewPassBook()
        End If


    End Sub

    Public Sub InitNewPassBook()

        ' Seeds "Default Windows" (type SMB) from the Windows user name and password only when
        ' that user name is set. Seeds "Default VNC" with an empty user name only when PS.Password
        ' is set. AccountExists keeps an existing label from being added twice.
        If Not PS.WindowsUserName = "" Then

            Dim UserName As String = PS.WindowsUserName
            Dim Password As String = PS.WindowsPassword

            If AccountExists("Default Windows") = False Then AddAccount("Default Windows", UserName, Password, "SMB")

        End If

        If PS.Password <> "" Then

            Dim UserName As String = ""
            Dim Password As String = PS.Password

            If AccountExists("Default VNC") = False Then AddAccount("Default VNC", UserName, Password, "VNC")

        End If

        PS.PassBookDone = True

    End Sub

    Public Function AccountExists(ByVal Label As String) As Boolean

        AccountExists = False

        Dim cmd As New OleDbCommand("SELECT Label FROM PassBook WHERE Label = @Label", oAccessConn)
        cmd.Parameters.AddWithValue("@Label", If(Label, ""))
        Dim oAccessReader As OleDbDataReader

        Try
            If Not oAccessConn.State = ConnectionState.Open Then oAccessConn.Open()
        Catch ex As OleDbException
            DW(ex.ToString)
        End Try

        ' An Open failure above is only logged, so a closed connection makes ExecuteReader throw
        ' to the caller.
        oAccessReader = cmd.ExecuteReader

        ' Any matching row counts, duplicates included. This method closes the connection
        ' afterwards, which most others here do not.
        If oAccessReader.HasRows Then
            AccountExists = True
        End If

        Try
            oAccessReader.Close()
            oAccessConn.Close()
        Catch ex As OleDbException
            DW(ex.ToString)
        End Try

    End Function

    Public Sub AddAccount(ByVal Label As String, ByVal UserName As String, ByVal Password As String, ByVal Type As String)

        ' Apostrophes are stripped, so "Bob's PC" is stored as "Bobs PC". AccountExists and the
        ' property getters match the label exactly as given, so they find it only under the
        ' stripped form.
        Label = Replace(Label, "'", "")

        ' OLE DB binds parameters by position, not by name, so the Add calls below must follow the
        ' placeholder order in this SQL: Label, UserName, Password, Type.
        Dim InsertSQL As String = "INSERT INTO PassBook " & "([Label], [UserName], [Password], [Type]) VALUES (@Label,@UserName,@Password,@Type)"
        Dim InsertCommand As OleDbCommand = New OleDbCommand(InsertSQL, oAccessConn)

        Dim param0 As New OleDbParameter
        param0.ParameterName = "@Label"
        param0.IsNullable = True
        param0.Value = Label
        param0.SourceColumnNullMapping = True
        InsertCommand.Parameters.Add(param0)

        Dim param1 As New OleDbParameter
        param1.ParameterName = "@UserName"
        param1.IsNullable = True
        param1.Value = UserName
        param1.SourceColumnNullMapping = True
        InsertCommand.Parameters.Add(param1)

        Dim param2 As New OleDbParameter
        param2.ParameterName = "@Password"
        param2.IsNullable = True
        param2.Value = Password
        param2.SourceColumnNullMapping = True
        InsertCommand.Parameters.Add(param2)

        Dim param5 As New OleDbParameter
        param5.ParameterName = "@Type"
        param5.IsNullable = True
        param5.Value = Type
        param5.SourceColumnNullMapping = True
        InsertCommand.Parameters.Add(param5)

        ' OleDbExceptions from Open are dropped and those from the insert go to DW. The connection
        ' is left open for later calls.
        Try
            With oAccessConn
                If Not .State = ConnectionState.Open Then .Open()
            End With
        Catch ex As OleDbException

        End Try
        Try
            InsertCommand.ExecuteNonQuery()
        Catch ex As OleDbException
            DW(ex.ToString)
        End Try

        InsertCommand.Dispose()

    End Sub

    Public Sub DeleteAccount(ByVal Label As String)

        Label = Replace(Label, "'", "")

        ' DELETE * is Jet SQL syntax. Every row with the label is removed, and OleDbExceptions are
        ' dropped without logging.
        Dim DelSQL As String = "DELETE * FROM PassBook WHERE Label = @Label"
        Dim cmd5 As OleDbCommand = New OleDbCommand(DelSQL, oAccessConn)
        cmd5.Parameters.AddWithValue("@Label", If(Label, ""))
        Try
            If Not oAccessConn.State = ConnectionState.Open Then oAccessConn.Open()
            cmd5.ExecuteNonQuery()
        Catch ex As OleDbException

        End Try

    End Sub

    Public Function ListAccounts(ByVal type As String) As ArrayList

        ListAccounts = New ArrayList

        Dim oAccessReader As OleDbDataReader = Nothing

        Try
            Dim SQL As String


            ' The value "ALL" lists every label. Any other value filters on Type, and Nothing is
            ' bound as "".
            If Not type = "ALL" Then
                SQL = "SELECT Label FROM PassBook WHERE Type=@Type"
            Else
                SQL = "SELECT Label FROM PassBook"
            End If

            Dim oAccessCommand As New OleDbCommand(SQL, oAccessConn)
            If Not type = "ALL" Then oAccessCommand.Parameters.AddWithValue("@Type", If(type, ""))

            With oAccessConn
                If Not .State = ConnectionState.Open Then .Open()
            End With

            oAccessReader = oAccessCommand.ExecuteReader()

            If oAccessReader.HasRows = True Then
                Do While oAccessReader.Read()
                    ListAccounts.Add(oAccessReader.Item("Label"))
                Loop
            End If

            oAccessReader.Close()

        Catch ex As OleDbException
            DW(ex.ToString)
            If oAccessReader IsNot Nothing Then oAccessReader.Close()
            Throw
        End Try


    End Function

    Public Sub UpdateAccount(ByVal Label As String, ByVal UserName As String, ByVal Password As String)
        ' Each value passes through MakeDBNice first, so the empty checks below test its result.
        Label = MakeDBNice(Label)
        UserName = MakeDBNice(UserName)
        Password = MakeDBNice(Password)

        ' Parameters are added as Password, UserName, Label to match this SQL's placeholder order.
        ' An empty user name or password is stored as NULL, not as "".
        Dim UpdateSQL As String = "UPDATE PassBook SET [Password] = @Password, [UserName] = @UserName WHERE Label = @Label"
        Dim cmd3 As OleDbCommand = New OleDbCommand(UpdateSQL, oAccessConn)

        Dim param1 As New OleDbParameter
        param1.ParameterName = "@Password"
        param1.IsNullable = True

        If Password = "" Then
            param1.Value = Global.System.DBNull.Value
        Else
            param1.Value = Password
        End If

        param1.SourceColumnNullMapping = True
        cmd3.Parameters.Add(param1)

        Dim param As New OleDbParameter
        param.ParameterName = "@UserName"
        param.IsNullable = True

        If UserName = "" Then
            param.Value = Global.System.DBNull.Value
        Else
            param.Value = UserName
        End If

        param.SourceColumnNullMapping = True
        cmd3.Parameters.Add(param)

        cmd3.Parameters.AddWithValue("@Label", If(Label, ""))

        Try
            If Not oAccessConn.State = ConnectionState.Open Then oAccessConn.Open()
            cmd3.ExecuteNonQuery()
        Catch ex As OleDbException
            DW(ex.ToString)
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Default property, so an instance can be indexed by label: pb("Default VNC") returns that
    ''' entry's user name.
    ''' </summary>
    Default Public Property UserName(ByVal Label As String) As String

        Get
            UserName = ""

            Dim oAccessReader As OleDbDataReader = Nothing

            Try
                Dim oAccessCommand As New OleDbCommand("SELECT UserName FROM PassBook WHERE Label=@Label", oAccessConn)
                oAccessCommand.Parameters.AddWithValue("@Label", If(Label, ""))

                With oAccessConn
                    If Not .State = ConnectionState.Open Then .Open()
                End With

                oAccessReader = oAccessCommand.ExecuteReader()

                ' With duplicate labels the last row read wins. A NULL UserName cannot convert to
                ' String, so the exception is swallowed and "" comes back, the same result as a
                ' missing label or a failed query.
                If oAccessReader.HasRows = True Then
                    Do While oAccessReader.Read()
                        UserName = oAccessReader.Item("UserName")
                    Loop
                End If

            Catch ex As Exception

            End Try

            ' The reader is still Nothing when the query failed before ExecuteReader; this Try
            ' absorbs that case.
            Try
                oAccessReader.Close()
            Catch ex As Exception

            End Try

        End Get

        Set(ByVal value As String)

            value = MakeDBNice(value)

            ' OleDbExceptions are logged and rethrown to the caller, while any other exception is
            ' swallowed. A label with no row updates nothing and raises no error.
            Try

                Dim UpdateSQL As String = "UPDATE PassBook SET [UserName] = @UserName WHERE Label = @Label"
                Dim cmd3 As OleDbCommand = New OleDbCommand(UpdateSQL, oAccessConn)

                Dim param1 As New OleDbParameter
                param1.ParameterName = "@UserName"
                param1.IsNullable = True

                If value = "" Then
                    param1.Value = Global.System.DBNull.Value
                Else
                    param1.Value = value
                End If

                param1.SourceColumnNullMapping = True
                cmd3.Parameters.Add(param1)

                cmd3.Parameters.AddWithValue("@Label", If(Label, ""))

                Try
                    If Not oAccessConn.State = ConnectionState.Open Then oAccessConn.Open()
                    cmd3.ExecuteNonQuery()
                Catch ex As OleDbException
                    DW(ex.ToString)
                    Throw
                End Try
            Catch ex As OleDbException
                Throw
            Catch ex As Exception

            End Try

        End Set

    End Property

    ''' <summary>
    ''' Untyped, so the property is Object; the getter still returns a String, either "" or a CStr
    ''' result.
    ''' </summary>
    Public Property Password(ByVal Label As String)

        Get
            Password = ""

            Dim oAccessReader As OleDbDataReader = Nothing

            Try
                Dim oAccessCommand As New OleDbCommand("SELECT [Password] FROM PassBook WHERE Label=@Label", oAccessConn)
                oAccessCommand.Parameters.AddWithValue("@Label", If(Label, ""))

                With oAccessConn
                    If Not .State = ConnectionState.Open Then .Open()
                End With

                oAccessReader = oAccessCommand.ExecuteReader()

                If oAccessReader.HasRows = True Then
                    Do While oAccessReader.Read()
                        ' CStr of a NULL Password throws and is swallowed, so a NULL or missing
                        ' entry reads back as "". This matches the setters, which store "" as
                        ' NULL.
                        Password = CStr(oAccessReader.Item("Password"))
                    Loop
                End If

            Catch ex As Exception

            End Try

            Try
                oAccessReader.Close()
            Catch ex As Exception

            End Try

            Return Password

        End Get

        Set(ByVal value)

            value = MakeDBNice(value)

            Try

                Dim UpdateSQL As String = "UPDATE PassBook SET [Password] = @Password WHERE Label = @Label"
                Dim cmd3 As OleDbCommand = New OleDbCommand(UpdateSQL, oAccessConn)

                Dim param1 As New OleDbParameter
                param1.ParameterName = "@Password"
                param1.IsNullable = True

                ' value is Object, so this is a late-bound comparison on the MakeDBNice result; an
                ' empty result is written as NULL.
                If value = "" Then
                    param1.Value = Global.System.DBNull.Value
                Else
                    param1.Value = value
                End If

                param1.SourceColumnNullMapping = True
                cmd3.Parameters.Add(param1)

                cmd3.Parameters.AddWithValue("@Label", If(Label, ""))

                Try
                    If Not oAccessConn.State = ConnectionState.Open Then oAccessConn.Open()
                    cmd3.ExecuteNonQuery()
                Catch ex As OleDbException
                    DW(ex.ToString)
                    Throw
                End Try

            Catch ex As OleDbException
                Throw
            Catch ex As Exception

            End Try

        End Set

    End Property

    ''' <summary>
    ''' Logs the user and computer, not the password. Then it builds clsWindowsAuth with the given
    ''' credentials, sets TimeOutVal to 7000 before UserAuth runs, and returns the result unchanged.
    ''' The PassBook table is not touched.
    ''' </summary>
    Function AuthUser(ByVal UserName As String, ByVal Password As String, ByVal Computer As String) As Boolean

        Try
            DW("Authorizing as " & UserName & " to access " & Computer)
        Catch ex As Exception
        End Try

        Dim r As New clsWindowsAuth(UserName, Password, Computer)

        r.TimeOutVal = 7000

        Dim result As Boolean = r.UserAuth()

        Return result

    End Function

End Class
