''' <summary>
''' Tests frmAddPoints and frmBonus as reached from the table and from ShowAddForm. Enter is pressed
''' through the lists' own KeyDown, and the team's parameters, AddPointsCount and Money are then
''' checked.
''' </summary>
Public Class TeamTests
    <Fact>
    Sub EnterOnATableRowShowsThatTeam()
        Dim main = StartNewGame(4)
        PressEnter(main.ListView1, 0)
        Dim team As Integer = main.ListView1.Items(0).SubItems(3).Text
        Assert.Equal(team, TeamToShow)
        Assert.Equal(TeamsArr(team).TeamName, OpenForm(Of frmAddPoints).Text)
    End Sub

    <Fact>
    Sub SpendingPointsRaisesTheChosenParameterUntilNoneAreLeft()
        StartNewGame(4)
        ' The counts that follow show that this opens the form with 2 points to spend.
        ShowAddForm(HumanTeam, 2)
        Dim form = OpenForm(Of frmAddPoints)
        Assert.StartsWith(TeamsArr(4).TeamName, form.Text)
        PressEnter(form.lstMain, 0)
        Assert.Equal(1, TeamsArr(4).pAttack_) : Assert.Equal(1, AddPointsCount)
        Assert.Equal("Attack: 1", form.lstMain.Items(0).Text)
        PressEnter(form.lstMain, 5)
        Assert.Equal(1, TeamsArr(4).Speed) : Assert.Equal(0, AddPointsCount)
        ' Once the points reach 0, Enter changes nothing.
        PressEnter(form.lstMain, 0)
        Assert.Equal(1, TeamsArr(4).pAttack_) : Assert.Equal(0, AddPointsCount)
    End Sub

    <Fact>
    Sub BonusShopSellsOnlyWhatTheMoneyCovers()
        StartNewGame(4)
        TeamsArr(4).Money = 2500
        ShowAddForm(HumanTeam, 0)
        OpenForm(Of frmAddPoints).MenuItem2.PerformClick()
        Dim shop = OpenForm(Of frmBonus)
        CloseNextMessageBox()
        ' Row 2 costs 2000 of the 2500 and adds 15 Attack. The second press is refused because the
        ' remaining 500 does not cover it.
        PressEnter(shop.lstMain, 2)
        Assert.Equal(15, TeamsArr(4).pAttack_) : Assert.Equal(500, TeamsArr(4).Money)
        Assert.Equal("Balance: $500", shop.Text)
        PressEnter(shop.lstMain, 2)
        Assert.Equal(15, TeamsArr(4).pAttack_) : Assert.Equal(500, TeamsArr(4).Money)
    End Sub
End Class
