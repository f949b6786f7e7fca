''' <summary>
''' Lets the user edit the program's working folder, server address, sending limit and grid colours,
''' all of which are kept in shared settings. Shown loads the saved settings into the controls. Each
''' colour button edits one slot of GridForeColors or GridBackColors in place through SelectColor,
''' and ColorsToForm then repaints the sample boxes. Accept writes the values back and calls
''' SaveParams. The public flags Need_Notify_Reload and ConnectResult, together with
''' GreedNeedToUpdate, carry the outcome to the code that opened the form.
''' </summary>
Public Class FParams

    Public Need_Notify_Reload As Boolean
    Private Color_Is_Changed As Boolean
    Private previewBackColor As Color
    Public ConnectResult As Boolean

    Private Sub FParams_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The settings are loaded before the controls are filled, so the form shows the saved
        ' values rather than whatever is still in memory.
        LoadParams()
        Need_Notify_Reload = False
        TBWorkPath.Text = WorkDir
        TBServerIP.Text = ServerIP
        TBServerPort.Text = ServerPort
        NUDMaxKonkurses.Value = MaxCountSendedKonkurses
        ' The preview background starts as a fixed colour each time the form opens, because it is
        ' never stored.
        previewBackColor = Color.LightSteelBlue
        ColorsToForm()
        ' The flag is cleared after ColorsToForm, so only the user's own edits from here on count
        ' as changes.
        Color_Is_Changed = False
        ConnectResult = False
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles B_Accept.Click
        ' Reads the sample boxes back in the same slot order that ColorsToForm uses: fore slots
        ' 0–5 and back slots 0–2.
        GridForeColors(0) = TB_223_m1.ForeColor
        GridForeColors(1) = TB_223_0.ForeColor
        GridForeColors(2) = TB_223_1.ForeColor
        GridForeColors(3) = TB_223_2.ForeColor
        GridForeColors(4) = TB_223_3.ForeColor
        GridForeColors(5) = TB_223_NotBeen.ForeColor
        GridBackColors(0) = TB_Late.BackColor
        GridBackColors(1) = TB_44.BackColor
        GridBackColors(2) = TB_223.BackColor
        ServerIP = TBServerIP.Text
        ServerPort = TBServerPort.Text
        ' The working folder is not taken from TBWorkPath here, because the folder button has
        ' already stored and saved it.
        MaxCountSendedKonkurses = NUDMaxKonkurses.Value
        SaveParams()
        ' The grid is flagged for a redraw only if a colour was picked or reset while the form was
        ' open.
        GreedNeedToUpdate = Color_Is_Changed
        Close()
    End Sub

    Private Sub CB_FZ44_CheckedChanged(sender As Object, e As EventArgs)
        Need_Notify_Reload = True
    End Sub
    Private Sub CB_FZ223_CheckedChanged(sender As Object, e As EventArgs)
        Need_Notify_Reload = True
    End Sub

    Private Sub B_223_0_Click(sender As Object, e As EventArgs) Handles B_223_0.Click
        SelectColor(GridForeColors(1))
        ColorsToForm()
    End Sub
    ''' <summary>
    ''' Because Cl_ is ByRef, passing an array element such as GridForeColors(1) writes the chosen
    ''' colour straight into that slot. If the dialog is cancelled, both the slot and
    ''' Color_Is_Changed stay as they were.
    ''' </summary>
    Public Sub SelectColor(ByRef Cl_ As Color)
        With ColorDialog1
            .Color = Cl_
            .ShowHelp = True
            If .ShowDialog() = DialogResult.OK Then
                Cl_ = .Color
                Color_Is_Changed = True
            End If
        End With
    End Sub
    ''' <summary>
    ''' Shows the shared colour arrays on the sample boxes. The status boxes get their text colour
    ''' from GridForeColors and their background from previewBackColor, so each status colour can be previewed
    ''' on the chosen row background.
    ''' </summary>
    Public Sub ColorsToForm()
        TB_223_m1.ForeColor = GridForeColors(0)
        TB_223_0.ForeColor = GridForeColors(1)
        TB_223_1.ForeColor = GridForeColors(2)
        TB_223_2.ForeColor = GridForeColors(3)
        TB_223_3.ForeColor = GridForeColors(4)
        TB_223_NotBeen.ForeColor = GridForeColors(5)
        TB_Late.BackColor = GridBackColors(0)
        TB_44.BackColor = GridBackColors(1)
        TB_223.BackColor = GridBackColors(2)
        TB_223_m1.BackColor = previewBackColor
        TB_223_0.BackColor = previewBackColor
        TB_223_1.BackColor = previewBackColor
        TB_223_2.BackColor = previewBackColor
        TB_223_3.BackColor = previewBackColor
        TB_223_NotBeen.BackColor = previewBackColor
    End Sub

    Private Sub B_223_m1_Click(sender As Object, e As EventArgs) Handles B_223_m1.Click
        SelectColor(GridForeColors(0))
        ColorsToForm()
    End Sub

    Private Sub B_223_notbeen_Click(sender As Object, e As EventArgs) Handles B_223_notbeen.Click
        SelectColor(GridForeColors(5))
        ColorsToForm()
    End Sub

    Private Sub B_223_1_Click(sender As Object, e As EventArgs) Handles B_223_1.Click
        SelectColor(GridForeColors(2))
        ColorsToForm()
    End Sub

    Private Sub B_223_2_Click(sender As Object, e As EventArgs) Handles B_223_2.Click
        SelectColor(GridForeColors(3))
        ColorsToForm()
    End Sub

    Private Sub B_223_3_Click(sender As Object, e As EventArgs) Handles B_223_3.Click
        SelectColor(GridForeColors(4))
        ColorsToForm()
    End Sub

    Private Sub B_late_Click(sender As Object, e As EventArgs) Handles B_late.Click
        SelectColor(GridBackColors(0))
        ColorsToForm()
    End Sub

    Private Sub B_44_Click(sender As Object, e As EventArgs) Handles B_44.Click
        SelectColor(GridBackColors(1))
        ColorsToForm()
    End Sub

    Private Sub B_223_Click(sender As Object, e As EventArgs) Handles B_223.Click
        SelectColor(GridBackColors(2))
        ColorsToForm()
    End Sub

    ''' <summary>
    ''' Clicking a row sample makes its background the preview background for the status samples.
    ''' previewBackColor itself is never saved.
    ''' </summary>
    Private Sub TB_Late_MouseClick(sender As Object, e As MouseEventArgs) Handles TB_Late.MouseClick
        previewBackColor = GridBackColors(0)
        ColorsToForm()
    End Sub

    Private Sub TB_44_MouseClick(sender As Object, e As MouseEventArgs) Handles TB_44.MouseClick
        previewBackColor = GridBackColors(1)
        ColorsToForm()
    End Sub

    Private Sub TB_223_MouseClick(sender As Object, e As MouseEventArgs) Handles TB_223.MouseClick
        previewBackColor = GridBackColors(2)
        ColorsToForm()
    End Sub

    Private Sub B_Reset_Click(sender As Object, e As EventArgs) Handles B_Reset.Click
        ' These defaults only change the arrays in memory. They are saved only if Accept is
        ' pressed afterwards.
        GridForeColors(0) = Color.LightGray
        GridForeColors(1) = Color.DeepSkyBlue
        GridForeColors(2) = Color.Black
        GridForeColors(3) = Color.Pink
        GridForeColors(4) = Color.Red
        GridForeColors(5) = Color.Yellow
        GridBackColors(0) = Color.Gray
        GridBackColors(1) = Color.LightGreen
        GridBackColors(2) = Color.LightCyan
        ColorsToForm()
        ' The flag is set even when the defaults match the current colours, so Accept will still
        ' ask for a grid redraw.
        Color_Is_Changed = True
    End Sub

    Private Sub NUDNotLoadOld_ValueChanged(sender As Object, e As EventArgs)
        Need_Notify_Reload = True
    End Sub

    Private Sub DTP_AnalizeRange_ValueChanged(sender As Object, e As EventArgs)
        Need_Notify_Reload = True
    End Sub

    Private Sub BRedactUserList_Click(sender As Object, e As EventArgs) Handles BRedactUserList.Click
        FMailAdress.ShowDialog()
    End Sub

    Private Sub BWorkPAthSelect_Click_1(sender As Object, e As EventArgs) Handles BWorkPAthSelect.Click
        FolderBrowserDialog1.SelectedPath = WorkDir
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            Dim s As String = FolderBrowserDialog1.SelectedPath
            ' Makes sure the path ends in a backslash. For example, "C:\Work" becomes "C:\Work\",
            ' while "D:\" is left unchanged.
            If Mid(s, Len(s), 1) <> "\" Then s += "\"
            TBWorkPath.Text = s
            WorkDir = Trim(s)
            ' The folder is saved right away, separately from Accept.
            SaveParams()
        End If
    End Sub


    Private Sub B_TestConnectToServer_Click(sender As Object, e As EventArgs) Handles B_TestConnectToServer.Click
        ' The shared server settings are overwritten before the test runs, and they keep the typed
        ' values even if the connection fails.
        ServerIP = TBServerIP.Text
        ServerPort = TBServerPort.Text

        If TestConnection() Then
            MsgBox_("Подключение установлено!!!", MsgBoxStyle.OkOnly, Nothing)
            ' After a successful test the server fields are locked and Accept becomes available.
            ' The settings are saved here, before Accept is pressed.
            EnableTestConnect(False)
            ConnectResult = True
            SaveParams()
        Else
            EnableTestConnect(True)
            ConnectResult = False
            MsgBox_("Невозможно подключиться к серверу. Проверьте, пожалуйста настройки.", MsgBoxStyle.OkOnly, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Accept is always enabled in the opposite state to the server fields, so the user can accept
    ''' only while the server inputs are locked.
    ''' </summary>
    Public Sub EnableTestConnect(en As Boolean)
        TBServerIP.Enabled = en
        TBServerPort.Enabled = en
        B_TestConnectToServer.Enabled = en
        B_Accept.Enabled = Not en
    End Sub

End Class
