' Simulates one match between two teams minute by minute on a timer, then records its result.
' frmPlay_Load takes the teams from the shared I_ and J_, marks T2 as home and shows the stat
' breakdown. Each Start recomputes the contest totals in StartGame, and each tick calls AddTime
' and then Play. Play rolls random events, uses NextEvent to chain a midfield win into an attack
' and then a shot, and moves gameProgress toward the side that gains. After minute 90 the menu
' item reads "Continue...", and the next click credits results, money and points, refreshes
' MainForm and closes the form, which the Closing handler permits only at that stage.
Imports System.ComponentModel

Public Class frmPlay

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' T1 and T2 index TeamsArr; T2 is the home side, getting HomeBonus for the match and the home
    ''' bonus term in ShowPointsStat.
    ''' </summary>
    Dim T1, T2 As Integer
    ''' <summary>
    ''' Goals(1) is T1's score and Goals(2) is T2's, the same 1 or 2 that AddGoal takes.
    ''' </summary>
    Dim Goals(2) As Integer
    ''' <summary>
    ''' Shared scratch value: Play, WinCenter, WinAttack, WinGoal and the message subs each
    ''' overwrite it, so it carries nothing between calls.
    ''' </summary>
    Dim TempRnd As Integer
    ''' <summary>
    ''' Summed pAttack and pCenter of both teams, set by StartGame and used as the upper end of the
    ''' draws in WinAttack and WinCenter.
    ''' </summary>
    Dim Attack, Center As Integer
    ''' <summary>
    ''' Keeper(n) is what a shot at team n's goal must beat, so Keeper(2) guards T2 against T1's
    ''' shots through WinGoal(2).
    ''' </summary>
    Dim Keeper(2) As Integer
    ''' <summary>
    ''' Minutes played; AddTime raises it once per tick and Play stops the timer once it reaches 90.
    ''' </summary>
    Dim AllTime As Integer
    Dim NextEvent As Integer
    Dim RedCount1 As Integer
    Dim RedCount2 As Integer
    ''' <summary>
    ''' 0 while playing, 1 once full time waits for Continue, 2 lets the form close.
    ''' </summary>
    Dim EOM As Integer ' end of match ;)

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Moving to 2 here, before cmdStart reaches Me.Close, is what lets frmPlay_Closing accept
        ' the close.
        If EOM = 1 Then EOM = 2
        cmdStart()
    End Sub

    ''' <summary>
    ''' The menu text is the state: Start resumes, Pause stops, and any other text (Play sets
    ''' "Continue..." at full time) settles the result.
    ''' </summary>
    Private Sub cmdStart()
        If MenuItem1.Text = "Start" Then
            MenuItem1.Text = "Pause"
            ' StartGame runs on every resume, not just the first, so the totals follow any stat or
            ' tactics change made while paused.
            StartGame()
            tmrTime.Enabled = True
        ElseIf MenuItem1.Text = "Pause" Then
            MenuItem1.Text = "Start"
            tmrTime.Enabled = False
        Else
                ' Winner's reward is Int(loser GoodsProp * 10) money and 3 plus its own goals in
                ' points; a 2-1 win over GoodsProp 12 gives 120 money and 5 points.
                If Goals(1) > Goals(2) Then
                    TeamsArr(T1).Wins += 1
                    TeamsArr(T2).Loses += 1

                    If T1 = HumanTeam Then
                        TeamsArr(T1).Money = TeamsArr(T1).Money + Int(TeamsArr(T2).GoodsProp * 10)
                        ShowAddForm(T1, 3 + Goals(1))
                    Else
                        TeamsArr(T1).Money = TeamsArr(T1).Money + Int(TeamsArr(T2).GoodsProp * 10)
                        AddCPUPoints(T1, 3 + Goals(1))
                    End If

                ElseIf Goals(1) < Goals(2) Then
                    TeamsArr(T2).Wins += 1
                    TeamsArr(T1).Loses += 1

                    If T2 = HumanTeam Then
                        TeamsArr(T2).Money = TeamsArr(T2).Money + Int(TeamsArr(T1).GoodsProp * 10)
                        ShowAddForm(T2, 3 + Goals(2))
                    Else
                        TeamsArr(T2).Money = TeamsArr(T2).Money + Int(TeamsArr(T1).GoodsProp * 10)
                        AddCPUPoints(T2, 3 + Goals(2))
                    End If

                Else
                    ' A draw gives each side Int(opponent GoodsProp / 2 * 10) money and 1 plus its
                    ' own goals in points; opponent GoodsProp 7 gives 35, and a 1-1 draw gives 2
                    ' points.
                    TeamsArr(T1).Draws += 1
                    TeamsArr(T2).Draws += 1

                    TeamsArr(T1).Money = TeamsArr(T1).Money + Int(TeamsArr(T2).GoodsProp / 2 * 10)
                    TeamsArr(T2).Money = TeamsArr(T2).Money + Int(TeamsArr(T1).GoodsProp / 2 * 10)

                    If T1 = HumanTeam Then ShowAddForm(T1, 1 + Goals(1))
                    If T2 = HumanTeam Then ShowAddForm(T2, 1 + Goals(2))

                    If T1 <> HumanTeam Then AddCPUPoints(T1, 1 + Goals(1))
                    If T2 <> HumanTeam Then AddCPUPoints(T2, 1 + Goals(2))

                End If

                ' Clears the home flag that frmPlay_Load set on T2.
                TeamsArr(T2).HomeBonus = False

                MainForm.UpdateScr()

                MainForm.MenuItem1.Enabled = True

            ' The close goes through because MenuItem1_Click already set EOM to 2.
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Stores the team indices and names; frmPlay_Load calls it with the shared I_ and J_.
    ''' </summary>
    Public Sub StartMatch(ByVal Team1 As Integer, ByVal Team2 As Integer)

        T1 = Team1
        T2 = Team2

        lblT1.Text = TeamsArr(T1).TeamName
        lblT2.Text = TeamsArr(T2).TeamName

        sAdd(TeamsArr(T1).TeamName & " VS " & TeamsArr(T2).TeamName)

    End Sub

    Private Sub sAdd(ByVal sText As String)
        MessLabel.Text = sText
    End Sub

    Private Sub frmPlay_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Cancels every close before the match is settled, including the window's own close
        ' button.
        If EOM = 2 Then ' end of match
            e.Cancel = False
        Else
            e.Cancel = True
        End If
    End Sub


    ''' <summary>
    ''' Fills the six stat labels as base, bonus and total, after setting the CPU side's tactics,
    ''' since Tactics decides which line shows a bonus.
    ''' </summary>
    Public Sub ShowPointsStat()

        Dim i As Integer = 0


            Dim T1_Attack As Integer
            Dim T1_Center As Integer
            Dim T1_Defend As Integer

            Dim T2_Attack As Integer
            Dim T2_Center As Integer
            Dim T2_Defend As Integer

            ' The underscored fields appear as the bracketed base, the plain fields as the total.
            T1_Attack = TeamsArr(T1).pAttack_
            T2_Attack = TeamsArr(T2).pAttack_

            T1_Center = TeamsArr(T1).pCenter_
            T2_Center = TeamsArr(T2).pCenter_

            T1_Defend = TeamsArr(T1).pDefend_
            T2_Defend = TeamsArr(T2).pDefend_

            ' The CPU side is chosen by comparing Num with HumanTeam: if T1 is not the human team,
            ' T1 is used, otherwise T2.
            If TeamsArr(T1).Num <> HumanTeam Then
                i = T1
            Else
                i = T2
            End If

            ' The CPU side picks tactics from its GoodsProp gap to the human team. More than 5
            ' behind gives 3, more than 5 ahead gives 1, and anything from -5 to 5 gives 2.
            If TeamsArr(i).GoodsProp - TeamsArr(HumanTeam).GoodsProp < -5 Then TeamsArr(i).Tactics = 3
            If TeamsArr(i).GoodsProp - TeamsArr(HumanTeam).GoodsProp > 5 Then TeamsArr(i).Tactics = 1
            If TeamsArr(i).GoodsProp - TeamsArr(HumanTeam).GoodsProp >= -5 And TeamsArr(i).GoodsProp - TeamsArr(HumanTeam).GoodsProp <= 5 Then _
                TeamsArr(i).Tactics = 2

            ' The tactic bonus appears only on the line matching Tactics (1 attack, 2 center, 3
            ' defend) as Int(base / 100 * TacticsBonus) + 1; base 40 with TacticsBonus 10 shows
            ' "(40+5)".
            lblA1.Text = "(" & T1_Attack & IIf(TeamsArr(T1).Tactics = 1, "+" & Int((T1_Attack) / 100 * TeamsArr(T1).TacticsBonus) + 1, "") & ") " & TeamsArr(T1).pAttack
            lblC1.Text = "(" & T1_Center & IIf(TeamsArr(T1).Tactics = 2, "+" & Int((T1_Center) / 100 * TeamsArr(T1).TacticsBonus) + 1, "") & ") " & TeamsArr(T1).pCenter
            lblD1.Text = "(" & T1_Defend & IIf(TeamsArr(T1).Tactics = 3, "+" & Int((T1_Defend) / 100 * TeamsArr(T1).TacticsBonus) + 1, "") & ") " & TeamsArr(T1).pDefend


            ' T2's labels are mirrored with the total first and always add the home term Int(base
            ' / 100 * HomeBonusCount + 1); base 40 with HomeBonusCount 5 adds 3.
            lblA2.Text = TeamsArr(T2).pAttack & " (" & T2_Attack & _
                IIf(TeamsArr(T2).Tactics = 1, "+" & Int((T2_Attack) / 100 * TeamsArr(T2).TacticsBonus + 1), "") & "+" & _
                Int((T2_Attack / 100) * TeamsArr(T2).HomeBonusCount + 1) & ")"
            LblC2.Text = TeamsArr(T2).pCenter & " (" & T2_Center & _
                IIf(TeamsArr(T2).Tactics = 2, "+" & Int((T2_Center) / 100 * TeamsArr(T2).TacticsBonus + 1), "") & "+" & _
                Int((T2_Center / 100) * TeamsArr(T2).HomeBonusCount + 1) & ")"
            lblD2.Text = TeamsArr(T2).pDefend & " (" & T2_Defend & _
                IIf(TeamsArr(T2).Tactics = 3, "+" & Int((T2_Defend) / 100 * TeamsArr(T2).TacticsBonus + 1), "") & "+" & _
                Int((T2_Defend / 100) * TeamsArr(T2).HomeBonusCount + 1) & ")"

    End Sub

    Private Sub frmPlay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any exception in setup is discarded, leaving the form open with whatever was already
        ' set.
        Try
                LoadBack(Me, My.Resources.Resource1.play)

                StartMatch(I_, J_)

                GoodsT1.Value = TeamsArr(I_).GoodsProp
                GoodsT2.Value = TeamsArr(J_).GoodsProp

                ' Set before ShowPointsStat; cmdStart clears it when the result is settled.
                TeamsArr(T2).HomeBonus = True
                ShowPointsStat()
                ' frmTactics opens without blocking this form.
                If NotShowTactic = False Then
                    Dim NewFrm As New frmTactics
                    NewFrm.Show()
                End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub StartGame()
            Attack = TeamsArr(T1).pAttack + TeamsArr(T2).pAttack
            Center = TeamsArr(T1).pCenter + TeamsArr(T2).pCenter

            ' Keeper(2) adds T1's attack to T2's defend, keeper and speed, and WinGoal adds T1's
            ' attack to the range again.
            Keeper(2) = TeamsArr(T1).pAttack + TeamsArr(T2).pDefend + TeamsArr(T2).pKeeper + TeamsArr(T2).Speed
            Keeper(1) = TeamsArr(T2).pAttack + TeamsArr(T1).pDefend + TeamsArr(T1).pKeeper + TeamsArr(T1).Speed
    End Sub
    Private Sub Play()

            ' NextEvent holds the next tick's event. 0 rolls a fresh event, -11/-12 is the attack
            ' phase after T1/T2 won midfield, -1/-2 is a shot by T1/T2, and -21 marks a goal
            ' message.
            If NextEvent = 0 Then
                ' A roll that matches no branch below, such as 1, passes the tick with no event
                ' and no bar movement.
                TempRnd = RndNum(1, 6)
                MessLabel.ForeColor = Color.Black
            Else
                TempRnd = NextEvent
            End If

            If TempRnd = 2 Then
                ' The bar moves twice: WinCenter pushes pCenter + 1 and the next line pushes
                ' pCenter again, so about 2 * pCenter + 1 toward the winner.
                If WinCenter() = 1 Then
                    PushProgress(TeamsArr(T1).pCenter)
                    AttackMessage(T1)
                    ' This must follow AttackMessage, which sets NextEvent to -21. Overwriting it
                    ' makes the next tick run T1's attack phase.
                    NextEvent = -11
                Else
                    PushProgress(-TeamsArr(T2).pCenter)
                    AttackMessage(T2)
                    NextEvent = -12
                End If

            ElseIf TempRnd = 3 Then
                ' Events 3 and 6 credit the side the bar favours (T1 above 50), events 4 and 5 the
                ' side behind it; a bar at exactly 50 credits T2 in every case.
                If gameProgress.Value > 50 Then
                    sAdd(TeamsArr(T1).TeamName & " " & LogArray(4, 0))
                    PushProgress(3)
                Else
                    sAdd(TeamsArr(T2).TeamName & " " & LogArray(4, 0))
                    PushProgress(-3)
                End If
            ElseIf TempRnd = 4 Then
                If gameProgress.Value < 50 Then
                    sAdd(TeamsArr(T1).TeamName & " " & LogArray(4, 1))
                    PushProgress(3)
                Else
                    sAdd(TeamsArr(T2).TeamName & " " & LogArray(4, 1))
                    PushProgress(-3)
                End If
            ElseIf TempRnd = 5 Then
                If gameProgress.Value < 50 Then
                    sAdd(TeamsArr(T1).TeamName & " " & LogArray(4, 2))
                    PushProgress(3)
                Else
                    sAdd(TeamsArr(T2).TeamName & " " & LogArray(4, 2))
                    PushProgress(-3)
                End If
            ElseIf TempRnd = 6 Then
                If gameProgress.Value > 50 Then
                    sAdd(TeamsArr(T1).TeamName & " " & LogArray(4, 3))
                    PushProgress(3)
                Else
                    sAdd(TeamsArr(T2).TeamName & " " & LogArray(4, 3))
                    PushProgress(-3)
                    TempRnd = RndNum(1, 90)
                End If
            ElseIf TempRnd = -1 Then
                ' Reset first so a missed shot ends the sequence; only GoalMessage sets it again,
                ' to -21.
                NextEvent = 0
                ' WinGoal(2) is T1 shooting at T2's goal; on a goal the bar moves toward T1 by
                ' T2's pKeeper.
                If WinGoal(2) Then
                    PushProgress(TeamsArr(T2).pKeeper)
                    GoalMessage()
                    AddGoal(1)
                Else
                    MissMessage()
                End If
            ElseIf TempRnd = -2 Then
                NextEvent = 0
                ' On T2's goal the bar moves toward T2 by T1's pKeeper.
                If WinGoal(1) Then
                    GoalMessage()
                    PushProgress(-TeamsArr(T1).pKeeper)
                    AddGoal(2)
                Else
                    MissMessage()
                End If
            ElseIf TempRnd = -11 Then
                NextEvent = 0
                ' If T2 wins the contest, NextEvent stays 0 and T1's attack ends, though WinAttack
                ' has already pushed the bar toward T2.
                If WinAttack() = 1 Then
                    ShootMessage(T1)
                    PushProgress(TeamsArr(T1).pAttack)
                    NextEvent = -1
                End If
            ElseIf TempRnd = -12 Then
                NextEvent = 0
                If WinAttack() = 2 Then
                    ShootMessage(T2)
                    PushProgress(-TeamsArr(T2).pAttack)
                    NextEvent = -2
                End If
            End If

            ' The check runs after this tick's event, so minute 90 still plays one; any pending
            ' NextEvent is dropped when the timer stops.
            If AllTime >= 90 Then
                MenuItem1.Text = "Continue..."
                EOM = 1
                tmrTime.Enabled = False
                sAdd(LogArray(4, 5))
            End If


            ' The interval applies to the next tick: 1 s normally, 2 s while a sequence is
            ' pending.
            If NextEvent <> 0 Then
                tmrTime.Interval = 2000
            Else
                tmrTime.Interval = 1000
            End If

            ' Only GoalMessage's -21 reaches this point, because the midfield branch overwrites
            ' AttackMessage's; it gives a 3 s pause before the next tick rolls fresh.
            If NextEvent = -21 Then
                tmrTime.Interval = 3000
                NextEvent = 0
            End If

    End Sub

    Private Function WinAttack() As Integer
            ' With pAttack 25 and 15, Attack is 40; a draw of 25 or less goes to T1, anything
            ' above to T2, and the bar moves by the winner's pAttack + 1.
            TempRnd = RndNum(0, Attack)

            If TempRnd <= TeamsArr(T1).pAttack Then
                WinAttack = 1
                PushProgress(TeamsArr(T1).pAttack + 1)
            Else
                WinAttack = 2
                PushProgress(-(TeamsArr(T2).pAttack + 1))
            End If
    End Function
    ''' <summary>
    ''' Team is the defending side and TT the shooter; with T1 pAttack 20 and T2 defend 15, keeper
    ''' 10, speed 5, Keeper(2) is 50, the draw is RndNum(0, 72) and 20 or less scores.
    ''' </summary>
    Public Function WinGoal(ByVal Team As Integer) As Boolean
        Dim TT As Integer

        If Team = 1 Then
            TT = T2
        Else
            TT = T1
        End If

            TempRnd = RndNum(0, Keeper(Team) + TeamsArr(TT).pAttack + 2)

            If TempRnd <= TeamsArr(TT).pAttack Then
                ' Otherwise the result stays at the Boolean default, False.
                WinGoal = True
            End If

    End Function
    ''' <summary>
    ''' n is the scoring side; the conceding team's nGoalsIn and the scorer's nGoalsOut rise.
    ''' </summary>
    Public Sub AddGoal(ByVal n As Integer)
        If n = 2 Then
            TeamsArr(T1).nGoalsIn += 1
            TeamsArr(T2).nGoalsOut += 1
            Goals(2) += 1
            clrT2Count.Text = Goals(2)
        Else
            TeamsArr(T2).nGoalsIn += 1
            TeamsArr(T1).nGoalsOut += 1
            Goals(1) += 1
            clrT1Count.Text = Goals(1)

        End If
    End Sub

    Private Sub tmrTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTime.Tick
        ' AddTime runs before Play, so the title bar shows the score from before this tick's
        ' event.
        AddTime()
        Play()

    End Sub

    Public Sub AddTime()
        AllTime = AllTime + 1
        ' Minute 7 shows as "07:00".
        clrTime.Text = Format(AllTime, "00") & ":00"
        If AllTime = 45 Then sAdd(LogArray(4, 4))
        Me.Text = clrTime.Text & " [" & clrT1Count.Text & ":" & clrT2Count.Text & "] "
    End Sub

    Private Function WinCenter() As Integer
            ' The same rule as WinAttack, using pCenter and Center.
            TempRnd = RndNum(0, Center)

            If TempRnd <= TeamsArr(T1).pCenter Then
                WinCenter = 1
                PushProgress(TeamsArr(T1).pCenter + 1)
            Else
                WinCenter = 2
                PushProgress(-(TeamsArr(T2).pCenter + 1))
            End If

    End Function
    Private Sub PushProgress(Optional ByVal n As Integer = 0)
        Try
            ' ProgressBar.Value throws outside Minimum to Maximum; the swallowed exception leaves
            ' the bar unchanged, so a push past either end is lost rather than clamped.
            gameProgress.Value = gameProgress.Value + n
        Catch ex As Exception
        End Try
    End Sub
    Private Sub MissMessage(Optional ByVal TeamNum As Integer = 0)
        Dim s As String = ""
        ' Play calls this without a team, so the message starts with a space.
        If TeamNum <> 0 Then s = TeamsArr(TeamNum).TeamName

            TempRnd = RndNum(0, 10)

        sAdd(s & " " & LogArray(0, TempRnd))
    End Sub

    Private Sub GoalMessage()
            TempRnd = RndNum(0, 10)

        sAdd(LogArray(1, TempRnd))
        ' -21 asks Play for a 3 s pause before the next tick.
        NextEvent = -21

    End Sub

    Private Sub AttackMessage(Optional ByVal TeamNum As Integer = 0)
        Dim s As String = ""
        If TeamNum <> 0 Then s = TeamsArr(TeamNum).TeamName

            TempRnd = RndNum(0, 10)

        sAdd(s & " " & LogArray(2, TempRnd))
        NextEvent = -21
    End Sub

    Private Sub ShootMessage(Optional ByVal TeamNum As Integer = 0)
        ' Blue marks a shot; Play sets black again on the next fresh roll.
        MessLabel.ForeColor = Color.Blue

        Dim s As String = ""
        If TeamNum <> 0 Then s = TeamsArr(TeamNum).TeamName

            TempRnd = RndNum(0, 10)

        sAdd(s & " " & LogArray(3, TempRnd))

    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Opens without pausing the match.
        Dim f As New frmTactics
        f.Show()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim t As Integer
        ' Uses the same rule as ShowPointsStat to pick the side, passing it to frmAddPoints
        ' through the shared TeamToShow.
        If TeamsArr(T1).Num <> HumanTeam Then
            t = T1
        Else
            t = T2
        End If

            TeamToShow = t
            Dim NewFrm As New frmAddPoints
            NewFrm.Show()

    End Sub
End Class
