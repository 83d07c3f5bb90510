Imports Microsoft.Win32

''' <summary>
''' Each test starts as on a fresh machine: the program's and the SDK's registry values are cleared
''' (a test sets those it relies on), and the server path points at a fresh temporary folder. The
''' values are put back as they were after the test.
''' </summary>
Public MustInherit Class TestData
    Private Shared ReadOnly Keys As String() = {"SOFTWARE\zenroRio\DataPLAN", "SOFTWARE\zenroRio\DataPLAN_SDK"}
    Private ReadOnly m_Saved As New Dictionary(Of String, Dictionary(Of String, Object))
    Protected Folder As String

    <SetUp>
    Public Sub PointAtFreshServer()
        For Each name As String In Keys
            Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(name)
                m_Saved(name) = key.GetValueNames.ToDictionary(Function(v) v, Function(v) key.GetValue(v))
                For Each value As String In key.GetValueNames
                    key.DeleteValue(value)
                Next
            End Using
        Next
        Folder = IO.Path.Combine(IO.Path.GetTempPath(), "DataPLAN.Tests", Guid.NewGuid.ToString)
        DataPLAN_SDK.Rules.Setting.SettingArchive.ServerPath = Folder & "\"
        DataPLAN_SDK.Rules.Setting.SettingArchive.ArchiveCurrent = Nothing
        DataPLAN_SDK.Rules.Security.Common.UserInfoCurrent = Nothing
    End Sub

    <TearDown>
    Public Sub PutServerBack()
        For Each name As String In Keys
            Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(name)
                For Each value As String In key.GetValueNames
                    key.DeleteValue(value)
                Next
                For Each pair As KeyValuePair(Of String, Object) In m_Saved(name)
                    key.SetValue(pair.Key, pair.Value)
                Next
            End Using
        Next
        If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
    End Sub

    ''' <summary>Signs in user 1, the administrator of a fresh server.</summary>
    Protected Sub SignInAdmin()
        DataPLAN_SDK.Rules.Security.Common.UserInfoCurrent = DataPLAN_SDK.Rules.Security.Security_User.CheckLogin(1, "admin")
    End Sub
End Class
