' Keeps login, backup and menu preferences as named values under one machine-wide registry key,
' exposed as module properties that any caller can read or assign. Every getter and setter opens
' the key itself on each call, so no handle or cached value is shared between calls, and a write
' by one property is seen by the next read. Getters that find the key, or for some properties
' their own value, absent create what is missing and seed a default, so a read can change the
' registry. GetValue returns Object, and Visual Basic's implicit conversion turns it into each
' property's declared type on return.
Imports Microsoft.Win32
Imports DataPLAN_SDK.Rules
Imports DataPLAN_SDK.Rules.BackUp
Imports DataPLAN_SDK.Rules.Setting
Imports Microsoft.Win32.Registry
Imports IO = System.IO


Namespace Common
''' <summary>
''' Every property reads and writes one named value under HKLM\SOFTWARE\zenroRio\DataPLAN, so the
''' settings are shared by all users of the machine. A 32-bit process on 64-bit Windows sees the
''' WOW6432Node view of this key.
''' </summary>
Public Module Configuration
#Region "Register"
    ''' <summary>
    ''' Holds free text with no check on its content; String.Empty is the seeded default.
    ''' </summary>
    Public Property archiveCurrent() As String
        Get
            Dim oProductKey As RegistryKey
            ' The key is opened read-only for reads; it is created, writable, only to write a default.
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN")

            ' The default is written only when the whole key is missing. A value never set reads
            ' back as Nothing, which converts to an empty string, 0 or False; the getters whose
            ' default differs from that write it when their own value is missing.
            If IsNothing(oProductKey) Then
                oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
                oProductKey.SetValue("archiveCurrent", String.Empty)
            End If

            ' The Object from GetValue is converted to String here, so a value stored as another
            ' registry kind, such as a DWORD, comes back as its text.
            Return oProductKey.GetValue("archiveCurrent")
        End Get
        Set(ByVal value As String)
            Dim oProductKey As RegistryKey
            ' Passing True opens the key writable, which SetValue needs; CreateSubKey covers a
            ' first run with no key and returns a writable handle whether or not the key already
            ' existed.
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN", True)

            If IsNothing(oProductKey) Then oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
            oProductKey.SetValue("archiveCurrent", value)
        End Set
    End Property

    ''' <summary>
    ''' The setter writes an Integer, which the registry stores as a DWORD.
    ''' </summary>
    Public Property lastIdUserLogin() As Integer
        Get
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN")

            If IsNothing(oProductKey) Then
                oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
                oProductKey.SetValue("lastIdUserLogin", 0)
            End If

            ' Text stored under this name, for example "7", also converts to 7 here, while text
            ' that is not a number makes the conversion throw.
            Return oProductKey.GetValue("lastIdUserLogin")
        End Get
        Set(ByVal value As Integer)
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN", True)

            If IsNothing(oProductKey) Then oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
            oProductKey.SetValue("lastIdUserLogin", value)
        End Set
    End Property

    ''' <summary>
    ''' Defaults to True when its value is missing, even when the key already exists, unlike the
    ''' Boolean menu settings further down.
    ''' </summary>
    Public Property autoLogin() As Boolean
        Get
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN")

            ' The read-only handle is swapped for a writable one whenever the key or the value is
            ' missing, because CreateSubKey also opens an existing key for writing. Trace: key
            ' present, autoLogin absent, so OpenSubKey gives a read-only handle, GetValue is
            ' Nothing, CreateSubKey reopens the key writable, SetValue stores True, and the getter
            ' returns True.
            If IsNothing(oProductKey) OrElse IsNothing(oProductKey.GetValue("autoLogin")) Then oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
            If IsNothing(oProductKey.GetValue("autoLogin")) Then
                ' SetValue stores a Boolean as its text, "True" or "False", and the conversion on
                ' return turns that text back into a Boolean.
                oProductKey.SetValue("autoLogin", True)
            End If

            Return oProductKey.GetValue("autoLogin")
        End Get
        Set(ByVal value As Boolean)
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN", True)

            If IsNothing(oProductKey) Then oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
            oProductKey.SetValue("autoLogin", value)
        End Set
    End Property

    ''' <summary>
    ''' The seeded default is the string "1", stored as text, while the setter stores an Int32 as a
    ''' DWORD. Both read back as 1 through the conversion on return.
    ''' </summary>
    Public Property autoIdUserLogin() As Int32
        Get
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN")

            If IsNothing(oProductKey) OrElse IsNothing(oProductKey.GetValue("autoIdUserLogin")) Then oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
            If IsNothing(oProductKey.GetValue("autoIdUserLogin")) Then
                'Código do usuário admin
                oProductKey.SetValue("autoIdUserLogin", "1")
            End If

            Return oProductKey.GetValue("autoIdUserLogin")
        End Get
        Set(ByVal value As Int32)
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN", True)

            If IsNothing(oProductKey) Then oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
            oProductKey.SetValue("autoIdUserLogin", value)
        End Set
    End Property

    ''' <summary>
    ''' Follows the same swap-to-writable pattern as autoLogin, seeding its default text when the
    ''' value is missing. The setter writes any string it is given, including an empty one.
    ''' Assigning Nothing makes SetValue throw.
    ''' </summary>
    Public Property autoPwdLogin() As String
        Get
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN")

            If IsNothing(oProductKey) OrElse IsNothing(oProductKey.GetValue("autoPwdLogin")) Then oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
            If IsNothing(oProductKey.GetValue("autoPwdLogin")) Then
                oProductKey.SetValue("autoPwdLogin", "admin")
            End If

            Return oProductKey.GetValue("autoPwdLogin")
        End Get
        Set(ByVal value As String)
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN", True)

            If IsNothing(oProductKey) Then oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
            oProductKey.SetValue("autoPwdLogin", value)
        End Set
    End Property

#Region "BackUp"
    ''' <summary>
    ''' The default is built from SettingArchive.ServerPath at the first read that finds the value
    ''' missing and is then stored. Later changes to ServerPath do not move it. Example: a
    ''' ServerPath of "D:\Data" seeds "D:\Data\Backup".
    ''' </summary>
    Public Property BackupPath() As String
        Get
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN")

            If IsNothing(oProductKey) OrElse IsNothing(oProductKey.GetValue("BackupPath")) Then oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
            If IsNothing(oProductKey.GetValue("BackupPath")) Then
                ' Path.Combine inserts the separator only when ServerPath does not already end
                ' with one.
                oProductKey.SetValue("BackupPath", IO.Path.Combine(SettingArchive.ServerPath, "Backup"))
            End If

            Return oProductKey.GetValue("BackupPath")
        End Get
        Set(ByVal value As String)
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN", True)

            If IsNothing(oProductKey) Then oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
            oProductKey.SetValue("BackupPath", value)
        End Set
    End Property

    ''' <summary>
    ''' Kept as the enum's underlying integer. The key-missing default 0 becomes whichever
    ''' FrequencyType has the value 0.
    ''' </summary>
    Public Property BackupFrequecyType() As FrequencyType
        Get
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN")

            If IsNothing(oProductKey) Then
                oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
                oProductKey.SetValue("BackupFrequecyType", 0)
            End If

            ' CType does not check that the stored number names a defined FrequencyType member, so
            ' any integer written here comes back as that number.
            Return CType(oProductKey.GetValue("BackupFrequecyType"), FrequencyType)
        End Get
        Set(ByVal value As FrequencyType)
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN", True)

            If IsNothing(oProductKey) Then oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
            oProductKey.SetValue("BackupFrequecyType", Integer.Parse(value))
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Like the other Menu Boolean properties, the default False is written only when the whole key
    ''' is absent. A missing value alone is not seeded and simply reads as False.
    ''' </summary>
    Public Property MenuQuickBar() As Boolean
        Get
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN")

            If IsNothing(oProductKey) Then
                oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
                oProductKey.SetValue("MenuQuickBar", False)
            End If

            ' A value written by the setter comes back from the registry as the text "True" or
            ' "False" and is converted to Boolean on return.
            Return oProductKey.GetValue("MenuQuickBar")
        End Get
        Set(ByVal value As Boolean)
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN", True)

            If IsNothing(oProductKey) Then oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
            oProductKey.SetValue("MenuQuickBar", value)
        End Set
    End Property

    ''' <summary>
    ''' Stored and read back exactly like MenuQuickBar, under its own value name.
    ''' </summary>
    Public Property MenuMaximizedChilds() As Boolean
        Get
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN")

            If IsNothing(oProductKey) Then
                oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
                oProductKey.SetValue("MenuMaximizedChilds", False)
            End If

            Return oProductKey.GetValue("MenuMaximizedChilds")
        End Get
        Set(ByVal value As Boolean)
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN", True)

            If IsNothing(oProductKey) Then oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
            oProductKey.SetValue("MenuMaximizedChilds", value)
        End Set
    End Property

    ''' <summary>
    ''' Shares the MenuQuickBar pattern. Its default is False when the key is missing.
    ''' </summary>
    Public Property MenuAssistant() As Boolean
        Get
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN")

            If IsNothing(oProductKey) Then
                oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
                oProductKey.SetValue("MenuAssistant", False)
            End If

            Return oProductKey.GetValue("MenuAssistant")
        End Get
        Set(ByVal value As Boolean)
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN", True)

            If IsNothing(oProductKey) Then oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
            oProductKey.SetValue("MenuAssistant", value)
        End Set
    End Property

    ''' <summary>
    ''' Shares the MenuQuickBar pattern. Being a separate value, it can be set independently of
    ''' MenuAssistant.
    ''' </summary>
    Public Property MenuAssistantLog() As Boolean
        Get
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN")

            If IsNothing(oProductKey) Then
                oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
                oProductKey.SetValue("MenuAssistantLog", False)
            End If

            Return oProductKey.GetValue("MenuAssistantLog")
        End Get
        Set(ByVal value As Boolean)
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN", True)

            If IsNothing(oProductKey) Then oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
            oProductKey.SetValue("MenuAssistantLog", value)
        End Set
    End Property

    ''' <summary>
    ''' The setter stores any Integer unchanged, negative or above 100, so readers get back exactly
    ''' what was last assigned.
    ''' </summary>
    Public Property MenuAssistantVolume() As Integer
        Get
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN")

            ' As in autoLogin, a missing value alone is enough to reopen the key writable, so the
            ' default 100 is seeded even when the key already exists.
            If IsNothing(oProductKey) OrElse IsNothing(oProductKey.GetValue("MenuAssistantVolume")) Then oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
            If IsNothing(oProductKey.GetValue("MenuAssistantVolume")) Then
                ' The default 100 is written when the value is missing.
                oProductKey.SetValue("MenuAssistantVolume", 100)
            End If

            Return oProductKey.GetValue("MenuAssistantVolume")
        End Get
        Set(ByVal value As Integer)
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN", True)

            If IsNothing(oProductKey) Then oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
            oProductKey.SetValue("MenuAssistantVolume", value)
        End Set
    End Property

    ''' <summary>
    ''' Holds free text with no validation. The empty default is seeded only when the whole key is
    ''' missing.
    ''' </summary>
    Public Property MenuAssistantVoice() As String
        Get
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN")

            If IsNothing(oProductKey) Then
                oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
                oProductKey.SetValue("MenuAssistantVoice", String.Empty)
            End If

            ' A string written by the setter is stored as registry text and returned unchanged
            ' through the conversion to String.
            Return oProductKey.GetValue("MenuAssistantVoice")
        End Get
        Set(ByVal value As String)
            Dim oProductKey As RegistryKey
            oProductKey = LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN", True)

            If IsNothing(oProductKey) Then oProductKey = LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN")
            oProductKey.SetValue("MenuAssistantVoice", value)
        End Set
    End Property
#End Region

End Module
End Namespace
