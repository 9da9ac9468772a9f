' Holds the program's shared state and helpers: file paths built from the executable's folder, a
' text log read into a two-dimensional array, the team table TeamsArr, and simulation of matches
' between computer-run teams. PlayCpuMatch sets each side's tactic from the GoodsProp gap and
' rolls 90 goal chances. It then updates points, records and money, and calls AddCPUPoints, which
' spends money on bulk upgrades and hands out single-point increments. setPaths must run before
' LoadLog, which opens LogPath, and all dice rolls come from RndNum.
Imports System.IO
Imports System.Math
Imports System.Drawing
Module MdlMain
    Public Win_state As Int32
    Public AllTeams As Int32
    Public Rnum As Int32
    Public MainForm As frmMain
    Public MainPlay As frmPlay
    Public RunForm As frmLogIn
    ''' <summary>
    ''' Sized by LoadLog from the log file's first two lines; cells past a row's own entry count
    ''' stay Nothing.
    ''' </summary>
    Public LogArray(,) As String
    Public baseDirectory, Teamtxtpath, SavePath, LogPath As String

    Public Sub setPaths()

        Dim path As String
        ' The code base is a file URI, so its local path is taken. baseDirectory keeps the
        ' program's folder with its trailing separator. If the path holds no separator,
        ' LastIndexOf returns -1, baseDirectory becomes empty and the branch below applies.
        path = New Uri(System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase).LocalPath
        baseDirectory = path.Substring(0, path.LastIndexOf(System.IO.Path.DirectorySeparatorChar) + 1)
        Teamtxtpath = baseDirectory + "teams.txt"
        SavePath = baseDirectory + "wc_save.game"
        LogPath = baseDirectory + "logtext.txt"

        If baseDirectory = "" Then
            Teamtxtpath = baseDirectory + "teams.txt"
            SavePath = baseDirectory + "wc_save.game"
            LogPath = baseDirectory + "logtext.txt"
        End If

    End Sub

    Public Sub LoadLog()
        ' The file is read as follows: the first line is the row count, the second is the column
        ' capacity, and each row then has a line with its entry count followed by that many text
        ' lines. Counts convert to Int32 implicitly, so a non-numeric count line throws, and a
        ' row's entry count must not exceed the column capacity.
        Dim tStream As StreamReader = New StreamReader(LogPath), i, j, Li As Int32
        Li = tStream.ReadLine - 1
        ReDim LogArray(Li, tStream.ReadLine - 1)
        For i = 0 To Li
            ' The loop bound is evaluated once at loop start, so this reads exactly one count line
            ' per row.
            For j = 0 To tStream.ReadLine - 1
                LogArray(i, j) = tStream.ReadLine
            Next
        Next
        tStream.Close()

    End Sub
    Public TeamCounter As Int32 = 26
    ''' <summary>
    ''' The upper bound is 26, so indices 0 through 26 exist.
    ''' </summary>
    Public TeamsArr(26) As Team
    Public HumanTeam As Int32 = 1
    Public I_ As Int32 = 1
    Public J_ As Int32 = 1
    Public MC As Int32 = 2
    Public L As Int32 = 1
    Public Lige As Int32 = 1
    Public TeamToShow As Int32 = 0
    Public AddPointsCount As Int32 = 0
    Public vInfo As String = "World Cup v1.06b"
    Public SelectedTeam As Int32 = 0
    Public NotShowTactic As Boolean = True
    Public Sub LoadBack(ByVal frm As Form, ByVal pic As Image)
        Dim back As New PictureBox
        back.Image = pic
        back.Top = 0
        back.Left = 0
        ' The picture box spans the primary screen's working area from the form's top-left corner,
        ' whatever the form's own size.
        back.Width = Screen.PrimaryScreen.WorkingArea.Width
        back.Height = Screen.PrimaryScreen.WorkingArea.Height
        back.SendToBack()
        back.Visible = True
        frm.Controls.Add(back)
    End Sub
    Public Sub ShowAddForm(ByVal T As Int32, Optional ByVal Points As Int32 = 1)
        ' The counter and team index are set before the form is created, and Show is non-modal, so
        ' this returns at once and repeated calls keep adding to AddPointsCount.
        AddPointsCount += Points
        TeamToShow = T
        Dim frm As New frmAddPoints
        frm.Show()
    End Sub
    Public Function RndNum(ByVal lNum As Double, ByVal uNum As Double) As Double
        ' The result spans lNum to uNum. RndNum(1, 4) gives Int(4 * Rnd() + 1), which is 1 to 4.
        ' The generator is seeded once, at the start in frmLogIn.
        Return Int((uNum - lNum + 1) * Rnd() + lNum)
    End Function
    Public Sub AddCPUPoints(ByVal Team As Integer, ByVal Points As Integer)
        Dim i, num As Integer
        ' The 2500 guard covers the dearest purchase, so Money never drops below zero here.
        If TeamsArr(Team).Money >= 2500 Then
            ' CInt of a roll from 1 to 4 always matches a case, so exactly one purchase happens
            ' whenever the guard passes.
            Select Case CInt(RndNum(1, 4))
                Case 1
                    TeamsArr(Team).pTraining += 20
                    TeamsArr(Team).Money -= 2500
                Case 2
                    TeamsArr(Team).pAttack_ += 15
                    TeamsArr(Team).Money -= 2000
                Case 3
                    TeamsArr(Team).pCenter_ += 15
                    TeamsArr(Team).Money -= 2000
                Case 4
                    TeamsArr(Team).pDefend_ += 15
                    TeamsArr(Team).Money -= 2000
            End Select
        End If
        ' Each round adds 1 to one of six ratings chosen uniformly; zero or negative Points adds
        ' nothing.
        For i = 1 To Points
            num = RndNum(1, 6)
            Select Case num
                Case 1
                    TeamsArr(Team).pAttack_ += 1
                Case 2
                    TeamsArr(Team).pDefend_ += 1
                Case 3
                    TeamsArr(Team).pCenter_ += 1
                Case 4
                    TeamsArr(Team).pKeeper += 1
                Case 5
                    TeamsArr(Team).pTraining += 1
                Case 6
                    TeamsArr(Team).Speed += 1
            End Select
        Next
    End Sub
    Public Sub PlayCpuMatch(ByVal T1 As Integer, ByVal T2 As Integer)
        Dim t1g, t2g, i As Integer
        ' More than 5 behind gives defence (3), more than 5 ahead gives attack (1), and anything
        ' from -5 to 5 gives center (2).
        If TeamsArr(T1).GoodsProp - TeamsArr(T2).GoodsProp < -5 Then TeamsArr(T1).Tactics = 3
        If TeamsArr(T1).GoodsProp - TeamsArr(T2).GoodsProp > +5 Then TeamsArr(T1).Tactics = 1
        If TeamsArr(T1).GoodsProp - TeamsArr(T2).GoodsProp >= -5 And TeamsArr(T1).GoodsProp - TeamsArr(T2).GoodsProp <= +5 Then TeamsArr(T1).Tactics = 2

        If TeamsArr(T2).GoodsProp - TeamsArr(T1).GoodsProp < -5 Then TeamsArr(T2).Tactics = 3
        If TeamsArr(T2).GoodsProp - TeamsArr(T1).GoodsProp > +5 Then TeamsArr(T2).Tactics = 1
        If TeamsArr(T2).GoodsProp - TeamsArr(T1).GoodsProp >= -5 And TeamsArr(T2).GoodsProp - TeamsArr(T1).GoodsProp <= +5 Then TeamsArr(T2).Tactics = 2

        ' Each strength is four ratings summed plus 1 for T1 and 2 for T2, so it is above zero
        ' when all ratings are zero.
        Dim p1 As Int32 = TeamsArr(T1).pAttack + TeamsArr(T1).pDefend + TeamsArr(T1).pCenter + TeamsArr(T1).pKeeper + 1
        Dim p2 As Int32 = TeamsArr(T2).pAttack + TeamsArr(T2).pDefend + TeamsArr(T2).pCenter + TeamsArr(T2).pKeeper + 2
        Dim Rnd_ As Int32
        ' Each round scores with chance exactly 1 in 15 whatever the strengths, so a match
        ' averages 6 goals in total, split in the ratio p1 to p2.
        For i = 1 To 90
            ' With p1 = 10 and p2 = 20, the roll is 1 to 450. T1 scores on 1 to 10 and T2 on 11 to
            ' 30.
            Rnd_ = RndNum(1, (p1 + p2) * 15)
            If Rnd_ <= p1 Then
                t1g += 1
                ' A team's nGoalsOut collects goals conceded; its own goals go to nGoalsIn after
                ' the result.
                TeamsArr(T2).nGoalsOut += 1
            ElseIf Rnd_ > p1 And Rnd_ <= p1 + p2 Then
                t2g += 1
                TeamsArr(T1).nGoalsOut += 1
            End If
        Next
        ' The winner gets 3 points, 3 plus its goals in upgrade rounds, and ten times the loser's
        ' GoodsProp as money, truncated; a loser GoodsProp of 42 gives 420.
        If t1g > t2g Then
            TeamsArr(T1).points += 3
            TeamsArr(T1).Wins += 1
            TeamsArr(T2).Loses += 1
            AddCPUPoints(T1, 3 + t1g)
            TeamsArr(T1).Money += Int(TeamsArr(T2).GoodsProp * 10)
        ElseIf t1g < t2g Then
            TeamsArr(T2).points += 3
            TeamsArr(T2).Wins += 1
            TeamsArr(T1).Loses += 1
            AddCPUPoints(T2, 3 + t2g)
            TeamsArr(T2).Money += Int(TeamsArr(T1).GoodsProp * 10)
        ElseIf t1g = t2g Then
            TeamsArr(T1).points += 1
            TeamsArr(T2).points += 1
            TeamsArr(T2).Draws += 1
            TeamsArr(T1).Draws += 1
            AddCPUPoints(T1, 1 + t1g)
            AddCPUPoints(T2, 1 + t2g)
            TeamsArr(T1).Money += Int(TeamsArr(T2).GoodsProp / 2 * 10)
            TeamsArr(T2).Money += Int(TeamsArr(T1).GoodsProp / 2 * 10)
        End If
        TeamsArr(T1).nGoalsIn += t1g
        TeamsArr(T2).nGoalsIn += t2g
    End Sub
End Module
