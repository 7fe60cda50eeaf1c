''' <summary>The menus, and the Carta component that draws a card onto a panel.</summary>
Public Class MenuTests
    Inherits Table

    <Fact>
    Public Sub FileNewStartsAgainAndExitCloses()
        ' Dealing first takes the bet and deals cards, so the checks after New show it restores
        ' 1000 cash, the welcome panel, an empty first hand and label, and Deal.
        f.Dealcmd.PerformClick()
        f.mnuNuova.PerformClick()
        Assert.Equal("1000", f.GrandeLbl.Text)
        Assert.True(f.pnlWelcome.Visible)
        Assert.Equal(0, Mat()(1, 0))
        Assert.Equal("", f.ClLbl.Text)
        Assert.True(f.Dealcmd.Enabled)
        f.mnuExit.PerformClick()
        Assert.False(f.Visible)
    End Sub

    <Fact>
    Public Sub OptionsSoundsLabelsAndBackground()
        ' The sound item only opens a message box, whose text Answer reads before closing it.
        Assert.StartsWith("Sorry, sound not featured", Answer(Sub() f.mnuSound.PerformClick()))
        ' The labels item starts checked, so one click turns it off and hides both total labels.
        f.mnuLabel.PerformClick()
        Assert.False(f.mnuLabel.Checked)
        Assert.False(f.ClLbl.Visible)
        Assert.False(f.BancoLbl.Visible)
        ' Gray and green act as a pair: gray unchecks green and recolours the form, button panel
        ' and labels.
        f.mnuGray.PerformClick()
        Assert.True(f.mnuGray.Checked)
        Assert.False(f.mnuGreen.Checked)
        Assert.Equal(Color.LightGray, f.BackColor)
        Assert.Equal(Color.DarkGray, f.pnlBtn.BackColor)
        Assert.Equal(Color.DarkBlue, f.ClLbl.ForeColor)
    End Sub

    <Fact>
    Public Sub RulesDealerOneCardOnly()
        f.mnuSoloUna.PerformClick()
        Assert.False(f.mnuDueCarte.Checked)
        ' After the first 5 every draw is a 9, so the dealer's lone card shows 9 whatever the
        ' order of the deal.
        Feed(5, 9)
        f.Dealcmd.PerformClick()
        Assert.Equal(1, Mat()(0, 0))
        Assert.Equal(" 9", f.BancoLbl.Text)
        ' Two cards again applies from the next deal; Stand first ends the round so Deal is
        ' enabled.
        f.mnuDueCarte.PerformClick()
        f.Standcmd.PerformClick()
        f.Dealcmd.PerformClick()
        Assert.Equal(2, Mat()(0, 0))
    End Sub

    <Fact>
    Public Sub HelpFeedbackGivesTheAddress()
        ' Feedback only opens a message box, checked for the contact address.
        Assert.Contains("support@cardgames.example", Answer(Sub() f.mnuFeedback.PerformClick()))
    End Sub

    <Fact>
    Public Sub HelpRulesAndAboutOpenTheirPagesInTheBrowser()
        ' A fake browser, a shell script named as the game expects, sits in a temp folder put
        ' first on PATH and appends each page it is given to the opened file.
        Dim browser = IO.Path.Combine(IO.Path.GetTempPath(), "pocketbj-browser")
        Dim opened = IO.Path.Combine(browser, "opened")
        IO.Directory.CreateDirectory(browser)
        IO.File.Delete(opened)
        Dim script = IO.Path.Combine(browser, "iexplore.exe")
        IO.File.WriteAllText(script, "#!/bin/sh" & vbLf & "printf '%s\n' ""$1"" >> """ & opened & """" & vbLf)
        Process.Start("chmod", "+x " & script).WaitForExit()
        Dim path = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", browser & ":" & path)
        Try
            f.mnuHelpRules.PerformClick()
            f.mnuAutore.PerformClick()
            Dim waited = Stopwatch.StartNew()
            ' The browser runs as its own process, so this polls every 50 ms until both pages are
            ' written or 5 seconds pass.
            Do Until IO.File.Exists(opened) AndAlso IO.File.ReadAllLines(opened).Length = 2 OrElse waited.ElapsedMilliseconds > 5000
                Threading.Thread.Sleep(50)
            Loop
            Dim folder = IO.Path.GetDirectoryName(GetType(PocketBJ.PocketBJ).Assembly.Location)
            Dim pages = IO.File.ReadAllLines(opened)
            ' Each page is the assembly folder joined with a backslash, not a Path.Combine result
            ' on this system.
            Assert.Contains(folder & "\bjrules.html", pages)
            Assert.Contains(folder & "\about.html", pages)
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
    End Sub

    <Fact>
    Public Sub HelpRulesAndAboutSayWhenTheBrowserCannotStart()
        Dim path = Environment.GetEnvironmentVariable("PATH")
        ' With only the temp folder on PATH no browser is found, so each item shows a message box
        ' instead.
        Environment.SetEnvironmentVariable("PATH", IO.Path.GetTempPath())
        Try
            Assert.Equal("Failed!" & vbLf & "System Error = 0x00000002" & vbLf & "(2)", Answer(Sub() f.mnuHelpRules.PerformClick()))
            Assert.StartsWith("Ver. 1.0", Answer(Sub() f.mnuAutore.PerformClick()))
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
    End Sub

    ''' <summary>
    ''' Each row pairs a Config.xml text with the table and button colours expected; a colour the
    ''' reader cannot use leaves the green default.
    ''' </summary>
    <Theory>
    <InlineData("<background><color>-16776961</color><darkcolor>-16777077</darkcolor></background>", "Blue", "DarkBlue")>
    <InlineData("<background><color>blue</color></background>", "Green", "DarkGreen")>
    Public Sub ConfigXmlColoursTheTableOrFallsBackToGreen(config As String, table As String, buttons As String)
        Dim file = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(PocketBJ.PocketBJ).Assembly.Location), "Config.xml")
        Dim shipped = IO.File.ReadAllText(file)
        ' The form's reader may still hold the file open; a new file is not shared with it.
        IO.File.Delete(file)
        IO.File.WriteAllText(file, config)
        Try
            ' A fresh form is needed because the configuration is read when the window loads,
            ' which Show triggers.
            Using started As New PocketBJ.PocketBJ()
                started.Show()
                ' ToArgb is compared because a named Color and one built from numbers are not
                ' Equal even with the same value.
                Assert.Equal(Color.FromName(table).ToArgb(), started.BackColor.ToArgb())
                Assert.Equal(Color.FromName(buttons).ToArgb(), started.pnlBtn.BackColor.ToArgb())
            End Using
        Finally
            IO.File.Delete(file)
            IO.File.WriteAllText(file, shipped)
        End Try
    End Sub

    <Fact>
    Public Sub CartaDrawsAFaceOrABackOntoAPanel()
        Dim panel As New Panel
        Dim card As New Carta()
        ' Card 27 is drawn at 3,4 as a 32 by 16 child of the panel holding one rank label.
        card.Disegna(f, panel, 27, 3, 4)
        Dim face = panel.Controls(0)
        Assert.Equal(New Rectangle(3, 4, 32, 16), face.Bounds)
        Dim rank = face.Controls.OfType(Of Label)().Single()
        Assert.Equal("A", rank.Text)
        Assert.Equal(Color.Black, rank.ForeColor)
        card.DisegnaSchiena(f, panel, FACEDOWN, 40, 4)
        Dim back = panel.Controls(0)
        Assert.Equal(Color.RoyalBlue, back.BackColor)
        Assert.Equal(New Point(40, 4), back.Location)
        Assert.Equal("PBJ", back.Controls(0).Text)
    End Sub
End Class
