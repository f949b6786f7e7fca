''' <summary>
''' Displays a wait or message window driven by Mode: 1 is a plain message, 2 is a self-closing
''' countdown on the progress bar, and 3 is a marquee with an abort button. Shown sets up the
''' controls and starts Timer1. Each tick refreshes the elapsed-time label and closes the form once
''' the shared WF_Progress reaches 100.
''' </summary>
Public Class FWait

    Public WaitTime As Integer
    Public Mode As Integer

    Private CurTime As Integer

    Private start_D As DateTime

    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles B_ok.Click

        ' Disabling first stops repeated clicks; in Mode 3 the form stays open, and only the timer
        ' closes it once WF_Progress reaches 100.
        B_ok.Enabled = False

        If Mode = 1 Or Mode = 2 Then
            Me.Close()
        End If

        If Mode = 3 Then
            WF_Terminate = True
            B_ok.Text = "Прерывание.."


        End If
    End Sub

    Private Sub FWait_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        start_D = Now

        TB_Text.SelectionLength = 0
        TB_Text.SelectionStart = 0

        B_ok.Select()
        B_ok.Enabled = True

        Label5.Visible = (Mode = 3)
        Label6.Visible = (Mode = 3)

        If Mode = 1 Then
            B_ok.Text = "ОК"
            ProgressBar1.Visible = False
            TB_Text.Height = 63
        End If

        If Mode = 2 Then
            B_ok.Text = "ОК"

            If WaitTime > 0 Then
                ProgressBar1.Style = ProgressBarStyle.Continuous
                ProgressBar1.Value = 100
                ProgressBar1.Visible = True
                TB_Text.Height = 43
                ' WaitTime is scaled by ten to become the limit CurTime must reach, so 3 becomes
                ' 30.
                WaitTime = WaitTime * 10
                CurTime = 0
            Else
                ' A countdown of zero or less closes at once, and its timer is not started.
                Me.Close() : Exit Sub
            End If

        End If


        If Mode = 3 Then
            B_ok.Text = "Прервать"
            ProgressBar1.Style = ProgressBarStyle.Marquee
            ProgressBar1.Visible = True
            TB_Text.Height = 43
        End If
        Timer1.Enabled = True

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim dif_ As TimeSpan = Now - start_D

        ' Days are dropped, and zero hours or minutes are left out, so 1 h 0 min 5 s reads "1 ч. 5
        ' сек.".
        Dim hou As Integer = dif_.Hours
        Dim min As Integer = dif_.Minutes
        Dim sec As Integer = dif_.Seconds

        Dim str As String = sec & " сек."

        If min > 0 Then str = min & " мин. " & str
        If hou > 0 Then str = hou & " ч. " & str

        Label6.Text = str

        If Mode = 2 Then
            If CurTime < WaitTime Then
                Inc(CurTime, True)
                ' Fix truncates the percentage: with a limit of 30 and CurTime 15 the value is
                ' Fix(100 / 30 * 15) = 50.
                ProgressBar1.Value = CInt(Fix(100 / WaitTime * CurTime))

            Else
                WF_Progress = 100
            End If
        End If



        ' This check holds in every Mode, so code elsewhere that sets WF_Progress to 100 also
        ' closes a Mode 3 window.
        If WF_Progress >= 100 Then Me.Close()

        Me.TopMost = True
    End Sub

    Private Sub FWait_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Timer1.Enabled = False
    End Sub

    Private Sub FWait_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
    End Sub

End Class
