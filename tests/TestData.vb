''' <summary>Points the SDK's server path at a fresh temporary folder for each test, and puts it back after.</summary>
Public MustInherit Class TestData
    Private m_ServerPath As Object
    Protected Folder As String

    <SetUp>
    Public Sub PointAtFreshServer()
        m_ServerPath = SdkKey.GetValue("ServerPath")
        Folder = IO.Path.Combine(IO.Path.GetTempPath(), "DataPLAN.Tests", Guid.NewGuid.ToString)
        DataPLAN_SDK.Rules.Setting.SettingArchive.ServerPath = Folder & "\"
        DataPLAN_SDK.Rules.Setting.SettingArchive.ArchiveCurrent = Nothing
        DataPLAN_SDK.Rules.Security.Common.UserInfoCurrent = Nothing
    End Sub

    <TearDown>
    Public Sub PutServerBack()
        If IsNothing(m_ServerPath) Then SdkKey.DeleteValue("ServerPath") Else SdkKey.SetValue("ServerPath", m_ServerPath)
        If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
    End Sub

    Private Shared Function SdkKey() As Microsoft.Win32.RegistryKey
        Return Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN_SDK")
    End Function

    ''' <summary>Signs user 1 in with the program's automatic-login values.</summary>
    Protected Sub SignInAdmin()
        DataPLAN_SDK.Rules.Security.Common.UserInfoCurrent = DataPLAN_SDK.Rules.Security.Security_User.CheckLogin(DataPLAN.Common.Configuration.autoIdUserLogin, DataPLAN.Common.Configuration.autoPwdLogin)
    End Sub
End Class
