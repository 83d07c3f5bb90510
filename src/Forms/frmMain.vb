' Drives application startup: the form hides itself, shows a splash screen, sets the current
' archive, and then either logs in automatically from the stored configuration or runs an
' interactive login loop. A successful check stores the user in the shared UserInfoCurrent and
' calls Start. Start writes a start entry to the user log, shows the menu modally and writes a
' close entry when the menu returns. If the menu closes with anything other than OK, Start goes
' back to Login, so login and menu can alternate until the login dialog is left, after which the
' load handler disposes this form.
Imports xPlanToolkit.Windows.Form.Forms.Menu

Namespace Forms
    Public Class frmMain
        Inherits frmInitMain

#Region "Private Methods"
        Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
            Try


                ' The form is hidden at once; it only serves as owner of the modal menu that Start
                ' shows.
                Hide()

                'Visualizzazine della finestra di attesa SplashScreen
                xPlanToolkit.Windows.Form.SplashScreen.Dialog.Show()

                ' Copies the configured archive into the SDK setting before any user lookup or
                ' credential check runs.
                DataPLAN_SDK.Rules.Setting.SettingArchive.ArchiveCurrent = DataPLAN.Common.Configuration.archiveCurrent
                ' With auto-login, both a Nothing result and any exception from CheckLogin fall
                ' back to the interactive Login.
                If DataPLAN.Common.Configuration.autoLogin Then
                    Try
                        DataPLAN_SDK.Rules.Security.Common.UserInfoCurrent = DataPLAN_SDK.Rules.Security.Security_User.CheckLogin(DataPLAN.Common.Configuration.autoIdUserLogin, DataPLAN.Common.Configuration.autoPwdLogin)
                        If Not IsNothing(DataPLAN_SDK.Rules.Security.Common.UserInfoCurrent) Then
                            ' Stored as the last user so that Start logs this id and the login
                            ' dialog receives it for preselection.
                            DataPLAN.Common.Configuration.lastIdUserLogin = DataPLAN_SDK.Rules.Security.Common.UserInfoCurrent.Id
                            Start()
                        Else
                            Login()
                        End If
                    Catch ex As Exception
                        Login()
                    End Try
                Else
                    Login()
                End If

                ' Reached only after Start or Login returns; if an exception occurs, this line is
                ' skipped and only the error is shown.
                Dispose()
            Catch ex As Exception
                'Visualizzo il messaggio di errore personalizzato
                xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Runs two nested loops: the outer one reloads the user list, and the inner one shows the
        ''' login dialog until a choice ends the method. It returns only after Start has run, or
        ''' when the dialog result is none of the three handled cases.
        ''' </summary>
        Private Sub Login()
            'Visualizzazione della finestra per l'immissione della password
            Dim loginEsito As xPlanToolkit.Security.Login.DialogResult
            ' idUser and pwd are read after each Show call as the user's entries and keep their
            ' values between iterations.
            Dim idUser As Int64 = 0 'ID dell'utente
            Dim pwd As String = String.Empty 'Password dell'utente
            Dim folder As FolderBrowserDialog 'Finestra di dialogo per la selezione del percorso del Server
            Dim user As xPlanToolkit.Security.Data.Security_UserDataTable 'Tabella utenti
            Do
                'Caricamento degli utenti nella tabella
                user = DataPLAN_SDK.Rules.Security.Security_User.GetListUsername()
                Do
                    loginEsito = xPlanToolkit.Windows.Security.Login.Show(idUser, pwd, user, DataPLAN.Common.Configuration.lastIdUserLogin, My.Application.Info.AssemblyName + " - Login")
                    Select Case loginEsito
                        ' Choosing the server path leaves the inner loop, so the outer loop
                        ' reloads the user list before the dialog reopens.
                        Case xPlanToolkit.Security.Login.DialogResult.PercordoServer
                            'Visualizzazione della finestra di dialogo per la selezione del percorso del Server
                            folder = New FolderBrowserDialog
                            folder.Description = "Seleziona il percordo del server."
                            folder.SelectedPath = DataPLAN_SDK.Rules.Setting.SettingArchive.ServerPath
                            If folder.ShowDialog() = DialogResult.OK Then
                                ' A trailing backslash is appended, so a selection of C:\Data is
                                ' stored as C:\Data\; cancelling keeps the old path but still
                                ' reloads the users.
                                DataPLAN_SDK.Rules.Setting.SettingArchive.ServerPath = folder.SelectedPath & "\"
                            End If
                            Exit Do
                        ' CInt throws an OverflowException if idUser is outside the Int32 range,
                        ' and the exception then leaves Login to the caller's handler.
                        Case xPlanToolkit.Security.Login.DialogResult.ButtonOK
                            'Salvataggio dell'ultimo codice utente inserito
                            DataPLAN.Common.Configuration.lastIdUserLogin = CInt(idUser)
                            'Verifica dell'accesso al database da parte dell'utente ed assegnazione al gruppo selezionato
                            DataPLAN_SDK.Rules.Security.Common.UserInfoCurrent = DataPLAN_SDK.Rules.Security.Security_User.CheckLogin(idUser, pwd)
                            'Verifica della vaalidità dell'utente
                            If IsNothing(DataPLAN_SDK.Rules.Security.Common.UserInfoCurrent) Then
                                'Se l'utente non è valido visualizzo il messaggio di errore
                                xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Password inserita non corretta", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Warning)
                                ' Restarts the inner loop, so the dialog reopens without reloading
                                ' the user list.
                                Continue Do
                                'Visualizzo l'interfaccia principale
                            Else
                                Start()
                                Exit Sub
                            End If
                        Case xPlanToolkit.Security.Login.DialogResult.DomandaUtente
                            'Salvataggio dell'ultimo codice utente inserito
                            DataPLAN.Common.Configuration.lastIdUserLogin = CInt(idUser)
                            ' Shows the user's stored question; an empty answer, which is also
                            ' what a cancelled InputBox returns, skips the check and the dialog
                            ' reopens.
                            Dim answer As String = InputBox(DataPLAN_SDK.Rules.Security.Security_User.GetQuestion(idUser), "Inserire la risposta:")
                            If answer.Length > 0 Then
                                DataPLAN_SDK.Rules.Security.Common.UserInfoCurrent = DataPLAN_SDK.Rules.Security.Security_User.CheckResponse(idUser, answer)
                                'Verifica della vaalidità dell'utente
                                If IsNothing(DataPLAN_SDK.Rules.Security.Common.UserInfoCurrent) Then
                                    'Se l'utente non è valido visualizzo il messaggio di errore
                                    xPlanToolkit.Windows.Form.MessageBox.Dialog.Show("Risposta inserita non corretta", "Si sono verificati i seguenti errori:", MessageBoxButtons.OK, xPlanToolkit.Windows.Form.MessageBox.Dialog.Icon.Warning)
                                Else
                                    Start()
                                    Exit Sub
                                End If
                            End If
                        ' Any other dialog result ends Login without setting a user.
                        Case Else
                            Exit Sub
                    End Select
                Loop
            Loop
        End Sub

        ''' <summary>
        ''' Both close paths write the same log row; they differ only in whether the menu is
        ''' disposed before the log write and whether Login follows.
        ''' </summary>
        Private Sub Start()
            Try
                Dim _logData As DataPLAN_SDK.Data.Security.Security_UserLogDataTable
                Dim _logRow As DataPLAN_SDK.Data.Security.Security_UserLogRow

                ' One table collects the session's log rows: the start row is added here and the
                ' close row is appended later, so the second AddNew call receives a table holding
                ' both rows.
                _logData = New DataPLAN_SDK.Data.Security.Security_UserLogDataTable
                _logRow = _logData.NewRow()
                _logRow.IdUser = DataPLAN.Common.Configuration.lastIdUserLogin
                _logRow.IdLogAction = DataPLAN_SDK.Data.Security.Security_UserLog.LogAction.Start
                _logRow.LogDate = Now
                _logData.Rows.Add(_logRow)
                DataPLAN_SDK.Rules.Security.Security_UserLog.AddNew(_logData, Nothing)

                'Visualizzazione dell'interfaccia principale
                Dim frm As frmMenuCompact
                frm = New frmMenuCompact()
                ' Registers the menu's assistant with the SDK before the menu is shown.
                DataPLAN_SDK.Rules.Common.Assistant.SetAssistant(frm.GetAssistant)
                ' An OK result ends the session and returns toward the load handler; any other
                ' result logs the close and sends the user back to Login.
                If frm.ShowDialog(Me) = DialogResult.OK Then
                    frm.Dispose()
                    _logRow = _logData.NewRow()
                    _logRow.IdUser = DataPLAN.Common.Configuration.lastIdUserLogin
                    _logRow.IdLogAction = DataPLAN_SDK.Data.Security.Security_UserLog.LogAction.Close
                    _logRow.LogDate = Now
                    _logData.Rows.Add(_logRow)
                    DataPLAN_SDK.Rules.Security.Security_UserLog.AddNew(_logData, Nothing)
                Else
                    _logRow = _logData.NewRow()
                    _logRow.IdUser = DataPLAN.Common.Configuration.lastIdUserLogin
                    _logRow.IdLogAction = DataPLAN_SDK.Data.Security.Security_UserLog.LogAction.Close
                    _logRow.LogDate = Now
                    _logData.Rows.Add(_logRow)
                    DataPLAN_SDK.Rules.Security.Security_UserLog.AddNew(_logData, Nothing)
                    frm.Dispose()
                    ' Login is called from inside Start, so each return to login adds a nested
                    ' Start/Login pair on the stack, which unwinds when a menu closes with OK or
                    ' the login dialog is left.
                    Login()
                End If
                frm = Nothing
            Catch ex As Exception
                'Visualizzo il messaggio di errore personalizzato
                xPlanToolkit.Windows.Form.MessageBox.Dialog.Show(ex)
            End Try
        End Sub
#End Region
    End Class
End Namespace
