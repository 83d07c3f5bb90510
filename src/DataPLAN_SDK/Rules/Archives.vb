Namespace Rules
    ''' <summary>The archives: one folder each under ArchivePath, holding that archive's stores.</summary>
    Public Module Archives
        Public ReadOnly Property ArchivePath() As String
            Get
                Return IO.Path.Combine(Setting.SettingArchive.ServerPath, "Archives")
            End Get
        End Property

        ''' <summary>The folder of the current archive.</summary>
        Public ReadOnly Property ArchiveFolder() As String
            Get
                Return IO.Path.Combine(ArchivePath, If(Setting.SettingArchive.ArchiveCurrent, String.Empty))
            End Get
        End Property

        Public Function GetList() As IO.DirectoryInfo()
            Return IO.Directory.CreateDirectory(ArchivePath).GetDirectories()
        End Function

        Public Sub Create(ByVal name As String)
            If Not xPlanToolkit.IO.File.IsValidFileName(name) Then Throw New ArgumentException("Nome archivio non valido: " & name)
            Dim folder As String = IO.Path.Combine(ArchivePath, name)
            If IO.Directory.Exists(folder) Then Throw New ArgumentException("L'archivio " & name & " esiste già.")
            For Each table As DataTable In New Data.Setting().Tables
                DataAccess.Write(table, folder)
            Next
            For Each table As DataTable In New Data.Common().Tables
                DataAccess.Write(table, folder)
            Next
            DataAccess.Write(New Data.Security.Security_UserActionDataTable, folder)
        End Sub

        Public Sub Delete(ByVal name As String)
            IO.Directory.Delete(IO.Path.Combine(ArchivePath, name), True)
        End Sub

        Public Sub Load(ByVal name As String)
            If Not IO.Directory.Exists(IO.Path.Combine(ArchivePath, name)) Then Throw New IO.DirectoryNotFoundException("L'archivio " & name & " non esiste.")
            Setting.SettingArchive.ArchiveCurrent = name
        End Sub

        ''' <summary>True when the current archive is named and its folder exists.</summary>
        Public Function CheckArchive() As Boolean
            Return Not String.IsNullOrEmpty(Setting.SettingArchive.ArchiveCurrent) AndAlso IO.Directory.Exists(ArchiveFolder)
        End Function
    End Module

    ''' <summary>Backups of the current archive, at BackupPath\archive\yyyy-MM-dd HH-mm-ss.</summary>
    Public Module BackUp
        Public Enum FrequencyType
            None = 0
            Daily = 1
            Weekly = 2
            Monthly = 3
        End Enum

        Public Function CreateBackupPath(ByVal path As String, ByVal withArchive As Boolean) As IO.DirectoryInfo
            If withArchive Then path = IO.Path.Combine(path, Setting.SettingArchive.ArchiveCurrent)
            Return IO.Directory.CreateDirectory(path)
        End Function

        Public Sub Execute(ByVal folder As IO.DirectoryInfo)
            xPlanToolkit.IO.Directory.Copy(Archives.ArchiveFolder, folder.FullName, True)
        End Sub

        ''' <summary>Makes a backup when the newest one is older than the frequency's period.</summary>
        Public Sub Check(ByVal path As String, ByVal frequency As FrequencyType)
            If frequency = FrequencyType.None OrElse Not Archives.CheckArchive Then Exit Sub
            Dim root As IO.DirectoryInfo = CreateBackupPath(path, True)
            Dim newest As Date = Date.MinValue
            For Each version As IO.DirectoryInfo In root.GetDirectories()
                Dim made As Date
                If Date.TryParseExact(version.Name, "yyyy-MM-dd HH-mm-ss", Nothing, Globalization.DateTimeStyles.None, made) AndAlso made > newest Then newest = made
            Next
            Dim due As Date
            Select Case frequency
                Case FrequencyType.Daily : due = newest.AddDays(1)
                Case FrequencyType.Weekly : due = newest.AddDays(7)
                Case Else : due = newest.AddMonths(1)
            End Select
            If Now >= due Then Execute(New IO.DirectoryInfo(IO.Path.Combine(root.FullName, Format(Now, "yyyy-MM-dd HH-mm-ss"))))
        End Sub
    End Module
End Namespace
