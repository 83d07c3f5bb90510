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

        ''' <summary>The archive folders, by name.</summary>
        Public Function GetList() As IO.DirectoryInfo()
            Dim folders As IO.DirectoryInfo() = IO.Directory.CreateDirectory(ArchivePath).GetDirectories()
            Array.Sort(folders, Function(a, b) String.Compare(a.Name, b.Name, StringComparison.CurrentCultureIgnoreCase))
            Return folders
        End Function

        ''' <summary>Creates the archive's folder with its empty stores. A name taken (in any case) or not valid as a folder name creates nothing.</summary>
        Public Sub Create(ByVal name As String)
            CheckName(name)
            For Each folder As IO.DirectoryInfo In GetList()
                If String.Equals(folder.Name, name, StringComparison.OrdinalIgnoreCase) Then Throw New ArgumentException("L'archivio " & folder.Name & " esiste già.")
            Next
            Dim path As String = IO.Path.Combine(ArchivePath, name)
            ' The feature types are not stored: Feature.GetFeature_Type makes them.
            For Each table As DataTable In New DataTable() {New Data.Setting.FeatureDataTable, New Data.Setting.Feature_List_ValueDataTable,
                    New Data.Setting.Quick_BarDataTable, New Data.Setting.BankDataTable, New Data.Common.TrashDataTable,
                    New Data.Common.DeadlineDataTable, New Data.Security.Security_UserActionDataTable}
                DataAccess.Write(table, path)
            Next
        End Sub

        ''' <summary>Removes the archive's folder and all its stores.</summary>
        Public Sub Delete(ByVal name As String)
            IO.Directory.Delete(Existing(name), True)
        End Sub

        ''' <summary>Makes the archive the current one: every later read and write uses its folder.</summary>
        Public Sub Load(ByVal name As String)
            Existing(name)
            Setting.SettingArchive.ArchiveCurrent = name
        End Sub

        ''' <summary>True when the current archive's name is a valid folder name and its folder exists.</summary>
        Public Function CheckArchive() As Boolean
            Return xPlanToolkit.IO.File.IsValidFileName(Setting.SettingArchive.ArchiveCurrent) AndAlso IO.Directory.Exists(ArchiveFolder)
        End Function

        Private Sub CheckName(ByVal name As String)
            If Not xPlanToolkit.IO.File.IsValidFileName(name) Then Throw New ArgumentException("Il nome """ & name & """ non è valido come nome di archivio.")
        End Sub

        ''' <summary>The folder of the archive named, which must exist.</summary>
        Private Function Existing(ByVal name As String) As String
            CheckName(name)
            Dim folder As String = IO.Path.Combine(ArchivePath, name)
            If Not IO.Directory.Exists(folder) Then Throw New IO.DirectoryNotFoundException("L'archivio " & name & " non esiste.")
            Return folder
        End Function
    End Module

    ''' <summary>Backups of the current archive, at BackupPath\archive\yyyy-MM-dd HH-mm-ss.</summary>
    Public Module BackUp
        ''' <summary>How often Check makes a backup; None makes none.</summary>
        Public Enum FrequencyType
            None = 0
            Daily = 1
            Weekly = 2
            Monthly = 3
        End Enum

        ''' <summary>The name format of a backup version's folder.</summary>
        Public Const VersionFormat As String = "yyyy-MM-dd HH-mm-ss"

        ''' <summary>path\current archive (withArchive) or path, created when missing.</summary>
        Public Function CreateBackupPath(ByVal path As String, ByVal withArchive As Boolean) As IO.DirectoryInfo
            If withArchive Then path = IO.Path.Combine(path, Setting.SettingArchive.ArchiveCurrent)
            Return IO.Directory.CreateDirectory(path)
        End Function

        ''' <summary>Copies the current archive's files into folder.</summary>
        Public Sub Execute(ByVal folder As IO.DirectoryInfo)
            xPlanToolkit.IO.Directory.Copy(Archives.ArchiveFolder, folder.FullName, True)
        End Sub

        ''' <summary>
        ''' Makes a backup of the current archive at path\archive\now when the newest one there is
        ''' older than the frequency's period.
        ''' </summary>
        Public Sub Check(ByVal path As String, ByVal frequency As FrequencyType)
            If frequency = FrequencyType.None OrElse Not Archives.CheckArchive Then Return
            Dim root As IO.DirectoryInfo = CreateBackupPath(path, True)
            Dim newest As Date = Date.MinValue
            For Each version As IO.DirectoryInfo In root.GetDirectories()
                Dim made As Date
                If Date.TryParseExact(version.Name, VersionFormat, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, made) AndAlso made > newest Then newest = made
            Next
            Dim due As Date
            Select Case frequency
                Case FrequencyType.Daily : due = newest.AddDays(1)
                Case FrequencyType.Weekly : due = newest.AddDays(7)
                Case Else : due = newest.AddMonths(1)
            End Select
            Dim start As Date = Now
            If start < due Then Return
            Execute(New IO.DirectoryInfo(IO.Path.Combine(root.FullName, start.ToString(VersionFormat, Globalization.CultureInfo.InvariantCulture))))
        End Sub
    End Module
End Namespace
