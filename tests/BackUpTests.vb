Imports DataPLAN_SDK.Rules
Imports DataPLAN.Forms.Options

''' <summary>
''' These tests drive backups and restores of archives through the folder tree under the configured
''' backup path. Each archive has a subfolder that holds one folder per version, named with the time
''' formatted by BackUp.VersionFormat. Versions reads that tree and BackupAt writes a version for a
''' chosen time, so a test can place a backup in the past and then check what BackUp.Check, the menu
''' or the restore window does with it. Modal windows are answered through Dialogs, whose queued
''' answers are used in the order the windows open. Each test's answer list must therefore match its
''' sequence of prompts, and any extra prompt is cancelled and recorded in Unanswered.
''' </summary>
Public Class BackUpTests
    Inherits ArchiveTestData

    ''' <summary>
    ''' The path is read on each access, so a test that changes Configuration.BackupPath sees the
    ''' new folder.
    ''' </summary>
    Private ReadOnly Property BackupPath As String
        Get
            Return DataPLAN.Common.Configuration.BackupPath
        End Get
    End Property

    ''' <summary>The version folders of the archive's backups.</summary>
    Private Function Versions(ByVal archive As String) As String()
        Dim folder As String = IO.Path.Combine(BackupPath, archive)
        ' With no archive folder the result is an empty array rather than an exception, so "no
        ' backup yet" can be asserted as Empty.
        If Not IO.Directory.Exists(folder) Then Return New String() {}
        ' Sorting by folder name puts the oldest version first only when VersionFormat sorts in
        ' time order. CheckMakesABackupOnlyWhenTheNewestIsOlderThanThePeriod relies on index 0
        ' being the older version.
        Return IO.Directory.GetDirectories(folder).Select(Function(d) IO.Path.GetFileName(d)).OrderBy(Function(n) n).ToArray
    End Function

    ''' <summary>A backup version of the current archive made at the time given.</summary>
    Private Function BackupAt(ByVal made As Date) As String
        ' The version folder is named with the given time in VersionFormat, so parsing the name
        ' gives back exactly the time passed in.
        Dim folder As New IO.DirectoryInfo(IO.Path.Combine(BackUp.CreateBackupPath(BackupPath, True).FullName, made.ToString(BackUp.VersionFormat)))
        BackUp.Execute(folder)
        ' The folder name is the form in which Versions lists this version.
        Return folder.Name
    End Function

    <Test>
    Public Sub ManualBackupFromTheSecurityMenuCopiesTheArchiveAfterSeiSicuro()
        DataPLAN.Common.Configuration.archiveCurrent = "Alfa"
        ' The answers are used in window order. No goes to the first confirmation, and the i = 1
        ' check shows that this leaves no version. Yes and OK are then used by the second
        ' activation, for the confirmation and the success message.
        Using answers As New Dialogs(Dialogs.Answer(DialogResult.No), Dialogs.Answer(DialogResult.Yes), Dialogs.Answer(DialogResult.OK)), menu As DataPLAN.Forms.frmMenuCompact = OpenMenu()
            ' The security page puts the "backup" item into lvMenu.
            CType(Dialogs.Member(menu, "btnSecurity"), ToolStripButton).PerformClick()
            Dim list As ListView = Dialogs.Member(menu, "lvMenu")
            For i As Integer = 1 To 2
                list.Items("backup").Selected = True
                ' Calling OnItemActivate directly runs the activation handler without a real
                ' double-click on a window that has no input.
                Dialogs.Call(list, "OnItemActivate", EventArgs.Empty)
                If i = 1 Then Assert.That(Versions("Alfa"), [Is].Empty)
            Next
            Assert.That(answers.Said("Sei sicuro?"), [Is].True)
            Assert.That(answers.Said("Copia di riserva effettuata con successo."), [Is].True)
            Assert.That(answers.Unanswered, [Is].Empty)
        End Using
        Dim versionsMade As String() = Versions("Alfa")
        Assert.That(versionsMade.Length, [Is].EqualTo(1))
        Dim made As Date = Date.ParseExact(versionsMade(0), BackUp.VersionFormat, Globalization.CultureInfo.InvariantCulture)
        ' The version's name is parsed back to a time, which must fall within a minute of the
        ' moment the test ran.
        Assert.That(made, [Is].EqualTo(Now).Within(TimeSpan.FromMinutes(1)))
        ' Feature.xml inside the version folder shows that the archive's files were copied there.
        Assert.That(IO.File.Exists(IO.Path.Combine(BackupPath, "Alfa", versionsMade(0), "Feature.xml")), [Is].True)
        ' Only the current archive is backed up, so Beta's folder stays without versions.
        Assert.That(Versions("Beta"), [Is].Empty)
    End Sub

    <Test>
    Public Sub AtStartTheMenuMakesTheAutomaticBackupWhenDue()
        DataPLAN.Common.Configuration.archiveCurrent = "Beta"
        DataPLAN.Common.Configuration.BackupFrequecyType = BackUp.FrequencyType.Daily
        ' No answers are queued, so any window the start opens would appear in Unanswered. The
        ' automatic daily backup is expected to need no prompt.
        Using answers As New Dialogs(), menu As DataPLAN.Forms.frmMenuCompact = OpenMenu()
            Assert.That(answers.Unanswered, [Is].Empty)
        End Using
        Assert.That(Versions("Beta").Length, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub CheckMakesABackupOnlyWhenTheNewestIsOlderThanThePeriod()
        Archives.Load("Alfa")
        BackUp.Check(BackupPath, BackUp.FrequencyType.None)
        ' With frequency None, Check makes nothing even though no backup exists.
        Assert.That(Versions("Alfa"), [Is].Empty)

        ' With no backup yet one is due at once, whatever the period.
        BackUp.Check(BackupPath, BackUp.FrequencyType.Monthly)
        Assert.That(Versions("Alfa").Length, [Is].EqualTo(1))

        ' Each entry maps a frequency to a function that steps a date back by one period.
        Dim periods As New Dictionary(Of BackUp.FrequencyType, Func(Of Date, Date)) From {
            {BackUp.FrequencyType.Daily, Function(d) d.AddDays(-1)},
            {BackUp.FrequencyType.Weekly, Function(d) d.AddDays(-7)},
            {BackUp.FrequencyType.Monthly, Function(d) d.AddMonths(-1)}}
        For Each period As KeyValuePair(Of BackUp.FrequencyType, Func(Of Date, Date)) In periods
            ' A day either side for months, whose lengths differ; a minute for the others.
            Dim margin As TimeSpan = If(period.Key = BackUp.FrequencyType.Monthly, TimeSpan.FromDays(1), TimeSpan.FromMinutes(1))
            ' The folder is emptied so that each case starts from only the one version BackupAt
            ' makes.
            IO.Directory.Delete(IO.Path.Combine(BackupPath, "Alfa"), True)
            ' For Daily at 10:00 the version is dated 10:01 the day before. That is newer than one
            ' period back, so Check must add nothing and the count stays 1.
            BackupAt(period.Value(Now) + margin)
            BackUp.Check(BackupPath, period.Key)
            Assert.That(Versions("Alfa").Length, [Is].EqualTo(1), period.Key.ToString & ": recent")

            IO.Directory.Delete(IO.Path.Combine(BackupPath, "Alfa"), True)
            ' For Daily at 10:00 this version is dated 09:59 the day before. That is older than
            ' one period, so Check must add a second version.
            Dim old As String = BackupAt(period.Value(Now) - margin)
            BackUp.Check(BackupPath, period.Key)
            Assert.That(Versions("Alfa").Length, [Is].EqualTo(2), period.Key.ToString & ": old")
            ' The old version sorts first because the new one is dated Now.
            Assert.That(Versions("Alfa")(0), [Is].EqualTo(old))
        Next
    End Sub

    <Test>
    Public Sub RestoreListsTheBackupsByArchiveAndRecoversTheChosenVersion()
        Archives.Load("Alfa")
        SetFirmName("Prima")
        ' Alfa's version is made while its firm name is "Prima". The later name "Dopo" is what the
        ' restore must undo.
        Dim first As String = BackupAt(New Date(2026, 1, 1, 9, 0, 0))
        SetFirmName("Dopo")
        Archives.Load("Beta")
        Dim betaVersion As String = BackupAt(New Date(2026, 1, 2, 9, 0, 0))
        Archives.Load("Alfa")

        Using frm As New frmArchiveRestore, answers As New Dialogs(
                Dialogs.Answer(DialogResult.OK),
                Dialogs.Answer(DialogResult.Yes), Dialogs.Answer(DialogResult.No), Dialogs.Answer(DialogResult.OK))
            frm.Show()
            Dim list As ListView = Dialogs.Member(frm, "lst")
            ' The list holds one group per archive folder, so Beta's versions appear even though
            ' Alfa is loaded.
            Assert.That(list.Groups.Cast(Of ListViewGroup).Select(Function(g) g.Header), [Is].EquivalentTo({"Alfa", "Beta"}))
            Assert.That(list.Items.Cast(Of ListViewItem).Select(Function(i) i.Group.Header & "/" & i.Text), [Is].EquivalentTo({"Alfa/" & first, "Beta/" & betaVersion}))

            Dim recovery As Button = Dialogs.Member(frm, "btnRecovery")
            recovery.PerformClick()
            Assert.That(answers.Said("Selezionare l'archivio da ripristinare."), [Is].True)

            list.Items.Cast(Of ListViewItem).First(Function(i) i.Text = first).Selected = True
            recovery.PerformClick()
            Assert.That(answers.Said("Archivio ripristinato con successo."), [Is].True)
            Assert.That(frm.DialogResult, [Is].EqualTo(DialogResult.OK))
            Assert.That(answers.Unanswered, [Is].Empty)
        End Using
        ' The restored firm name shows that the chosen version replaced the current data.
        Assert.That(FirmName, [Is].EqualTo("Prima"))
        ' Restoring over Alfa keeps the list of archives unchanged.
        Assert.That(Names, [Is].EqualTo({"Alfa", "Beta"}))
    End Sub

    <Test>
    Public Sub RestoreUnderANewNameMakesANewArchiveAndRefusesAnInvalidName()
        Archives.Load("Beta")
        SetFirmName("Ditta Beta")
        Dim version As String = BackupAt(New Date(2026, 2, 3, 4, 5, 6))

        Using frm As New frmArchiveRestore, answers As New Dialogs(
                Dialogs.Answer(DialogResult.Yes), Dialogs.Answer(DialogResult.Yes), Dialogs.Type("a|b"), Dialogs.Answer(DialogResult.OK),
                Dialogs.Answer(DialogResult.Yes), Dialogs.Answer(DialogResult.Yes), Dialogs.Type("Delta"), Dialogs.Answer(DialogResult.OK))
            frm.Show()
            Dim list As ListView = Dialogs.Member(frm, "lst")
            Dim recovery As Button = Dialogs.Member(frm, "btnRecovery")
            ' The version made above is taken as the only item in the list.
            list.Items(0).Selected = True
            recovery.PerformClick()
            Assert.That(answers.Said("Testo inserito non valido."), [Is].True)
            ' The refused name creates no archive.
            Assert.That(Names, [Is].EqualTo({"Alfa", "Beta"}))

            recovery.PerformClick()
            Assert.That(answers.Unanswered, [Is].Empty)
        End Using
        Assert.That(Names, [Is].EqualTo({"Alfa", "Beta", "Delta"}))
        Archives.Load("Delta")
        ' The new archive Delta carries the data of Beta's backup.
        Assert.That(FirmName, [Is].EqualTo("Ditta Beta"))
    End Sub
End Class
