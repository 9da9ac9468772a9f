' Main window of a league game: it loads team names from a text file, builds the shared TeamsArr,
' and shows a standings table sorted by points. NewPlay plays each round's fixtures, AddBonus
' awards table and training bonuses, and SortTeamsArr moves the top teams into a smaller next
' league. TeamsArr, TeamCounter, HumanTeam, MC and Lige are shared globals that SaveState and
' LoadState write and read as one value per line. skillProgress acts as a progress bar for each
' loop, and is reset to a maximum of 200 afterwards.
Partial Public Class frmMain

	Public Sub New()
		MyBase.New()

		'Cet appel est requis par le concepteur Windows Form.
		InitializeComponent()

	End Sub

    ''' <summary>
    ''' Starts the next batch of fixtures. NewPlay resumes from its own static counters.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        NewPlay()
    End Sub

    ''' <summary>
    ''' Closing the main window ends the whole application, including any other open forms.
    ''' </summary>
    Private Sub frmMain_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Application.Exit()
    End Sub
    Public Sub SaveState()
        ' Writes four header values, then nineteen lines per team. LoadState reads the same
        ' sequence, so both must change together or later values land in the wrong fields.
        Dim SW As New System.IO.StreamWriter(SavePath) : Dim i As Integer
        ' The bar maximum is matched to the team count so that Value = i stays in range.
        skillProgress.Maximum = TeamCounter
        SW.WriteLine(TeamCounter) : SW.WriteLine(HumanTeam)
        SW.WriteLine(MC) : SW.WriteLine(Lige)
        For i = 1 To TeamCounter
            SW.WriteLine(TeamsArr(i).pAttack_) : SW.WriteLine(TeamsArr(i).pCenter_)
            SW.WriteLine(TeamsArr(i).pDefend_) : SW.WriteLine(TeamsArr(i).pKeeper)
            SW.WriteLine(TeamsArr(i).pTraining) : SW.WriteLine(TeamsArr(i).DPoints)
            SW.WriteLine(TeamsArr(i).Speed) : SW.WriteLine(TeamsArr(i).FlagN)
            SW.WriteLine(TeamsArr(i).Money) : SW.WriteLine(TeamsArr(i).TacticsBonus)
            SW.WriteLine(TeamsArr(i).HomeBonusCount) : SW.WriteLine(TeamsArr(i).TeamName)
            SW.WriteLine(TeamsArr(i).Num) : SW.WriteLine(TeamsArr(i).Wins)
            SW.WriteLine(TeamsArr(i).Draws) : SW.WriteLine(TeamsArr(i).Loses)
            SW.WriteLine(TeamsArr(i).nGoalsIn) : SW.WriteLine(TeamsArr(i).nGoalsOut)
            SW.WriteLine(TeamsArr(i).ReservPoints)
            skillProgress.Value = i
        Next
        skillProgress.Maximum = 200
        skillProgress.Value = 0
        SW.Close()
    End Sub
    Public Sub LoadState()
        Try
            ' Any missing line or unparsable value raises an exception and ends in the Catch,
            ' which reports it and exits.
            Dim SW As New System.IO.StreamReader(SavePath) : Dim i As Integer
            ' TeamCounter is read first because it bounds the team loop and the progress bar.
            TeamCounter = CInt(SW.ReadLine()) : skillProgress.Maximum = TeamCounter : HumanTeam = CInt(SW.ReadLine())
            MC = CInt(SW.ReadLine()) : Lige = CInt(SW.ReadLine())
            For i = 1 To TeamCounter
                TeamsArr(i).pAttack = CInt(SW.ReadLine()) : TeamsArr(i).pCenter = CInt(SW.ReadLine())
                TeamsArr(i).pDefend = CInt(SW.ReadLine()) : TeamsArr(i).pKeeper = CInt(SW.ReadLine())
                TeamsArr(i).pTraining = CInt(SW.ReadLine()) : TeamsArr(i).DPoints = CInt(SW.ReadLine())
                TeamsArr(i).Speed = CInt(SW.ReadLine()) : TeamsArr(i).FlagN = CInt(SW.ReadLine())
                ' Money is the only value parsed as Double. The team name is kept as raw text and
                ' everything else goes through CInt.
                TeamsArr(i).Money = CDbl(SW.ReadLine()) : TeamsArr(i).TacticsBonus = CInt(SW.ReadLine())
                TeamsArr(i).HomeBonusCount = CInt(SW.ReadLine()) : TeamsArr(i).TeamName = SW.ReadLine()
                TeamsArr(i).Num = CInt(SW.ReadLine()) : TeamsArr(i).Wins = CInt(SW.ReadLine())
                TeamsArr(i).Draws = CInt(SW.ReadLine()) : TeamsArr(i).Loses = CInt(SW.ReadLine())
                TeamsArr(i).nGoalsIn = CInt(SW.ReadLine()) : TeamsArr(i).nGoalsOut = CInt(SW.ReadLine())
                TeamsArr(i).ReservPoints = CInt(SW.ReadLine())
                skillProgress.Value = i
            Next
            skillProgress.Maximum = 200
            skillProgress.Value = 0
            ' The table is rebuilt from the restored data.
            SW.Close() : UpdateScr()
        Catch ex As Exception : MsgBox("Error while loading. " & ex.Message, MsgBoxStyle.Critical) : Application.Exit() : End Try
    End Sub
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The names file must hold at least TeamCounter lines. Slot 0 of TeamNames is never
            ' used because every loop starts at 1.
            Dim SR As New System.IO.StreamReader(Teamtxtpath) : Dim i2, i As Integer
            Dim TeamNames(TeamCounter) As String : Dim ATeam As Team
            skillProgress.Maximum = TeamCounter
            For i = 1 To TeamCounter : TeamNames(i) = SR.ReadLine() : skillProgress.Value = i : Next : SR.Close()
            ' Each new team's Num and FlagN both equal its position, so Num can later serve as an
            ' index into TeamsArr.
            For i2 = 1 To TeamCounter : ATeam = New Team() : ATeam.TeamName = TeamNames(i2) : ATeam.Num = i2
                ATeam.FlagN = i2 : TeamsArr(i2) = ATeam : skillProgress.Value = i2 : Next
            LoadLog() : skillProgress.Maximum = 200 : skillProgress.Value = 0
            ' MainForm is assigned only after loading has succeeded.
            UpdateScr() : MainForm = Me
        Catch ex As Exception : MsgBox("Error while loading. " & ex.Message, MsgBoxStyle.Critical) : Application.Exit() : End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the table by repeated selection on DPoints. Each team's dublicating runs first, and
    ''' every placed team then has DPoints set to -1 so it is skipped in later passes.
    ''' </summary>
    Public Sub UpdateScr()
        Dim i, n, TeamIndex, HumanRow, TeamPosCounter As Integer : TeamPosCounter = 1 : ListView1.Items.Clear()
        HumanRow = 1
        For i = 1 To TeamCounter : TeamsArr(i).dublicating() : Next
        skillProgress.Maximum = TeamCounter + 1
        While TeamPosCounter < TeamCounter + 1
            i = -1 : TeamIndex = 0
            For n = 1 To TeamCounter
                ' The strict comparison breaks ties in favour of the lower index. With teams 2 and
                ' 5 both on 10, team 2 is listed first. Starting i at -1 lets a team with 0
                ' qualify.
                If TeamsArr(n).DPoints > i And TeamsArr(n).DPoints <> -1 Then i = TeamsArr(n).DPoints : TeamIndex = n
            Next
            If i = -1 Then TeamIndex = TeamPosCounter
            If TeamsArr(TeamIndex).DPoints <> -1 Then
                TeamPosCounter = TeamPosCounter + 1
                ' The row text is the 1-based place. FlagN is counted from 1, so 1 is subtracted
                ' to get the image index.
                Dim MyList As New ListViewItem() : MyList.Text = CStr(TeamPosCounter - 1) : MyList.ImageIndex = TeamsArr(TeamIndex).FlagN - 1
                MyList.SubItems.Add(TeamsArr(TeamIndex).TeamName) : MyList.SubItems.Add(TeamsArr(TeamIndex).points)
                MyList.SubItems.Add(CStr(TeamsArr(TeamIndex).Num)) : ListView1.Items.Add(MyList)
                ' TeamPosCounter has already been incremented, so subtracting 2 gives the
                ' zero-based row. A human team placed first gives 2 - 2 = 0.
                If TeamsArr(TeamIndex).Num = HumanTeam Then HumanRow = TeamPosCounter - 2
                skillProgress.Value = TeamPosCounter
                If TeamsArr(TeamIndex).DPoints = -1 Then Stop
                TeamsArr(TeamIndex).DPoints = -1
            End If
        End While
        ' Highlights the human team's row so it is selected on every redraw.
        ListView1.Items(HumanRow).Selected = True : ListView1.Items(HumanRow).Focused = True
        skillProgress.Maximum = 200 : skillProgress.Value = 0
    End Sub
    Private Sub NewPlay()
        ' Static variables keep the fixture position between calls. A human match can therefore
        ' exit midway, and a later call continues from the next fixture.
        Static MscCount, MscTeam As Integer
        If MscTeam = 0 Then MscTeam = 1
        While MscCount < TeamCounter
            ' Fixture k pairs team MscTeam with the team MC - 1 places after it, wrapping past
            ' TeamCounter. With 16 teams, MC = 3 and MscTeam = 15, J_ = 17 wraps to 1.
            MscCount = MscCount + 1 : I_ = MscTeam : J_ = MscTeam + (MC - 1)
            If J_ > TeamCounter Then J_ = J_ - TeamCounter
            If I_ > TeamCounter Then I_ = I_ - TeamCounter
            MscTeam = MscTeam + 1
            ' A fixture involving the human opens frmPlay and leaves. Saving is disabled until the
            ' round is finished.
            If HumanTeam = I_ Or HumanTeam = J_ Then
                mnuSave.Enabled = False
                Me.Text = TeamsArr(I_).TeamName & " VS " & TeamsArr(J_).TeamName
                UpdateScr() : MenuItem1.Enabled = False : MainPlay = New frmPlay
                MainPlay.Show() : Exit Sub
            End If
            PlayCpuMatch(I_, J_)
        End While
        ' After a full round of TeamCounter fixtures, the counters reset and the offset MC grows
        ' by one.
        If MscCount = TeamCounter Then MscTeam = 1 : I_ = 1 : MscCount = 0 : MC = MC + 1
        ' Starting from MC = 2, as set by SortTeamsArr, the offsets 1 to TeamCounter - 1 make
        ' every pair meet twice: once with each team as I_. The table must be re-sorted by
        ' UpdateScr before SortTeamsArr reads its rows.
        If MC = TeamCounter + 1 Then UpdateScr() : SortTeamsArr() : If IsDisposed Then Exit Sub
        ' The title shows completed laps as MC - 1.
        UpdateScr() : AddBonus() : Me.Text = "Status table: " & CStr(MC - 1) & " lap" : mnuSave.Enabled = True
    End Sub
    ''' <summary>
    ''' Places 1 to 6 earn 7 - place points (6, 5, 4, 3, 2, 1).
    ''' Shorter tables stop at their last row. Column 3 holds the team Num.
    ''' </summary>
    Private Sub AddBonus()
        Dim count, nTeamInd, nAddBon, ntr, I2 As Integer
        If ListView1.Items.Count < 6 Then count = ListView1.Items.Count Else count = 6
        For I2 = 1 To count
            ' Column 3 holds the team number, which is compared with HumanTeam. The human team's
            ' bonus goes through ShowAddForm, while CPU teams are credited directly.
            If ListView1.Items(I2 - 1).SubItems(3).Text = HumanTeam Then
                MsgBox("You have " + CStr(I2) + " place in table and get bonus: " + CStr(7 - I2) + " points", MsgBoxStyle.Information)
                ShowAddForm(HumanTeam, 7 - I2)
            Else
                nTeamInd = CInt(ListView1.Items(I2 - 1).SubItems(3).Text) : AddCPUPoints(nTeamInd, 7 - I2)
            End If
        Next
        ' Each team has a training roll. A RndNum(1, 100) result at or below pTraining adds
        ' RndNum(1, 9) points.
        For I2 = 1 To TeamCounter
            ntr = RndNum(1, 100)
            If ntr <= TeamsArr(I2).pTraining Then
                If I2 = HumanTeam Then
                    nAddBon = RndNum(1, 9) : MsgBox("Your trainer has good work and you achieve " + CStr(nAddBon) + " points", MsgBoxStyle.Information)
                    ShowAddForm(HumanTeam, nAddBon)
                Else
                    AddCPUPoints(I2, RndNum(1, 9))
                End If
            End If
        Next
    End Sub
    Private Sub SortTeamsArr()
        ' Moves to the next league and restarts fixtures at offset MC = 2. Leagues 2 to 5 keep 16,
        ' 8, 4 and 2 teams, which the fixed 17-slot arr can hold.
        Dim arr(16) As Team : Dim count, HumanFound As Integer : Lige = Lige + 1 : MC = 2
        Select Case Lige
            Case 2 : TeamCounter = 16
            Case 3 : TeamCounter = 8
            Case 4 : TeamCounter = 4
            ' Before the two-team final, the finalists' win, draw and loss counts are cleared.
            Case 5 : For count = 1 To 2
                    TeamsArr(CInt(ListView1.Items(count - 1).SubItems(3).Text)).Wins = 0 : TeamsArr(CInt(ListView1.Items(count - 1).SubItems(3).Text)).Draws = 0
                    TeamsArr(CInt(ListView1.Items(count - 1).SubItems(3).Text)).Loses = 0 : Next : TeamCounter = 2
            Case Is >= 6
                ' From league 6 on, the final is decided by comparing the points of the top two
                ' rows. The human team needs to be on strictly more points than the other finalist
                ' to win.
                Dim A, B As Integer : A = CInt(ListView1.Items(0).SubItems(3).Text) : B = CInt(ListView1.Items(1).SubItems(3).Text)
                If TeamsArr(A).points > TeamsArr(B).points And A = HumanTeam Then
                    Dim MyFrmAbout As New frmAbout() : MyFrmAbout.Show() : LoadBack(MyFrmAbout, My.Resources.Resource1.winner) : MenuItem1.Enabled = False
                ElseIf TeamsArr(A).points < TeamsArr(B).points And B = HumanTeam Then
                    Dim MyFrmAbout As New frmAbout() : MyFrmAbout.Show() : LoadBack(MyFrmAbout, My.Resources.Resource1.winner) : MenuItem1.Enabled = False
                Else
                    MsgBox("You lose this game." & Chr(13) & "Try to load last save or play new game", MsgBoxStyle.Exclamation, "Information") : Application.Exit() : Exit Sub
                End If
        End Select
        ' Copies the top TeamCounter rows into arr in table order. The human team's new index
        ' replaces HumanTeam the first time it is found.
        For count = 1 To TeamCounter
            arr(count) = TeamsArr(CInt(ListView1.Items(count - 1).SubItems(3).Text))
            If arr(count).Num = HumanTeam And HumanFound = 0 Then HumanTeam = count : HumanFound = 1
            ' Renumbering keeps each team's Num equal to its array index. UpdateScr and AddBonus
            ' depend on this when they look up teams by column 3.
            arr(count).Num = count
        Next : TeamsArr = arr : UpdateScr()
        ' If the human team is not among the rows carried over, it has been eliminated and the
        ' game ends.
        If HumanFound = 0 Then
            MsgBox("You lose this game." & Chr(13) & "Try to load last save or play new game", MsgBoxStyle.Exclamation, "Information")
            Application.Exit()
        End If
    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The list fills the primary screen's working area, less 7 pixels of height.
        ListView1.Top = 0 : ListView1.Left = 0 : ListView1.Width = Screen.PrimaryScreen.WorkingArea.Width
        ListView1.Height = Screen.PrimaryScreen.WorkingArea.Height - 7
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        ' Shows the focused team's GoodsProp on the bar. Enter opens frmAddPoints for that team
        ' through TeamToShow, and any exception, such as from having no focused row, is ignored.
        Try : SelectedTeam = Int(ListView1.FocusedItem.SubItems(3).Text) : skillProgress.Value = TeamsArr(SelectedTeam).GoodsProp
            If e.KeyCode = Keys.Enter Then TeamToShow = SelectedTeam : Dim MyFrmAdd As New frmAddPoints() : MyFrmAdd.Show()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Application.Exit()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Opens the about window with its background image.
        Dim MyFrmAbout As New frmAbout() : MyFrmAbout.Show() : LoadBack(MyFrmAbout, My.Resources.Resource1.About)
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        ' A save failure reports the error and closes the application.
        Try : SaveState() : MsgBox("Game successfully saved", MsgBoxStyle.Information)
        Catch ex As Exception : MsgBox("Error while saving. " & ex.Message, MsgBoxStyle.Critical) : Application.Exit() : End Try
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        ' The check mark is read before it is flipped. A checked item hides the header, and an
        ' unchecked one shows it as non-clickable.
        If MenuItem7.Checked = True Then ListView1.HeaderStyle = ColumnHeaderStyle.None
        If MenuItem7.Checked = False Then ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        MenuItem7.Checked = Not MenuItem7.Checked
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        ' NotShowTactic always follows the item's new checked state.
        MenuItem8.Checked = Not MenuItem8.Checked : NotShowTactic = MenuItem8.Checked
    End Sub
End Class
