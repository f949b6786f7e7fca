''' <summary>
''' Shows the organization held in TMP_ORG_INFO each time the form appears, opens browser searches
''' (a map search for either address, a business lookup by INN) and lets the user apply that
''' organization as an additional filter. Shown resets Add_Filter to False and only the filter
''' button sets it to True, so after the form hides the caller can read Add_Filter to tell whether a
''' filter was applied.
''' </summary>
Public Class FOrgInfo
    Public Add_Filter As Boolean = False
    Private Sub FOrgInfo_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Add_Filter = False
        TB_Naim.Text = MOtherFunct.GetShortORGOPF(TMP_ORG_INFO.ShortName)
        TBInn.Text = TMP_ORG_INFO.inn
        TBKpp.Text = TMP_ORG_INFO.kpp
        TBOGRN.Text = TMP_ORG_INFO.ogrn
        TBOKATO.Text = TMP_ORG_INFO.okato
        TBIKO.Text = TMP_ORG_INFO.iko
        TBOKPO.Text = TMP_ORG_INFO.okpo
        TBPostAddres.Text = TMP_ORG_INFO.PostAddres
        TBFactAddres.Text = TMP_ORG_INFO.urAddress
        CBIsZakazchik.Checked = TMP_ORG_INFO.IsCustomer
        ' Each map button is enabled only when its address box is non-empty, so a blank address
        ' never starts a map search.
        BPostAddres.Enabled = TBPostAddres.Text <> ""
        BFactAddres.Enabled = TBFactAddres.Text <> ""
        B_AddFilter.Enabled = True

    End Sub

    Private Sub BFactAddres_Click(sender As Object, e As EventArgs) Handles BFactAddres.Click
        ' The quotes make the map service take the whole address as one search phrase.
        Dim tmp_str As String = """" + TMP_ORG_INFO.urAddress + """"
        RunBrowser("http://maps.yandex.ru/?text=" + tmp_str, AppWinStyle.NormalFocus)
    End Sub

    Private Sub BPostAddres_Click(sender As Object, e As EventArgs) Handles BPostAddres.Click
        Dim tmp_str As String = """" + TMP_ORG_INFO.PostAddres + """"
        RunBrowser("http://maps.yandex.ru/?text=" + tmp_str, AppWinStyle.NormalFocus)
    End Sub

    Private Sub B_AddFilter_Click(sender As Object, e As EventArgs) Handles B_AddFilter.Click
        Add_Filter = True
        ' Customers pass 1 and all other organizations pass 2 to set_additionalFilter.
        If TMP_ORG_INFO.IsCustomer Then
            set_additionalFilter(1, TMP_ORG_INFO)
        Else
            set_additionalFilter(2, TMP_ORG_INFO)
        End If
        ' Hide keeps this form instance alive, so Add_Filter can still be read after the form is
        ' gone from view.
        Me.Hide()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        RunBrowser("https://zachestnyibiznes.ru/search?query=" + TMP_ORG_INFO.inn, AppWinStyle.NormalFocus)
    End Sub
End Class
