''' <summary>
''' Drives whole rounds through the real forms. StartNewGame resets the shared module state and
''' makes one team human, main.MenuItem1 plays the round up to the human team's pairing and opens
''' MainPlay, and PlayMatch starts it, ticks 90 minutes and presses Continue. Each test then reads
''' the shared globals (TeamsArr, AddPointsCount, TeamCounter, Lige) or the form texts. Because
''' every test rewrites the same globals, they depend on the assembly turning off parallel runs.
''' </summary>
Public Class PlayTests
    <Fact>
    Sub PlayNextPlaysCpuMatchesUpToTheHumanMatch()
        Dim main = StartNewGame(26)
        main.MenuItem1.PerformClick()
        ' Pairings 1 to 24 are CPU matches; pairing 25 is team 25 against the human team 26.
        Assert.Equal(48, Enumerable.Range(1, 25).Sum(Function(i) TeamsArr(i).Wins + TeamsArr(i).Draws + TeamsArr(i).Loses))
        Assert.Equal(TeamsArr(25).TeamName & " VS " & TeamsArr(26).TeamName, main.Text)
        Assert.True(MainPlay.Visible)
        ' While MainPlay is open, both Play next and Save stay disabled until the match ends.
        Assert.False(main.MenuItem1.Enabled)
        Assert.False(main.mnuSave.Enabled)
    End Sub

    <Fact>
    Sub MatchStartsPausesAndEndsWithTheResult()
        Dim main = StartNewGame(26)
        main.MenuItem1.PerformClick()
        Dim play = MainPlay
        ' MenuItem1 toggles between Start and Pause, and the timer follows the label.
        play.MenuItem1.PerformClick()
        Assert.Equal("Pause", play.MenuItem1.Text) : Assert.True(play.tmrTime.Enabled)
        play.MenuItem1.PerformClick()
        Assert.Equal("Start", play.MenuItem1.Text) : Assert.False(play.tmrTime.Enabled)
        play.MenuItem1.PerformClick()
        ' The ticks are called directly rather than waiting on the timer. After the 90th tick the
        ' button reads Continue... and the timer stops.
        For i As Integer = 1 To 90
            Tick(play)
        Next
        Assert.Equal("Continue...", play.MenuItem1.Text) : Assert.False(play.tmrTime.Enabled)
        Assert.Equal("Full time", play.MessLabel.Text)
        ' The labels are text; with implicit conversion they become Integer. T1 is team 25, the
        ' first side, and T2 is the human team 26.
        Dim cpuGoals As Integer = play.clrT1Count.Text, humanGoals As Integer = play.clrT2Count.Text

        play.MenuItem1.PerformClick()
        Assert.True(play.IsDisposed)
        Assert.True(main.MenuItem1.Enabled)
        Assert.False(TeamsArr(26).HomeBonus)
        ' The points granted are 3 for a win, 1 for a draw and 0 for a loss, plus the goals scored
        ' except after a loss. A 2-1 win gives 3 + 2 = 5.
        If humanGoals > cpuGoals Then
            Assert.Equal(1, TeamsArr(26).Wins) : Assert.Equal(3 + humanGoals, AddPointsCount)
        ElseIf humanGoals = cpuGoals Then
            Assert.Equal(1, TeamsArr(26).Draws) : Assert.Equal(1 + humanGoals, AddPointsCount)
        Else
            Assert.Equal(1, TeamsArr(26).Loses) : Assert.Equal(0, AddPointsCount)
        End If
    End Sub

    <Fact>
    Sub CpuWinnerOfAMatchTakesThePrize()
        ' Team 1 plays pairing 1 as the first side, and team 26 plays pairing 25 as the second.
        For Each human In {1, 26}
            Dim cpu As Integer, before As Double
            ' The strong CPU side wins almost always; a rare goalless draw is played again.
            Do
                StartNewGame(human).MenuItem1.PerformClick()
                ' cpu is whichever of I_ and J_ is not the human team.
                cpu = If(I_ = human, J_, I_)
                TeamsArr(cpu).pAttack_ = 100 : TeamsArr(cpu).pCenter_ = 100 : TeamsArr(cpu).pDefend_ = 100 : TeamsArr(cpu).pKeeper = 100
                ' With the human's Money at 0, the later check shows that the loser earns nothing.
                TeamsArr(human).pTraining = 30 : TeamsArr(human).Money = 0
                before = TeamsArr(cpu).Money
                PlayMatch(MainPlay)
            Loop Until TeamsArr(human).Loses = 1
            Assert.Equal(0, TeamsArr(human).Money)
            Assert.True(TeamsArr(cpu).Money > before)
        Next
    End Sub

    <Fact>
    Sub TacticsFormKeepsTheTacticAndSetsTheChosenOne()
        Dim main = StartNewGame(26)
        TeamsArr(26).Tactics = 3
        main.MenuItem1.PerformClick()
        MainPlay.MenuItem3.PerformClick()
        Dim tactics = OpenForm(Of frmTactics)
        Assert.Equal(3, TeamsArr(26).Tactics)
        ' Combo index = Tactics - 1, so Tactics 3 shows as index 2, and index 0 writes back
        ' Tactics 1.
        Assert.Equal(2, tactics.cmbTactics.SelectedIndex)
        tactics.cmbTactics.SelectedIndex = 0
        Assert.Equal(1, TeamsArr(26).Tactics)
    End Sub

    <Fact>
    Sub EnemyParamsShowsTheOpponentAndChangesNothing()
        Dim main = StartNewGame(26)
        main.MenuItem1.PerformClick()
        ' The 3 points would be spent if Enter were honoured here. TeamToShow is 25, not the human
        ' team, so the points stay unspent.
        AddPointsCount = 3
        Dim attack = TeamsArr(25).pAttack_
        MainPlay.MenuItem4.PerformClick()
        Dim form = OpenForm(Of frmAddPoints)
        Assert.Equal(25, TeamToShow)
        Assert.Equal(TeamsArr(25).TeamName, form.Text)
        Assert.False(form.MenuItem2.Enabled)
        PressEnter(form.lstMain, 0)
        Assert.Equal(attack, TeamsArr(25).pAttack_) : Assert.Equal(3, AddPointsCount)
    End Sub

    <Fact>
    Sub LastRoundOfAStageKeepsTheSixteenBestOfTheFinalTable()
        Dim main = StartNewGame(1)
        MC = 26
        ' 30 wins keep the human team in the top 16 after the stage ends.
        TeamsArr(1).Wins = 30
        ' This is a snapshot of teams 1 to 26 before the table is reordered. teams(0) is the human
        ' team 1.
        Dim teams = TeamsArr.Skip(1).ToList()
        ' The human team 1 plays pairings 1 and 2; pairings 3 to 26 are CPU matches.
        main.MenuItem1.PerformClick() : PlayMatch(MainPlay)
        main.MenuItem1.PerformClick() : PlayMatch(MainPlay)
        ' One message box appears at the end of the stage.
        CloseNextMessageBox()
        main.MenuItem1.PerformClick()

        Assert.Equal(2, Lige) : Assert.Equal(16, TeamCounter) : Assert.Equal(2, MC)
        Assert.Equal(16, main.ListView1.Items.Count)
        ' The human team's object must sit at the new HumanTeam index after the teams are
        ' reordered.
        Assert.Same(teams(0), TeamsArr(HumanTeam))
        Dim kept = TeamsArr.Skip(1).Take(16).ToList()
        ' Every kept team has at least as many points as any dropped team.
        Assert.True(kept.Min(Function(t) CInt(t.points)) >= teams.Except(kept).Max(Function(t) CInt(t.points)))
        Assert.True(main.mnuSave.Enabled)
    End Sub

    <Fact>
    Sub FinalWonByTheHumanShowsTheWinner()
        Dim main = StartNewGame(1)
        ' Two teams and Lige 5 turn the season into a two-match final.
        TeamCounter = 2 : Lige = 5
        main.MenuItem1.PerformClick() : PlayMatch(MainPlay)
        main.MenuItem1.PerformClick() : PlayMatch(MainPlay)
        ' The human team won both final matches.
        TeamsArr(1).Wins = 2 : TeamsArr(1).Draws = 0 : TeamsArr(2).Wins = 0 : TeamsArr(2).Draws = 0
        CloseNextMessageBox()
        main.MenuItem1.PerformClick()
        ' Winning the final moves Lige to 6 and opens frmAbout.
        Assert.Equal(6, Lige)
        Assert.NotNull(OpenForm(Of frmAbout))
        Assert.False(main.MenuItem1.Enabled)
    End Sub

    <Fact>
    Sub FinalLostByTheHumanEndsTheGameAtTheMessage()
        Dim main = StartNewGame(1)
        TeamCounter = 2 : Lige = 5
        main.MenuItem1.PerformClick() : PlayMatch(MainPlay)
        main.MenuItem1.PerformClick() : PlayMatch(MainPlay)
        TeamsArr(1).Wins = 0 : TeamsArr(1).Draws = 0 : TeamsArr(2).Wins = 2 : TeamsArr(2).Draws = 0
        CloseNextMessageBox()
        main.MenuItem1.PerformClick()
        ' A lost final disposes the main form, and no points form opens.
        Assert.Null(OpenForm(Of frmAddPoints))
        Assert.True(main.IsDisposed)
    End Sub
End Class
