''' <summary>
''' Dialog for editing a checked word list that survives between showings, because closing only
''' hides the form. accept is cleared on each Shown and set only by Button1, so it tells whether the
''' last showing ended there.
''' </summary>
Public Class FFindProp

	Public accept As Boolean

	Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Cancelling keeps the instance and its list for reuse.
		e.Cancel = True
		Me.Hide()
	End Sub

	Private Sub CBSite_KeyPress(sender As Object, e As KeyPressEventArgs)
		e.KeyChar = Chr(0)
	End Sub

	Private Sub BAdd_Click(sender As Object, e As EventArgs) Handles BAdd.Click
		Dim newWord = Trim(TBNewItem.Text)
		TBNewItem.Text = ""
		' Skips exact duplicates, though a blank entry can still be added once.
		If Not CLBWord.Items.Contains(newWord) Then
			CLBWord.Items.Add(newWord, CheckState.Checked)
		End If
	End Sub

	Private Sub BDel_Click(sender As Object, e As EventArgs) Handles BDel.Click
		Dim pos As Int32 = CLBWord.SelectedIndex
		If pos > -1 Then
			CLBWord.Items.RemoveAt(pos)
		End If
	End Sub

	Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
		accept = True
		Me.Hide()
	End Sub

	Private Sub FFindProp_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
		accept = False
	End Sub
End Class
