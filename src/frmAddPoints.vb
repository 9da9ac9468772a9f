Public Class frmAddPoints

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' Rows 0 to 5 are Attack, Center, Defend, Keeper, Training and Speed, in the order of the
    ''' Cases in the key handler.
    ''' </summary>
    Private Sub frmAddPoints_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        For i As Integer = 0 To 5
            lstMain.Items.Add(New ListViewItem)
        Next
        ' Only the human team may shop.
        MenuItem2.Enabled = (TeamToShow = HumanTeam)
        ShowParams()
    End Sub

    Private Sub ShowParams()
        Me.Text = TeamsArr(TeamToShow).TeamName
        If TeamToShow = HumanTeam Then Me.Text = Me.Text & ": " & AddPointsCount & " points"
        lstMain.Items(0).Text = "Attack: " & TeamsArr(TeamToShow).pAttack_
        lstMain.Items(1).Text = "Center: " & TeamsArr(TeamToShow).pCenter_
        lstMain.Items(2).Text = "Defend: " & TeamsArr(TeamToShow).pDefend_
        lstMain.Items(3).Text = "Keeper: " & TeamsArr(TeamToShow).pKeeper
        lstMain.Items(4).Text = "Training: " & TeamsArr(TeamToShow).pTraining
        lstMain.Items(5).Text = "Speed: " & TeamsArr(TeamToShow).Speed
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim frm As New frmBonus
        frm.Show()
    End Sub

    Private Sub lstMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstMain.KeyDown
        Dim i As Integer
        Try
            ' With no focused item this throws, and the Catch ignores the key.
            i = lstMain.FocusedItem.Index
            ' Each point raises the chosen parameter by 1, for the human team only.
            If e.KeyCode = Keys.Enter And TeamToShow = HumanTeam And AddPointsCount > 0 Then
                Select Case i
                    Case 0
                        TeamsArr(HumanTeam).pAttack_ += 1
                    Case 1
                        TeamsArr(HumanTeam).pCenter_ += 1
                    Case 2
                        TeamsArr(HumanTeam).pDefend_ += 1
                    Case 3
                        TeamsArr(HumanTeam).pKeeper += 1
                    Case 4
                        TeamsArr(HumanTeam).pTraining += 1
                    Case 5
                        TeamsArr(HumanTeam).Speed += 1
                End Select
                AddPointsCount -= 1
                ShowParams()
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
