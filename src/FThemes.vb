' Edits themes, the entries of Konkurses, each with a name, keywords and regions that each carry a
' checked flag. The list box shows only the enabled themes, and ThemeIndex maps a list row to its
' Konkurses index. The controls hold the open theme, whose index is in CurThemeIndex. FormToData
' copies them back when the Edited flag is set, before a selection change, before a theme is added
' and on closing. Closing recomputes region ids, saves all themes and rebuilds the theme menu.
' Theme 0 cannot be deleted and its words cannot be edited.
Imports System.Windows.Forms

Public Class FThemes
    ''' <summary>
    ''' The current theme id captured when the form is shown; on closing it decides which theme the
    ''' menu is rebuilt for.
    ''' </summary>
    Dim themeIdOnOpen As Integer
    ''' <summary>
    ''' Konkurses index of the theme shown in the controls, or -1 for none, in which case FormToData
    ''' and DataToForm do nothing.
    ''' </summary>
    Dim CurThemeIndex As Integer = -1
    ''' <summary>
    ''' Set by any region check change and by adding a theme; while it is set, the controls are
    ''' written into the open theme before they are reloaded.
    ''' </summary>
    Dim Edited As Boolean

    ''' <summary>
    ''' With CurThemeIndex at -1, only the flag is cleared.
    ''' </summary>
    Public Sub SaveCurrentData()
        FormToData(CurThemeIndex)
        Edited = False
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Dim i As Integer
        ' Pending edits of the open theme must reach Konkurses before its RegIds are computed and
        ' SaveThemes runs, or they are lost.
        If Edited Then SaveCurrentData()
        For i = 0 To UBound(Konkurses)
            Konkurses(i).RegIds = getRegionIds(i)
        Next
        SaveThemes()
        ' If the opening theme is still enabled, the menu is rebuilt for it on either branch; only
        ' when it was deleted does it fall back to theme 0.
        If themeIdOnOpen <> CurrenThemeID Or Not Konkurses(themeIdOnOpen).enable Then
            If Konkurses(themeIdOnOpen).enable Then
                CreateThemeMenu(themeIdOnOpen)
                SetCurrentTheme(themeIdOnOpen)
            Else
                CreateThemeMenu(0)
                SetCurrentTheme(0)
            End If
        Else
            CreateThemeMenu(themeIdOnOpen)
            SetCurrentTheme(themeIdOnOpen)
        End If
    End Sub

    Private Sub FFindProp_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        themeIdOnOpen = CurrenThemeID
        ' Cleared so that the selection made below saves nothing into a theme left over from a
        ' previous showing.
        CurThemeIndex = -1
        LBThemes.Items.Clear()
        Dim i As Integer
        For i = 0 To UBound(Konkurses)
            If Konkurses(i).enable Then LBThemes.Items.Add(Konkurses(i).name)
        Next

        CLBRegions.Items.Clear()
        ' Element 0 of Regions_Common is never listed.
        For i = 1 To UBound(Regions_Common)
            CLBRegions.Items.Add(Regions_Common(i), False)
        Next

        If LBThemes.Items.Count > 0 Then
            ' This raises SelectedIndexChanged, which loads the first theme into the controls.
            LBThemes.SetSelected(0, True)
        Else
            BDelThemes.Enabled = False
        End If
        ' Loading the first theme checks regions, which raises ItemCheck and sets Edited, so an
        ' unchanged theme would otherwise count as edited.
        Edited = False
    End Sub

    Private Sub BDelThemes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BDelThemes.Click
        ' The last listed theme cannot be deleted.
        If LBThemes.Items.Count > 1 Then
            Dim selectetIndex As Integer = LBThemes.SelectedIndex

            If selectetIndex > -1 Then
                Dim Answer As Integer = MsgBox("Вы уверены, что хотите удалить тему?", MsgBoxStyle.YesNoCancel, "TenderManClient")

                If Answer = vbYes Then
                    ' The theme stays in Konkurses and is only flagged disabled; the list holds the
                    ' enabled themes only. The open theme is dropped first, so that the selection
                    ' change below saves nothing into it.
                    Konkurses(ThemeIndex(selectetIndex)).enable = False
                    CurThemeIndex = -1
                    Edited = False
                    LBThemes.Items.RemoveAt(selectetIndex)
                    MsgBox("Тема удалена! Для применения изменений, нужно перезапустить программу!", MsgBoxStyle.Information, "TenderManClient")
                    SaveThemes()
                End If
            End If
        Else
            MsgBox("Нельзя удалить единственную тему!!", MsgBoxStyle.Exclamation, "TenderManClient")
        End If
    End Sub

    Private Sub BAddThemes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BNewThemes.Click
        If Edited Then SaveCurrentData()
        If Trim(TBName.Text) = "" Then
            MsgBox("Задайте имя темы!!", MsgBoxStyle.Exclamation, "TenderManClient")
            Exit Sub
        End If

        ' The new theme is appended at the end, so it is also the last enabled entry and matches
        ' the new last row of the list.
        Dim i = UBound(Konkurses) + 1
        ReDim Preserve Konkurses(i)
        ' keys and Regions get only element 0, and every loop over them starts at 1, so the theme
        ' starts with no words or regions.
        ReDim Preserve Konkurses(i).keys(0)
        ReDim Preserve Konkurses(i).Regions(0)
        Konkurses(i).name = Trim(TBName.Text)
        Konkurses(i).enable = True
        LBThemes.Items.Add(Konkurses(i).name)
        ' The new theme becomes the open one without being selected in the list; because Edited is
        ' set, the next selection change or closing stores the controls into it.
        CurThemeIndex = i
        TBName.Text = ""

        SetCheckBoxsesItemsEnabled(CLBRegions, False)
        clbWords.Items.Clear()
        Edited = True
    End Sub

    Private Sub LBThemes_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LBThemes.SelectedIndexChanged
        If Edited Then SaveCurrentData()
        ' After a row is removed the index can be -1, which ThemeIndex maps to -1, so nothing is
        ' loaded.
        CurThemeIndex = ThemeIndex(LBThemes.SelectedIndex)

        ' Theme 0 keeps its word list read-only and cannot be deleted; its regions remain
        ' editable.
        BDelThemes.Enabled = (CurThemeIndex <> 0)
        BAdd.Enabled = (CurThemeIndex <> 0)
        BDel.Enabled = (CurThemeIndex <> 0)
        clbWords.Enabled = (CurThemeIndex <> 0)
        TBNewItem.Enabled = (CurThemeIndex <> 0)

        DataToForm(CurThemeIndex)
    End Sub

    ''' <summary>
    ''' The Konkurses index of the n-th theme in the list, which holds the enabled themes only.
    ''' </summary>
    Private Function ThemeIndex(ByVal n As Integer) As Integer
        If n < 0 Then Return -1
        For i = 0 To UBound(Konkurses)
            ' Each enabled entry uses up one row. For enable = True, False, True and n = 1, n
            ' becomes 0 at i = 0, stays 0 at i = 1 and reaches -1 at i = 2, which is returned.
            If Konkurses(i).enable Then n -= 1
            If n < 0 Then Return i
        Next
        Return -1
    End Function

    Private Sub CBRegion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Replacing the key with the null character stops typed text.
        e.KeyChar = ChrW(0)
    End Sub

    Public Sub DataToForm(ByVal i As Integer)
        If (i < 0) Then
            Exit Sub
        End If

        Dim j As Integer
        clbWords.Items.Clear()
        For j = 1 To UBound(Konkurses(i).keys)
            clbWords.Items.Add(Konkurses(i).keys(j).Name, CBool_(Konkurses(i).keys(j).Code))
        Next

        ' All regions are unchecked first, then the stored ones are matched by display name; a
        ' stored name missing from the list is ignored.
        SetCheckBoxsesItemsEnabled(CLBRegions, False)
        For j = 1 To UBound(Konkurses(i).Regions)
            For k As Integer = 0 To CLBRegions.Items.Count - 1
                If CLBRegions.Items(k) = Konkurses(i).Regions(j).Name Then
                    CLBRegions.SetItemChecked(k, CBool_(Konkurses(i).Regions(j).Code))
                End If
            Next
        Next
    End Sub

    Public Sub FormToData(ByVal i As Integer)
        If (i < 0) Then
            Exit Sub
        End If

        ' Saving a theme also re-enables it.
        Konkurses(i).enable = True

        Konkurses(i).keys = CheckedListToAtom(clbWords, False)
        Konkurses(i).Regions = CheckedListToAtom(CLBRegions, True)
    End Sub

    Private Sub BAdd_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles BAdd.Click
        Dim newWord As String = Trim(TBNewItem.Text)
        If (newWord = "") Then Exit Sub
        TBNewItem.Text = ""
        ' A word already in the list is not added twice.
        If Not clbWords.Items.Contains(newWord) Then clbWords.Items.Add(newWord)
    End Sub

    Private Sub BDel_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles BDel.Click
        Dim Index As Integer = clbWords.SelectedIndex
        If Index > -1 Then
            clbWords.Items.RemoveAt(Index)
        End If
    End Sub

    Private Sub BUnselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BUnselectAll.Click
        SetCheckBoxsesItemsEnabled(CLBRegions, False)
    End Sub

    Private Sub BSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BSelectAll.Click
        SetCheckBoxsesItemsEnabled(CLBRegions, True)
    End Sub

    Private Sub BApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Public Function checkValues() As Boolean
        Dim Res As Boolean = False

        ' True only when at least one word and at least one region are checked; otherwise a
        ' message names the missing one.
        If clbWords.CheckedItems.Count < 1 Then
            MsgBox("Не определены ключевые слова для поиска!!", MsgBoxStyle.Exclamation, "TenderManClient")
        Else
            If CLBRegions.CheckedItems.Count < 1 Then
                MsgBox("Не определены регионы для поиска!!", MsgBoxStyle.Exclamation, "TenderManClient")
            Else
                Res = True
            End If
        End If

        Return Res
    End Function

    ''' <summary>
    ''' This also fires for checks set while a theme is loaded.
    ''' </summary>
    Private Sub CLBRegions_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles CLBRegions.ItemCheck
        Edited = True
    End Sub
End Class
