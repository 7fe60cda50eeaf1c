''' <summary>The menus, and the Carta component that draws a card onto a panel.</summary>
Public Class MenuTests
    Inherits Table

    <Fact>
    Public Sub FileNewStartsAgainAndExitCloses()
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
        Assert.StartsWith("Sorry, sound not featured", Answer(Sub() f.mnuSound.PerformClick()))
        f.mnuLabel.PerformClick()
        Assert.False(f.mnuLabel.Checked)
        Assert.False(f.ClLbl.Visible)
        Assert.False(f.BancoLbl.Visible)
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
        Feed(5, 9)
        f.Dealcmd.PerformClick()
        Assert.Equal(1, Mat()(0, 0))
        Assert.Equal(" 9", f.BancoLbl.Text)
        f.mnuDueCarte.PerformClick()
        f.Standcmd.PerformClick()
        f.Dealcmd.PerformClick()
        Assert.Equal(2, Mat()(0, 0))
    End Sub

    <Fact>
    Public Sub HelpFeedbackGivesTheAddress()
        Assert.Contains("support@cardgames.example", Answer(Sub() f.mnuFeedback.PerformClick()))
    End Sub

    <Fact>
    Public Sub CartaDrawsAFaceOrABackOntoAPanel()
        Dim panel As New Panel
        Dim card As New Carta()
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
