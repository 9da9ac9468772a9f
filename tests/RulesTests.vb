''' <summary>
''' Checks the random and rule helpers: RndNum's inclusive range, how CPU matches follow team
''' strength, and the bonuses paid at the end of a round. The last two run a full round through the
''' forms and then read the table rows, where SubItems(3) holds the team number.
''' </summary>
Public Class RulesTests
    <Fact>
    Sub RndNumStaysWithinAndReachesItsBounds()
        ' 2000 rolls make it near certain that both ends, 0 and 10, turn up.
        Dim rolls = Enumerable.Range(1, 2000).Select(Function(i) RndNum(0, 10)).ToList()
        Assert.Equal(0, rolls.Min())
        Assert.Equal(10, rolls.Max())
    End Sub

    <Fact>
    Sub CpuMatchesFavourTheStrongerSide()
        For i As Integer = 1 To 4
            TeamsArr(i) = New Team With {.Num = i}
        Next
        For Each t In {TeamsArr(2), TeamsArr(3)}
            t.pAttack_ = 100 : t.pCenter_ = 100 : t.pDefend_ = 100 : t.pKeeper = 100
        Next
        ' The strong team plays as the second side in 1-2 and as the first side in 3-4, so both
        ' positions are checked. Over five matches each, its nGoalsIn must lead by more than 10.
        For i As Integer = 1 To 5
            PlayCpuMatch(1, 2)
            PlayCpuMatch(3, 4)
        Next
        Assert.True(TeamsArr(2).nGoalsIn > TeamsArr(1).nGoalsIn + 10)
        Assert.True(TeamsArr(3).nGoalsIn > TeamsArr(4).nGoalsIn + 10)
    End Sub

    <Fact>
    Sub RoundBonusPaysTheFirstPlace()
        Dim main = StartNewGame(26)
        ' Pairings 25 and 26 of the first round are the human team's.
        main.MenuItem1.PerformClick() : PlayMatch(MainPlay)
        main.MenuItem1.PerformClick() : PlayMatch(MainPlay)
        For i As Integer = 1 To 26
            ' With pTraining and Money at 0, no training roll changes the sums, so any rise comes
            ' from the place bonus.
            TeamsArr(i).pTraining = 0 : TeamsArr(i).Money = 0
        Next
        ' With no points the human team 26 ends the table, out of the bonus places.
        TeamsArr(26).Wins = 0 : TeamsArr(26).Draws = 0
        Dim before = TeamsArr.Skip(1).Select(Function(t) ParamSum(t)).ToList()
        main.MenuItem1.PerformClick()
        Dim first As Integer = main.ListView1.Items(0).SubItems(3).Text
        Dim seventh As Integer = main.ListView1.Items(6).SubItems(3).Text
        ' before is offset by one because of Skip(1). The first place gains at least 6, while the
        ' seventh is unchanged.
        Assert.True(ParamSum(TeamsArr(first)) - before(first - 1) >= 6)
        Assert.Equal(before(seventh - 1), ParamSum(TeamsArr(seventh)))
    End Sub

    <Fact>
    Sub RoundBonusesAddToThePointsNotYetSpent()
        Dim main = StartNewGame(26)
        main.MenuItem1.PerformClick() : PlayMatch(MainPlay)
        main.MenuItem1.PerformClick() : PlayMatch(MainPlay)
        ' First place pays 6, and a sure training roll 1 to 9 more, on top of 3 unspent points.
        TeamsArr(26).Wins = 30 : TeamsArr(26).pTraining = 100 : AddPointsCount = 3
        ' Two message boxes show during this round end.
        CloseNextMessageBox(2)
        main.MenuItem1.PerformClick()
        ' 3 unspent + 6 + 1 to 9 gives a range of 10 to 18.
        Assert.InRange(AddPointsCount, 3 + 6 + 1, 3 + 6 + 9)
    End Sub
End Class
