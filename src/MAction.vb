' Drives the client's start-up, the showing of its main window and its exit. action_start fills
' the organization-abbreviation table and builds the per-user work folder under the program
' folder. It then loads settings and may hand control to the Copy.exe updater and quit; otherwise
' it loads regions, notice IDs and mail addresses, picks a theme, presets the search dates, starts
' the timer and calls show_main_Window. show_main_Window asks for user details when there is no
' UserID, shows the main form, checks the server connection and sends the first request.
' StartAction and ShownInProcess keep show_main_Window from running during start-up or while a
' previous call is still in its dialogs, and the fatal paths end in action_logout.
Imports Newtonsoft.Json
Imports TenderManClient.MPublicVars

Module MAction
    ''' <summary>
    ''' Set only when the user accepts their own details in the edit dialog of show_main_Window.
    ''' </summary>
    Private needsendmail As Boolean = False

    Structure UserRec
        Public Login As String
        Public Name As String
        Public FullName As String
        Public Phone As String
        Public EMail As String
        Public ORGName As String
        Public pass As String
        Public doljnost As String
    End Structure

    Public firstRun As Boolean = True
    ''' <summary>
    ''' Re-entry guard, set for the whole of show_main_Window and reset in its Finally, so a second
    ''' call made while a modal dialog is open returns at once.
    ''' </summary>
    Dim ShownInProcess As Boolean = False

    ''' <summary>
    ''' Saves the notice IDs before anything else, then lets the main form close and ends the
    ''' application; every fatal path in this module ends here.
    ''' </summary>
    Public Sub action_logout()
        MOtherFunct.Save_NIDS()
        FMain.enableClose = True
        ' Hidden first: a tray icon left visible fails in its finalizer under Mono after the exit.
        FMain.NotifyIcon1.Visible = False
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Hides the form and its taskbar button without closing it, so the program keeps running.
    ''' </summary>
    Public Sub Action_HideMainForm()
        FMain.ShowInTaskbar = False
        FMain.Visible = False
    End Sub

    Public Sub show_main_Window()
        ' Returns at once while action_start is still running or another call has not finished.
        If StartAction Or ShownInProcess Then Exit Sub
        Try
            ShownInProcess = True
            ' An empty UserID means the user has no profile yet, so the login is prefilled and the
            ' dialog must be accepted; cancelling it ends the program.
            If curUser.UserID = "" Then
                FEditUser.TBLogin.Text = curUser.Login
                FEditUser.Text = "Введите свои данные"
                FEditUser.ShowDialog()
                If FEditUser.accept Then
                    needsendmail = True
                Else
                    MAction.action_logout()
                    Exit Sub
                End If
            End If
            autorized = True
            MOtherFunct.msg("", False, "")
            If Not autorized Then
                If FirstStart Then
                    MAction.action_logout()
                    Exit Sub
                End If
                MAction.Action_HideMainForm()
                Exit Sub
            End If
            ' An already visible window is only restored from minimized, and nothing is reloaded
            ' or re-sent.
            If FMain.Visible Then
                If FMain.WindowState = FormWindowState.Minimized Then
                    FMain.WindowState = FormWindowState.Normal
                End If
                MOtherFunct.msg("", False, "")
                Exit Sub
            End If

            CompLockedStatus = 3
            ' Saved, so that a later LoadParams (settings, added files) does not read back the -1
            ' of the first start.
            MParams.SaveParams()

            FMain.Visible = True
            FMain.WindowState = FormWindowState.Normal
            FMain.ShowInTaskbar = True
            FMain.Refresh()

            ' On a failed connection the settings dialog opens with its connection test enabled,
            ' and start-up continues only if that dialog reports a successful connection.
            If Not MClientSide.TestConnection() Then
                MsgBox_("Внимание! Невозможно подключиться к серверу. Проверьте, пожалуйста настройки.", MsgBoxStyle.OkOnly, Nothing)
                FParams.EnableTestConnect(True)
                FParams.ShowDialog()
                If Not FParams.ConnectResult Then
                    MAction.action_logout()
                    Exit Sub
                End If
            End If
            firstRun = False
            MClientSide.SendRequest(-1)

        Catch ex As Exception
        Finally
            ' Finally also runs on each Exit Sub inside the Try and after a swallowed exception,
            ' so the guard is always released.
            ShownInProcess = False
        End Try
    End Sub

    ''' <summary>
    ''' StartAction stays True until just before the final show_main_Window call, which blocks any
    ''' earlier attempt to show the window.
    ''' </summary>
    Public Sub action_start()
        StartAction = True
        MPublicVars.StartTime = Now()
        ' Entries 1 to 13 each hold an abbreviation followed by the words of its full form; entry
        ' 2, for example, is "ООО" and four words. Index 0 is not filled here.
        Abbr_StrArr(1).str = {"ЗАО", "ЗАКРЫТОЕ", "АКЦИОНЕРНОЕ", "ОБЩЕСТВО"}
        Abbr_StrArr(2).str = {"ООО", "ОБЩЕСТВО", "С", "ОГРАНИЧЕННОЙ", "ОТВЕТСТВЕННОСТЬЮ"}
        Abbr_StrArr(3).str = {"ОАО", "ОТКРЫТОЕ", "АКЦИОНЕРНОЕ", "ОБЩЕСТВО"}
        Abbr_StrArr(4).str = {"ИП", "ИНДИВИДУАЛЬНЫЙ", "ПРЕДПРИНИМАТЕЛЬ"}
        Abbr_StrArr(5).str = {"ПАО", "ПУБЛИЧНОЕ", "АКЦИОНЕРНОЕ", "ОБЩЕСТВО"}
        Abbr_StrArr(6).str = {"АО", "АКЦИОНЕРНОЕ", "ОБЩЕСТВО"}
        Abbr_StrArr(7).str = {"ФГУП", "ФЕДЕРАЛЬНОЕ", "ГОСУДАРСТВЕННОЕ", "УНИТАРНОЕ", "ПРЕДПРИЯТИЕ"}
        Abbr_StrArr(8).str = {"ГК", "ГОСУДАРСТВЕННАЯ", "КОМПАНИЯ"}
        Abbr_StrArr(9).str = {"ГБУ", "ГОСУДАРСТВЕННОЕ", "БЮДЖЕТНОЕ", "УЧРЕЖДЕНИЕ"}
        Abbr_StrArr(10).str = {"ЧОП", "ЧАСТНОЕ", "ОХРАННОЕ", "ПРЕДПРИЯТИЕ"}
        Abbr_StrArr(11).str = {"ГАУ", "ГОСУДАРСТВЕННОЕ", "АВТОНОМНОЕ", "УЧРЕЖДЕНИЕ"}
        Abbr_StrArr(12).str = {"ФАУ", "ФЕДЕРАЛЬНОЕ", "АВТОНОМНОЕ", "УЧРЕЖДЕНИЕ"}
        Abbr_StrArr(13).str = {"ФГКУ", "ФЕДЕРАЛЬНОЕ", "ГОСУДАРСТВЕННОЕ", "КАЗЕННОЕ", "УЧРЕЖДЕНИЕ"}

        With My.Application.Info.Version
            CurVerInfo = .Major & "." & .Minor & "." & .Build
        End With

        curUser.Login = Environment.UserName
        ' Without a login name no per-user folder can be built, so the program quits.
        If curUser.Login = "" Then
            MsgBox_("Не удалось определить пользователя, продолжение невозможно!!", MsgBoxStyle.OkOnly, Nothing)
            MAction.action_logout()
            Exit Sub
        End If

        WorkDir = Application.StartupPath & "\"
        WorkDir &= "Users\" & curUser.Login & "\"
        ' Notices downloaded from the procurement FTP, by law, region and month.
        DownLoadDir = WorkDir & "DownLoad\"


        MParams.LoadParams()

        With My.Computer.FileSystem
            ' Or, not OrElse, so all four folders are attempted even when an earlier one fails.
            If Not MFileFunction.CreateDirectory_My(WorkDir) Or
                        Not MFileFunction.CreateDirectory_My(WorkDir & "Banners") Or
                        Not MFileFunction.CreateDirectory_My(WorkDir & "Request") Or
                        Not MFileFunction.CreateDirectory_My(DownLoadDir) Then
                MsgBox_("Не удалось подготовить данные пользователя, продолжение невозможно!!", MsgBoxStyle.OkOnly, Nothing)
                MAction.action_logout()
                Exit Sub
            End If
            ' The tips ship beside the program; each user reads a copy in the work folder.
            If .FileExists(Application.StartupPath & "\tips.rtf") And Not .FileExists(WorkDir & "tips.rtf") Then
                .CopyFile(Application.StartupPath & "\tips.rtf", WorkDir & "tips.rtf")
            End If
        End With

        ' Only against a non-local server does an NUPD.info file in the work folder trigger the
        ' update hand-off.
        If MClientSide.ServerIP <> MClientSide.LocalServerIP Then
            If My.Computer.FileSystem.FileExists(WorkDir & "NUPD.info") Then
                Try
                    Dim oNetProcess() As Process
                    ' Any running Copy processes are killed first, pausing 100 ms after each kill,
                    ' so that Copy.exe can then be overwritten.
                    oNetProcess = Process.GetProcessesByName("Copy")
                    For cNetProcess As Integer = 0 To oNetProcess.Length - 1
                        oNetProcess(cNetProcess).Kill()
                        Threading.Thread.Sleep(100)
                    Next
                Catch ex As Exception
                End Try
                With My.Computer.FileSystem
                    Dim targetDir As String = WorkDir & "Update\"
                    If .FileExists(targetDir & "Copy.exe") Then
                        Try

                            ' The new updater is moved out of Update\ into the work folder; if the
                            ' copy throws, the delete is skipped and the error is ignored.
                            .CopyFile(targetDir & "Copy.exe", WorkDir & "Copy.exe", True)
                            .DeleteFile(targetDir & "Copy.exe")
                        Catch ex As Exception
                        End Try
                    End If
                End With
                Try
                    ' Shell starts Copy.exe minimized, passing TenderManClient.exe, and does not
                    ' wait for it, so this process quits right away; if Shell throws, start-up
                    ' simply continues.
                    Shell(WorkDir & "Copy.exe TenderManClient.exe " & "", AppWinStyle.MinimizedFocus, False, -1)
                    MAction.action_logout()
                    Exit Sub
                Catch ex As Exception
                End Try
            End If
        End If


        'Я ПРОШЕЛ ЭТАП ИНИЦИАЛИЗАЦИИ И ГОТОВ НАЧАТЬ РАБОТУ
        MOtherFunct.msg(" инициализация..", False, "")
        Regions_Common = MOtherFunct.LoadStringsFromFile(WorkDir & "Regions.info")

        ' An upper bound of 0 means no region at index 1 or above. The list is then downloaded and
        ' cached to Regions.info, so the FTP server is asked only while that file holds no
        ' regions.
        If UBound(Regions_Common) = 0 Then
            Regions_Common = MOtherFunct.DownloadRegionsFromFTP()
            SaveStringsToFile(WorkDir, "Regions.info", Regions_Common)
        End If

        If UBound(Regions_Common) = 0 Then
            ' The fallback keeps index 0 empty, like the loaded lists, and guarantees one region
            ' at index 1.
            Regions_Common = {"", "Moskva"}
        End If

        NIDs = MOtherFunct.LoadStringsFromFile(DownLoadDir & "NIDs.info")
        WAB = MOtherFunct.Load_AtomRecFromFile(WorkDir, "WB.info")
        RAW = MOtherFunct.Load_AtomRecFromFile(WorkDir, "RW.info")
        Dim EMS() As MPublicVars.AtomRec = MOtherFunct.Load_AtomRecFromFile(WorkDir, "EM.info")

        ' Addresses read from EM.info fill the checked list on the mail form.
        MOtherFunct.AtomToCheckedList(FMailAdress.CLBAdress, EMS, True)

        CurrenThemeID = 0
        MParams.LoadThemes()

        ' A stored theme index beyond the loaded themes falls back to theme 0; for example, 5 with
        ' themes 0 to 3 selects 0.
        If lastThemeId <= UBound(Konkurses) Then
            MParams.SetCurrentTheme(lastThemeId)
        Else
            MParams.SetCurrentTheme(0)
        End If

        FMain.Visible = False

        ' The first region is selected before "Не важно" is appended, so that choice ends up last
        ' and is not the default.
        FFindProp.CBREgion.Text = FFindProp.CBREgion.Items.Item(0)
        FFindProp.CBREgion.Items.Add("Не важно")

        ' The search covers the last seven days and the main filter runs from three days ago to
        ' thirty days ahead; on day 10 the search spans days 3 to 10.
        FFindProp.DTPStart.Value = Now().Date.AddDays(-7)
        FFindProp.DTPEnd.Value = Now().Date
        FMain.DTPFilterFrom.Value = Now().Date.AddDays(-3)
        FMain.DTPFilterTO.Value = Now().Date.AddDays(30)

        For i = 0 To FFindProp.CLBWord.Items.Count - 1
            FFindProp.CLBWord.SetItemChecked(i, True)
        Next

        ' If EndOfUse reports true, the program quits before the window is ever shown.
        If MOtherFunct.EndOfUse() Then
            MAction.action_logout()
            Exit Sub
        End If

        ' StartAction is cleared only here so that the show_main_Window call below is not
        ' rejected; the timer then ticks every second.
        StartAction = False
        FMain.Timer1.Interval = 1000
        FMain.Timer1.Enabled = True
        MAction.show_main_Window()
    End Sub
End Module
