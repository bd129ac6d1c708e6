Imports System.IO
Imports System.Reflection
Imports EldaRix.VNCScanSettings

''' <summary>
''' Shared setup for tests of 004: a fresh settings root in a temp folder and the program's globals
''' (module EldaRix.Module1, Friend, so reached by reflection) set as frmMain's New and InitSettings
''' set them: PS on the per-user settings file, its paths, the database copied from
''' vncscan.mdb.bak, then GroupSettings, gComputer and MaintLog.
''' </summary>
Public Module TestEnvironment

    Private ReadOnly Globals As Type = GetType(clsProgramSettings).Assembly.GetType("EldaRix.Module1")
    Private Const AnyStatic As BindingFlags = BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    Public Function GetGlobal(ByVal name As String) As Object
        Return Globals.GetField(name, AnyStatic).GetValue(Nothing)
    End Function

    Public Sub SetGlobal(ByVal name As String, ByVal value As Object)
        Globals.GetField(name, AnyStatic).SetValue(Nothing, value)
    End Sub

    ''' <summary>Calls a Sub or Function of Module1; an exception it throws comes out unwrapped.</summary>
    Public Function CallGlobal(ByVal name As String, ByVal ParamArray args() As Object) As Object
        Try
            Return Globals.GetMethod(name, AnyStatic).Invoke(Nothing, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Makes a new settings root with a fresh database and sets the globals; returns the root.</summary>
    Public Function NewSettingsRoot() As String
        Dim root As String = Path.Combine(Path.GetTempPath(), "eldarix-" & Guid.NewGuid().ToString("N"))
        For Each folder As String In {"data", "jobs", "profiles"}
            Directory.CreateDirectory(Path.Combine(root, folder))
        Next
        SetGlobal("SettingsRoot", root)
        SetGlobal("ShouldDebug", False)
        Dim ps As New clsProgramSettings(root & "\data\" & Environment.MachineName & "-" & Environment.UserName & "-settings.xml")
        SetGlobal("PS", ps)
        ps.SettingsRoot = root
        ps.databasepath = root & "\data\vncscan.mdb"
        ps.DataPath = root & "\data"
        ps.GroupsPath = root & "\data"
        ps.ProfilePath = root & "\Profiles"
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "vncscan.mdb.bak"), Path.Combine(root, "data", "vncscan.mdb"))
        SetGlobal("GroupSettings", New clsGroupSettings)
        SetGlobal("gComputer", New ClientSettings)
        SetGlobal("MaintLog", New EldaRix.clsMaintLog)
        SetGlobal("SelectedGroup", "")
        Return root
    End Function

    Public ReadOnly Property PS As clsProgramSettings
        Get
            Return CType(GetGlobal("PS"), clsProgramSettings)
        End Get
    End Property

    Public ReadOnly Property GroupSettings As clsGroupSettings
        Get
            Return CType(GetGlobal("GroupSettings"), clsGroupSettings)
        End Get
    End Property

    Public ReadOnly Property gComputer As ClientSettings
        Get
            Return CType(GetGlobal("gComputer"), ClientSettings)
        End Get
    End Property

End Module
