''' <summary>
''' Checks the main window in three ways. The first test starts the built program under mono and
''' uses xdotool to see that a window with its title is shown after five seconds. The other two run
''' on Ui's shared forms thread, where Base is created once. They check that the statistics window
''' shows the counters and is rebuilt after closing, and that PanelManager gives a window docked
''' again a new panel.
''' </summary>
Public Class BaseTests

    <Fact>
    Public Sub StartsWithItsMainWindow()
        ' The path is put in quotes so that a folder name with spaces stays one argument to mono.
        Dim Program As Diagnostics.Process = Diagnostics.Process.Start("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DNIRC3.exe") & """")
        Try
            ' If the program crashed at start-up, HasExited is already true by now.
            Threading.Thread.Sleep(5000)
            Assert.False(Program.HasExited)
            ' xdotool prints one window id per match, so empty output means no window has this
            ' title.
            Dim Search As New Diagnostics.ProcessStartInfo("xdotool", "search --name ""DNIRC v1.0 Alpha""")
            Search.RedirectStandardOutput = True
            Search.UseShellExecute = False
            Dim Found As Diagnostics.Process = Diagnostics.Process.Start(Search)
            Dim Windows As String = Found.StandardOutput.ReadToEnd()
            Found.WaitForExit()
            Assert.NotEqual("", Windows.Trim())
        Finally
            ' The program is killed in Finally so that a failed assertion does not leave it
            ' running.
            Program.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub StatisticsShowsTheCountersAndOpensAgainAfterClosing()
        Ui.Run(Sub()
                   Ui.Press(fBase.tb_Statistics)
                   Dim Stats As miscStatWindow = fmiscStatWindow
                   Assert.Equal("DNIRC Stats", Stats.Text)
                   ' The counters are set after the window has opened, so the values can only
                   ' appear if Button2 reads them again.
                   ReceivedBytes = 1234 : ReceivedMessages = 5 : SentBytes = 678 : SentMessages = 9
                   Stats.Button2.PerformClick()
                   Assert.Equal({"1234", "5", "678", "9"}, {Stats.rxBytes.Text, Stats.rxMessages.Text, Stats.txBytes.Text, Stats.txMessages.Text})
                   Stats.Close()
                   Ui.Press(fBase.tb_Statistics)
                   ' The closed window cannot be reused, so a second press must put a new window
                   ' into fmiscStatWindow.
                   Assert.NotSame(Stats, fmiscStatWindow)
                   Assert.True(fmiscStatWindow.Visible)
                   fmiscStatWindow.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub AWindowDockedAgainGetsAPanelOfItsOwn()
        Ui.Run(Sub()
                   ' Plain objects serve as keys here; PanelManager only needs them to be
                   ' distinct.
                   Dim First As New Object(), Second As New Object()
                   fBase.PanelManager(First, True, "first")
                   fBase.PanelManager(Second, True, "second")
                   fBase.PanelManager(First, False)
                   fBase.PanelManager(First, True, "first again")
                   fBase.PanelManager(Second, True, "second renamed")
                   ' First's new panel comes after Second's, and Second's panel keeps its place
                   ' while its text changes.
                   Assert.Equal({"second renamed", "first again"}, fBase.PanelDisp.Panels.Cast(Of StatusBarPanel).Select(Function(Panel) Panel.Text))
                   fBase.PanelManager(First, False)
                   fBase.PanelManager(Second, False)
               End Sub)
    End Sub

End Class
