Imports Microsoft.Win32

Namespace Rules.Setup
    Public Module Common
        ''' <summary>The modules loaded from the Library folder, set by the menu on each load.</summary>
        Public Property Library As Rules.Library

        ''' <summary>The program's folder.</summary>
        Public ReadOnly Property DataPLAN_DirectoryPath() As String
            Get
                Return AppDomain.CurrentDomain.BaseDirectory
            End Get
        End Property

        ''' <summary>The registry key where the SDK keeps its settings across runs; read-only unless it is to be written or is missing.</summary>
        Friend Function SettingKey(Optional ByVal writable As Boolean = False) As RegistryKey
            Dim key As RegistryKey = If(writable, Nothing, Registry.LocalMachine.OpenSubKey("SOFTWARE\zenroRio\DataPLAN_SDK"))
            Return If(key, Registry.LocalMachine.CreateSubKey("SOFTWARE\zenroRio\DataPLAN_SDK"))
        End Function
    End Module

    ''' <summary>The firm of the current archive: its name, kept in the archive, and its logo.</summary>
    Public Class Firm
        Public Shared ReadOnly Property LogoPath() As String
            Get
                Return IO.Path.Combine(Archives.ArchiveFolder, "Logo.png")
            End Get
        End Property

        Public Class Item
            Public Property Name As String

            Private Shared Function Table() As DataTable
                Dim t As New DataTable("Firm")
                t.Columns.Add("Name", GetType(String))
                Return DataAccess.Read(t, Archives.ArchiveFolder)
            End Function

            Public Sub Load()
                Dim t As DataTable = Table()
                If t.Rows.Count > 0 Then Name = t.Rows(0)("Name").ToString
            End Sub

            Public Sub Save()
                Dim t As DataTable = Table()
                t.Rows.Clear()
                t.Rows.Add(Name)
                DataAccess.Write(t, Archives.ArchiveFolder)
            End Sub
        End Class
    End Class
End Namespace
