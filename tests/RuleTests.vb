''' <summary>The rules that the rounds rest on, called in the form as its own code calls them.</summary>
Public Class RuleTests
    Inherits Table

    ''' <summary>
    ''' Each row is a running total, a card rank and Somma's result; 10 plus an ace gives 21, 15
    ''' plus an ace 16.
    ''' </summary>
    <Theory>
    <InlineData(0, 1, 31)>
    <InlineData(31, 1, 62)>
    <InlineData(6, 1, 37)>
    <InlineData(10, 1, 21)>
    <InlineData(15, 1, 16)>
    <InlineData(37, 6, 13)>
    <InlineData(31, 10, 21)>
    <InlineData(62, 5, 37)>
    <InlineData(62, 10, 12)>
    Public Sub SommaKeepsSoftTotals(total As Short, card As Short, expected As Short)
        Assert.Equal(expected, CShort(Run("Somma", total, card)))
    End Sub

    <Theory>
    <InlineData(37, " 7/ 17 ", 17, 7)>
    <InlineData(62, "2/12 ", 12, 2)>
    <InlineData(15, " 15 ", 15, 15)>
    Public Sub SoftTotalsShowBothValuesAndCountHighOrLow(total As Short, shown As String, high As Short, low As Byte)
        ' For 37 the text reads 7 and 17; RisPiuAlto gives 17 and totunico 7.
        Assert.Equal(shown, Run("DoppiaSomma", total))
        Mat()(1, 0) = 2
        Mat()(1, 3) = CByte(total)
        Assert.Equal(high, CShort(Run("RisPiuAlto", CShort(1))))
        Assert.Equal(low, CByte(Run("totunico", CByte(total))))
    End Sub

    <Theory>
    <InlineData(16, False)>
    <InlineData(17, True)>
    <InlineData(25, True)>
    <InlineData(36, False)>
    <InlineData(37, True)>
    <InlineData(62, False)>
    Public Sub TheDealerStopsOnAHardOrSoft17(total As Byte, stops As Boolean)
        ' 37, read as 7/17 above, stops the dealer; 62, read as 2/12, draws.
        Mat()(0, 0) = 2
        Mat()(0, 3) = total
        Assert.Equal(stops, CBool(Run("GiocataValida")))
    End Sub

    ''' <summary>Sets the dealer's and each hand's two-card total, a bet of 10 a hand and the insurance, then settles.</summary>
    Private Sub Settle(dealer As Byte, insurance As Short, ParamArray hands() As Byte)
        Dim m = Mat()
        Run("InizializzaMat", m)
        InizializzaVettPuntate()
        m(0, 0) = 2
        m(0, 3) = dealer
        For hand = 1 To hands.Length
            m(hand, 0) = 2
            m(hand, 3) = hands(hand - 1)
            VettPuntate(hand) = 10
        Next
        VettPuntate(4) = insurance
        TotSoldi = 500
        Run("GuardaChiHaVinto")
    End Sub

    <Fact>
    Public Sub SettlementPaysWinsReturnsPushesAndSettlesInsurance()
        ' Dealer 18: +10, -10, an even third hand and lost insurance give -5; cash 525 is 500 plus
        ' 20 and 10, less 5.
        Settle(18, 5, 20, 17, 38)
        Assert.Equal(-5, Vincita)
        Assert.Equal("You lose  5 !", f.CommentoStb.Text)
        Assert.Equal(525, TotSoldi)

        Settle(25, 0, 20, 23)
        Assert.Equal(0, Vincita)
        Assert.EndsWith("-Win", f.lblBet1.Text)
        Assert.EndsWith("-Lose", f.lblBet2.Text)
        Assert.Equal(520, TotSoldi)

        ' With Paga at 1 a two-card 21 earns 15 on 10.
        SetField("Paga", 1S)
        Settle(20, 0, 21)
        Assert.Equal(15, Vincita)
        Assert.Equal(525, TotSoldi)
    End Sub
End Class
