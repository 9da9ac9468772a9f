''' <summary>
''' Covers the start form and main-menu commands: the table filled from teams.txt, New game
''' selecting the human team's row, saving to and loading from wc_save.game, and the About, Options
''' and Exit menu items. Each test starts from StartNewGame, and the load tests open a second
''' frmLogIn.
''' </summary>
Public Class StartTests
    <Fact>
    Sub TableListsTheTeamsOfTeamsTxt()
        Dim main = StartNewGame(1)
        Dim names = main.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) r.SubItems(1).Text)
        ' Both lists are sorted before comparing, because the table order does not have to match
        ' the file order.
        Assert.Equal(File.ReadAllLines("teams.txt").OrderBy(Function(n) n), names.OrderBy(Function(n) n))
    End Sub

    <Fact>
    Sub NewGameMakesTheChosenTeamHumanAndSelectsItsRow()
        Dim main = StartNewGame(5)
        Assert.Equal(5, HumanTeam)
        Assert.False(RunForm.Visible)
        Assert.True(main.Visible)
        Dim row = main.ListView1.SelectedItems(0)
        ' SubItems(3) is the team number and SubItems(1) the name. Line index 4 of teams.txt is
        ' team 5.
        Assert.Equal("5", row.SubItems(3).Text)
        Assert.Equal(File.ReadAllLines("teams.txt")(4), row.SubItems(1).Text)
    End Sub

    <Fact>
    Sub SaveThenLoadGameRestoresTheState()
        Dim main = StartNewGame(3)
        MC = 5 : Lige = 2
        TeamsArr(7).pAttack_ = 42 : TeamsArr(7).Money = 1234.5 : TeamsArr(7).Wins = 2
        ' Save is enabled by hand so the click works before any round has been played. The
        ' confirming message box is closed by the timer.
        main.mnuSave.Enabled = True
        CloseNextMessageBox()
        main.mnuSave.PerformClick()

        StartNewGame(9)
        ' The new game has reset the teams, so the values that follow can only come from the load.
        Assert.Equal(0, TeamsArr(7).pAttack_)
        Dim login As New frmLogIn
        login.Show()
        login.MenuItem2.PerformClick()
        Assert.Equal(26, TeamCounter) : Assert.Equal(3, HumanTeam)
        Assert.Equal(5, MC) : Assert.Equal(2, Lige)
        Assert.Equal(42, TeamsArr(7).pAttack_) : Assert.Equal(1234.5, TeamsArr(7).Money) : Assert.Equal(2, TeamsArr(7).Wins)
        Assert.Equal("3", MainForm.ListView1.SelectedItems(0).SubItems(3).Text)
        Assert.False(login.Visible)
    End Sub

    <Fact>
    Sub LoadGameWithoutASaveEndsTheGame()
        StartNewGame(1)
        ' With no save file, the load shows a message and the main form is not left visible.
        File.Delete("wc_save.game")
        Dim login As New frmLogIn
        login.Show()
        CloseNextMessageBox()
        login.MenuItem2.PerformClick()
        Assert.False(MainForm.Visible)
    End Sub

    <Fact>
    Sub AboutShowsTheVersion()
        StartNewGame(1).MenuItem3.PerformClick()
        Assert.Equal(vInfo, OpenForm(Of frmAbout).Text)
    End Sub

    <Fact>
    Sub OptionsShowHeadersAndTactics()
        Dim main = StartNewGame(1)
        main.MenuItem7.PerformClick()
        ' MenuItem7 makes the table headers non-clickable, and MenuItem8 clears NotShowTactic.
        Assert.Equal(ColumnHeaderStyle.Nonclickable, main.ListView1.HeaderStyle)
        main.MenuItem8.PerformClick()
        Assert.False(NotShowTactic)
        ' Team 1 plays the first match, and with tactics shown the Tactics form opens with it.
        main.MenuItem1.PerformClick()
        Assert.NotNull(OpenForm(Of frmTactics))
    End Sub

    <Fact>
    Sub ExitClosesTheGame()
        Dim main = StartNewGame(1)
        main.MenuItem5.PerformClick()
        Assert.False(main.Visible)
    End Sub
End Class
