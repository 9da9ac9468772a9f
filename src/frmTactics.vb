''' <summary>
''' Lets the human team pick its tactic from a list that shows the extra points each choice would
''' give. The choice is written to Tactics at once, and the background picture is swapped to match.
''' </summary>
Public Class frmTactics

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub frmTactics_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Gives the same result as Team's getter because Int(x + 1) equals Int(x) + 1: base 50 at
        ' 25% shows 13 points.
        cmbTactics.Items.Add("Attack + " & TeamsArr(HumanTeam).TacticsBonus & "% (" & Int(TeamsArr(HumanTeam).pAttack_ / 100 * TeamsArr(HumanTeam).TacticsBonus + 1) & " points)")
        cmbTactics.Items.Add("Center + " & TeamsArr(HumanTeam).TacticsBonus & "% (" & Int(TeamsArr(HumanTeam).pCenter_ / 100 * TeamsArr(HumanTeam).TacticsBonus + 1) & " points)")
        cmbTactics.Items.Add("Defend + " & TeamsArr(HumanTeam).TacticsBonus & "% (" & Int(TeamsArr(HumanTeam).pDefend_ / 100 * TeamsArr(HumanTeam).TacticsBonus + 1) & " points)")
        ' Maps Tactics 1-3 to indices 0-2. Changing the index raises SelectedIndexChanged, which
        ' writes the same value back.
        cmbTactics.SelectedIndex = TeamsArr(HumanTeam).Tactics - 1
        ChangePic()
    End Sub

    Public Sub ChangePic()
        Select Case TeamsArr(HumanTeam).Tactics
            Case 1
                BackPic.Image = My.Resources.Resource1.t_a
            Case 2
                BackPic.Image = My.Resources.Resource1.t_c
            Case 3
                BackPic.Image = My.Resources.Resource1.t_d
        End Select

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        MainPlay.ShowPointsStat()
        Me.Close()
    End Sub

    Private Sub cmbTactics_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTactics.SelectedIndexChanged
        ' There is no confirm step: the selection is stored immediately, so closing the form keeps
        ' it.
        TeamsArr(HumanTeam).Tactics = cmbTactics.SelectedIndex + 1
        ChangePic()
    End Sub
End Class
