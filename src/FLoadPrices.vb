' Shows a window beside the main form that slides down from above the screen, waits, then slides
' back up and closes. It shows either a clickable picture that opens Url, or tips text with links
' and an exit button, depending on TipAction. SetFormElements sizes the form and starts Timer_Move
' with tStatus 1. Timer_Move moves the form as tCur grows by 5 up to tMax: state 1 drops it, state
' 0 idles and state 2 raises it, then closes.
Imports System.Threading

Public Class FLoadPrices
    Public Url As String
    Public Target_Y As Integer
    Public Target_X As Integer
    Public MaxShowTime_ As Integer = 10
    Private showTime As Integer
    Public TipAction As Boolean = False
    Private tStatus As Integer = 0
    Private CurrentTipPos As Integer
    Public Structure TipRec
        Dim Theme As String
        Dim Text As String
    End Structure
    Public tips() As TipRec = New TipRec(0) {}
    Public Sub SetFormElements()
        Try
            Text = ""
            CurrentTipPos = 0
            RichTextBox1.Visible = TipAction
            B_Exit.Visible = TipAction
            PictureBox1.Visible = Not TipAction
            If TipAction Then
                ' Scaled as the form was for its font (designed for 6 x 13).
                Height = 308 * CurrentAutoScaleDimensions.Height / 13
                Width = 535 * CurrentAutoScaleDimensions.Width / 6
                Dim tipsPath As String = WorkDir & "tips.rtf"
                ' Without the tips file the form closes before any timer starts.
                If Not My.Computer.FileSystem.FileExists(tipsPath) Then Close() : Exit Sub
                RichTextBox1.LoadFile(tipsPath)
            Else
                LoadNewPictures()
                If Not IsNothing(PictureBox1.Image) Then
                    Height = PictureBox1.Image.Height
                    Width = PictureBox1.Image.Width
                    ' Picture mode sets the animation span, and showTime restarts the countdown
                    ' from MaxShowTime_.
                    tMax = 100
                Else
                    Close() : Exit Sub
                End If
                showTime = MaxShowTime_
            End If
            Left = FMain.Left + 10
            Target_Y = FMain.Top + 50
            ' State 1 makes the next Timer_Move tick begin the drop.
            tStatus = 1
            Timer_Move.Enabled = True
        Catch ex As Exception
            Close()
        End Try
    End Sub

    Private Sub FLoadPrices_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Not FMain.Visible Then Exit Sub
        ' Disabled before the set-up, whose Close re-enables it.
        FMain.M_TIP.Enabled = False
        SetFormElements()
    End Sub
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        RunBrowser(Url, AppWinStyle.NormalFocus)
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer_Move.Tick
        If tStatus = 0 Then Exit Sub
        If tStatus = 1 Then
            If tCur = 0 Then
                If Not Visible Then ShowDialog()
                Top = -10 - Height
            Else
                ' Top grows linearly from -Height+10 at tCur 0 to Target_Y+10 at tMax; e.g.
                ' Target_Y 150, Height 200, tCur 50 gives 10 + 350/100*50 - 200 = -15.
                If Visible Then Top = 10 + (Target_Y + Height) / tMax * tCur - Height
            End If
        End If
        If tStatus = 2 Then
            If tCur = 0 Then
                If Not Visible Then ShowDialog()
            Else
                ' This is the same path run backwards through 100 - tCur, so the rise relies on
                ' tMax being 100.
                If Visible Then Top = 10 + (Target_Y + Height) / tMax * (100 - tCur) - Height
            End If
        End If
        tCur += 5
        ' After the last step, tCur and tMax reset so the next phase starts at the beginning of
        ' its path.
        If tCur > tMax Then
            tCur = 0 : tMax = 100
            If tStatus = 1 Then
                tStatus = 0
                ' The drop ends idle. Only picture mode starts the countdown; tips wait for
                ' B_Exit.
                Timer_WaitToShow.Enabled = Not TipAction
                Exit Sub
            End If
            If tStatus = 2 Then Close()
            If tStatus = 0 Then Timer_WaitToShow.Enabled = False
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer_WaitToShow.Tick
        While PictureBox1.WaitOnLoad : Thread.Sleep(0) : End While

        If Not TipAction Then
            ' When the countdown reaches zero it hands over to Timer_Move, which is still enabled,
            ' for the rise.
            showTime -= 1
            Text = " Подождите " & showTime & " сек."
        End If
        If showTime < 1 Then
            Timer_WaitToShow.Enabled = False : tStatus = 2
        End If
    End Sub

    Private Sub FLoadPrices_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Timer_WaitToShow.Enabled = False
        Timer_Move.Enabled = False
        ' Resetting TipAction means the next showing is in picture mode unless a caller sets it
        ' again.
        TipAction = False
        FMain.M_TIP.Enabled = True
        If Visible Then Hide()
    End Sub

    Private Sub B_Exit_Click(sender As Object, e As EventArgs) Handles B_Exit.Click
        ' Timer_Move is still idling in state 0, so its next tick starts the rise.
        tStatus = 2
    End Sub

    Private Sub B_Forward_Click(sender As Object, e As EventArgs) Handles B_Forward.Click
    End Sub

    Private Sub B_Back_Click(sender As Object, e As EventArgs) Handles B_Back.Click
    End Sub

    Private Sub RichTextBox1_LinkClicked(sender As Object, e As LinkClickedEventArgs) Handles RichTextBox1.LinkClicked
        RunBrowser(e.LinkText, AppWinStyle.NormalFocus)
    End Sub

End Class
