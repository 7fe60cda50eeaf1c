''' <summary>The jobs of a round, through the window's buttons.</summary>
Public Class PlayTests
    Inherits Table

    <Fact>
    Public Sub StartShowsTheWelcomeWith1000CashAndABetOf5()
        ' A new window opens on the welcome panel with 1000 cash and the minimum bet; only Deal
        ' works.
        Assert.True(f.pnlWelcome.Visible)
        Assert.Equal("1000", f.GrandeLbl.Text)
        Assert.Equal("5", f.lblBet5.Text)
        Assert.True(f.Dealcmd.Enabled)
        Assert.False(f.Hitcmd.Enabled)
    End Sub

    <Fact>
    Public Sub BetButtonsStayBetween5And300AndWithinTheCash()
        ' At the minimum of 5 minus one is disabled; minus ten from 6 stops at 5.
        Assert.False(f.M1Bt.Enabled)
        f.P1Bt.PerformClick()
        Assert.Equal("6", f.lblBet5.Text)
        f.M10Bt.PerformClick()
        Assert.Equal("5", f.lblBet5.Text)
        Assert.False(f.M10Bt.Enabled)
        ' Thirty plus-ten clicks from 5 would reach 305, but the bet stops at 300.
        For i = 1 To 30
            f.P10Bt.PerformClick()
        Next
        Assert.Equal("300", f.lblBet5.Text)
        Assert.False(f.P1Bt.Enabled)
        f.M1Bt.PerformClick()
        Assert.Equal("299", f.lblBet5.Text)
        ' With 12 cash, minus then plus leaves the bet at 12 and plus ten disabled.
        TotSoldi = 12
        f.M10Bt.PerformClick()
        f.P10Bt.PerformClick()
        Assert.Equal("12", f.lblBet5.Text)
        Assert.False(f.P10Bt.Enabled)
    End Sub

    <Fact>
    Public Sub DealGivesTwoCardsEachWithTheDealersFirstFaceDownAndTakesTheBet()
        ' Draws go player, dealer, player, dealer: the hand is 5 and 5, and the dealer's label
        ' shows only the 7, not the hidden 10.
        Feed(5, 10, 5, 7)
        f.Dealcmd.PerformClick()
        Assert.Equal(2, Mat()(1, 0))
        Assert.Equal(2, Mat()(0, 0))
        Assert.Equal(" 10 ", f.ClLbl.Text)
        Assert.Equal(" 7", f.BancoLbl.Text)
        Assert.Equal("995", f.GrandeLbl.Text)
        Assert.Equal("5", f.lblBet1.Text)
        Assert.False(f.pnlWelcome.Visible)
        Assert.False(f.Dealcmd.Enabled)
        Assert.False(f.Insurancecmd.Enabled)
    End Sub

    <Fact>
    Public Sub HitBustEndsTheHandAnd21StandsIt()
        ' All tens: 20 against 20, the hit makes 30 and the hand busts before the dealer draws.
        Feed(10)
        f.Dealcmd.PerformClick()
        f.Hitcmd.PerformClick()
        Assert.Equal(" 30-Bust", f.ClLbl.Text)
        Assert.Equal(2, Mat()(0, 0))
        Assert.Equal("You lose  5 !", f.CommentoStb.Text)
        Assert.True(f.Dealcmd.Enabled)

        ' All sevens: 14 plus a hit is 21, which ends the hand; the dealer's 14 takes a seven to
        ' 21 and pushes.
        Feed(7)
        f.Dealcmd.PerformClick()
        f.Hitcmd.PerformClick()
        Assert.Equal("21", f.ClLbl.Text.Trim())
        Assert.Equal(3, Mat()(0, 0))
        Assert.Equal("PUSH - Nobody wins", f.CommentoStb.Text)
        Assert.Equal("995", f.GrandeLbl.Text)

        ' All twos: eight hits make ten cards totalling 20, and the hand stays open.
        Feed(2)
        f.Dealcmd.PerformClick()
        For i = 1 To 8
            f.Hitcmd.PerformClick()
        Next
        Assert.Equal(10, Mat()(1, 0))
        Assert.Equal("20", f.ClLbl.Text.Trim())
    End Sub

    <Theory>
    <InlineData(3, 3, 6, "18", "You lose  5 !", "995")>
    <InlineData(8, 10, 3, "26-Bust", "You win  5 !", "1005")>
    <InlineData(10, 10, 2, "20", "PUSH - Nobody wins", "1000")>
    <InlineData(2, 2, 9, "18", "You lose  5 !", "995")>
    Public Sub StandLetsTheDealerDrawTo17AndSettles(first As Integer, draws As Integer, dealerCards As Integer,
                                                   dealer As String, status As String, cash As String)
        ' Both sides get two cards of the first rank, then every draw is the draws rank; in the
        ' last row the dealer's 4 takes seven twos to 18.
        Feed(first, first, first, first, draws)
        f.Dealcmd.PerformClick()
        f.Standcmd.PerformClick()
        Assert.Equal(dealerCards, Mat()(0, 0))
        Assert.Equal(dealer, f.BancoLbl.Text)
        Assert.Equal(status, f.CommentoStb.Text)
        Assert.Equal(cash, f.GrandeLbl.Text)
        Assert.True(f.Dealcmd.Enabled)
    End Sub

    <Fact>
    Public Sub BlackjackOnTheDealIsPaid3To2AtOnce()
        ' Ace and king make a blackjack paid on the deal at 3 to 2: 15 on 10.
        Bet(10)
        Feed(1, 10, 13, 7)
        f.Dealcmd.PerformClick()
        Assert.Equal("21-BJ", f.ClLbl.Text.Trim())
        Assert.Equal("You win  15 !", f.CommentoStb.Text)
        Assert.Equal("1015", f.GrandeLbl.Text)
        Assert.True(f.Dealcmd.Enabled)
    End Sub

    <Fact>
    Public Sub DoubleDoublesTheBetForOneCard()
        ' Both sides hold 10; the double draws a 10 for 20, the dealer takes 6 and 10, busts at 26
        ' and pays the doubled 10.
        Feed(5, 5, 5, 5, 10, 6, 10)
        f.Dealcmd.PerformClick()
        f.DoubleDowncmd.PerformClick()
        Assert.Equal(3, Mat()(1, 0))
        Assert.Equal("10-Win", f.lblBet1.Text)
        Assert.Equal("You win  10 !", f.CommentoStb.Text)
        Assert.Equal("1010", f.GrandeLbl.Text)
    End Sub

    <Fact>
    Public Sub DoubleFollowsTheRuleChosenAndTheCash()
        Feed(10)
        f.Dealcmd.PerformClick()
        Assert.False(f.DoubleDowncmd.Enabled)
        f.Standcmd.PerformClick()
        f.mnuAnyTwo.PerformClick()
        f.Dealcmd.PerformClick()
        Assert.True(f.DoubleDowncmd.Enabled)
        ' With 4 cash against a bet of 5 the double is refused and no card is drawn.
        TotSoldi = 4
        Assert.Equal("Not enough cash to DoubleDown!", Answer(Sub() f.DoubleDowncmd.PerformClick()))
        Assert.Equal(5, VettPuntate(1))
        Assert.Equal(2, Mat()(1, 0))
    End Sub

    <Fact>
    Public Sub SplitMakesUpToThreeHandsEachWithTheBet()
        Feed(8)
        f.Dealcmd.PerformClick()
        ' All eights: three hands is the limit; three bets of 5 leave 985, and the dealer's 16
        ' draws an 8 and busts, paying 15.
        f.Splitcmd.PerformClick()
        Assert.True(f.Splitcmd.Enabled)
        f.Splitcmd.PerformClick()
        Assert.False(f.Splitcmd.Enabled)
        Assert.Equal("985", f.GrandeLbl.Text)
        Assert.Equal("5", f.lblBet3.Text)
        For hand = 1 To 3
            Assert.Equal(2, Mat()(hand, 0))
            f.Standcmd.PerformClick()
        Next
        Assert.Equal("24-Bust", f.BancoLbl.Text)
        Assert.Equal("You win  15 !", f.CommentoStb.Text)
        Assert.Equal("1015", f.GrandeLbl.Text)
    End Sub

    <Fact>
    Public Sub SplitNeedsTheCash()
        Feed(8)
        f.Dealcmd.PerformClick()
        TotSoldi = 4
        Assert.Equal("Not enough cash to split!", Answer(Sub() f.Splitcmd.PerformClick()))
        Assert.Equal(0, Mat()(2, 0))
    End Sub

    <Fact>
    Public Sub InsuranceOnADealerAceIsHalfTheBetAndPays2To1()
        Bet(10)
        ' 19 against a shown ace: the dealer's blackjack loses the 10 but pays the 5 of insurance
        ' 2 to 1, so the round nets zero.
        Feed(9, 10, 10, 1)
        f.Dealcmd.PerformClick()
        Assert.True(f.Insurancecmd.Enabled)
        f.Insurancecmd.PerformClick()
        Assert.Equal("5", f.lblBetIns.Text)
        Assert.False(f.Insurancecmd.Enabled)
        f.Standcmd.PerformClick()
        Assert.Equal("21-BJ", f.BancoLbl.Text)
        Assert.Equal("PUSH - Nobody wins", f.CommentoStb.Text)
        Assert.Equal("1000", f.GrandeLbl.Text)
    End Sub

    <Fact>
    Public Sub TheShoeHolds312CardsAndIsReshuffledWhenEmpty()
        Assert.Equal(312, f.pgbDeck.Maximum)
        f.Dealcmd.PerformClick()
        Assert.Equal(308, f.pgbDeck.Value)
        Dim shoe = DirectCast(Field("InsiemeMazzi"), Boolean())
        Assert.Equal(308, shoe.Count(Function(free) free))
        f.Standcmd.PerformClick()
        ' Clearing every flag and the bar makes the shoe look empty, so the next deal reshuffles
        ' all 312 and takes four.
        Array.Clear(shoe, 0, shoe.Length)
        f.pgbDeck.Value = 0
        f.Dealcmd.PerformClick()
        Assert.Equal(308, f.pgbDeck.Value)
        Assert.Equal(308, shoe.Count(Function(free) free))
    End Sub

    <Fact>
    Public Sub ABudgetOf0OrOver9999StartsANewGame()
        TotSoldi = 5
        Feed(10)
        f.Dealcmd.PerformClick()
        Assert.StartsWith("You lose your entire budget", Answer(Sub() f.Hitcmd.PerformClick()))
        Assert.Equal("1000", f.GrandeLbl.Text)

        ' From 9999 the dealer's 16 busts on a 10, and winning 5 takes the cash over 9999,
        ' restarting the game.
        TotSoldi = 9999
        Feed(8, 8, 8, 8, 10)
        f.Dealcmd.PerformClick()
        Assert.StartsWith("Your budget is full", Answer(Sub() f.Standcmd.PerformClick()))
        Assert.Equal("1000", f.GrandeLbl.Text)
        Assert.True(f.pnlWelcome.Visible)
    End Sub
End Class
