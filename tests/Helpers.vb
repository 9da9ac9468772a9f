<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Helpers
    ' Starts a new game through the start form, as the program does, and returns frmMain.
    Function StartNewGame(ByVal team As Integer) As frmMain
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        TeamCounter = 26 : MC = 2 : Lige = 1 : NotShowTactic = True : AddPointsCount = 0 : TeamsArr = New Team(26) {}
        Dim login As New frmLogIn
        login.Show()
        login.cmbTeams.SelectedIndex = team - 1
        login.MenuItem1.PerformClick()
        Return MainForm
    End Function

    Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).LastOrDefault()
    End Function

    ' One minute of the match: the tick of its own timer.
    Sub Tick(ByVal play As frmPlay)
        GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(play.tmrTime, {EventArgs.Empty})
    End Sub

    ' Start, 90 minutes, then Continue, which records the result and closes the match.
    Sub PlayMatch(ByVal play As frmPlay)
        play.MenuItem1.PerformClick()
        For i As Integer = 1 To 90
            Tick(play)
        Next
        play.MenuItem1.PerformClick()
    End Sub

    ' Presses Enter on a list row, through the list's own KeyDown.
    Sub PressEnter(ByVal list As ListView, ByVal row As Integer)
        list.Items(row).Focused = True
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(list, {New KeyEventArgs(Keys.Enter)})
    End Sub

    ' Closes the next count message boxes as they show, from a Forms timer.
    Sub CloseNextMessageBox(Optional ByVal count As Integer = 1)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.GetType().Name.Contains("MessageBox") Then
                                       count -= 1 : If count = 0 Then t.Stop()
                                       f.Close() : Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    Function ParamSum(ByVal t As Team) As Integer
        Return t.pAttack_ + t.pCenter_ + t.pDefend_ + t.pKeeper + t.pTraining + t.Speed
    End Function
End Module
