Imports TenderManClient.My

''' <summary>
''' The main window's tender list from the tender server stand-in (started by test.sh on port 2410).
''' </summary>
<Collection("UI")>
Public Class ListTests
    ''' <summary>Starts the program for a known user against the stand-in and waits for the list.</summary>
    Friend Shared Function StartWithServer(Optional extraCfg As String = "") As FMain
        FreshUser("[Common]" & vbCr & "ServerIP=localhost" & vbCr & "ServerPort=2410" & vbCr & extraCfg &
                  "[UserData]" & vbCr & "Fam=Иванов" & vbCr & "Nam=Иван" & vbCr & "UserEMail=ivanov@example.org" & vbCr & "UserID=u1" & vbCr)
        File.WriteAllLines(UserDir & "Regions.info", {"Moskva", "Moskovskaja_obl", "Sankt-Peterburg", "Tatarstan_Resp", "Sverdlovskaja_obl"})
        MPublicVars.Konkurses = Nothing
        MAction.firstRun = True
        Dim fm = MyProject.Forms.FMain
        fm.Show()
        WaitForList(fm)
        Return fm
    End Function

    Friend Shared Sub WaitForList(fm As FMain)
        Dim until = Now.AddSeconds(15)
        Do
            System.Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop Until (MClientSide.RequestBuffer.Loaded AndAlso Not MDrawInGrid.GreedNeedToUpdate AndAlso Not fm.PictureBox1.Visible) OrElse Now > until
    End Sub

    <Fact>
    Public Sub AfterStartTheThemesTendersFillTheGrid()
        Dim fm = StartWithServer()
        Console.WriteLine(String.Join("|", fm.MenuStrip1.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text & ":" & i.Visible & ":" & i.Available & ":" & i.Bounds.ToString)))
        Console.WriteLine(fm.MenuStrip1.Visible & " " & fm.MenuStrip1.Bounds.ToString & " " & fm.Bounds.ToString)
        Assert.Equal(7, fm.DGVKonkursi.Rows.Count)
        Assert.Contains("[Тема: По умолчанию]", fm.Text)
    End Sub
End Class
