''' <summary>
''' Shop for the human team. It lists seven upgrades with fixed prices and, on Enter, applies the
''' focused one to TeamsArr(HumanTeam) and deducts its cost. Items are identified only by position,
''' so the text array, the price array, the list image index and the Select Case branches must all
''' stay in the same order.
''' </summary>
Public Class frmBonus

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Dim strArr(6) As String
    Dim CostArr(6) As Double

    Private Sub frmBonus_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        strArr(0) = "+10% home fans ($3000)"
        strArr(1) = "+20 points trainer ($2500)"
        strArr(2) = "+15 points attack ($2000)"
        strArr(3) = "+15 points center ($2000)"
        strArr(4) = "+15 points defend ($2000)"
        strArr(5) = "+10% to tactics ($5000)"
        strArr(6) = "+20 to all params ($15000)"

        CostArr(0) = 3000
        CostArr(1) = 2500
        CostArr(2) = 2000
        CostArr(3) = 2000
        CostArr(4) = 2000
        CostArr(5) = 5000
        CostArr(6) = 15000

        Me.Text = "Balance: $" & TeamsArr(HumanTeam).Money

        For i As Integer = 0 To 6
            Dim lst As New ListViewItem

            lst.Text = strArr(i)
            lst.ImageIndex = i
            lstMain.Items.Add(lst)
        Next


    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        Me.Close()


    End Sub

    Private Sub lstMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstMain.KeyDown
        Dim i As Integer
        Try
            ' With no focused item this throws, and the empty Catch turns the key press into a
            ' no-op.
            i = lstMain.FocusedItem.Index
            If e.KeyCode = Keys.Enter Then
                ' A balance equal to the price is enough: $3000 buying item 0 leaves $0.
                If TeamsArr(HumanTeam).Money >= CostArr(i) Then
                    Select Case i
                        Case 0
                            ' Raises the percentage Team applies to all three ratings when
                            ' HomeBonus is set.
                            TeamsArr(HumanTeam).HomeBonusCount += 10
                        Case 1
                            TeamsArr(HumanTeam).pTraining += 20
                        Case 2
                            ' Changes base values, so the tactics and home percentages scale with
                            ' the purchase.
                            TeamsArr(HumanTeam).pAttack_ += 15
                        Case 3
                            TeamsArr(HumanTeam).pCenter_ += 15
                        Case 4
                            TeamsArr(HumanTeam).pDefend_ += 15
                        Case 5
                            TeamsArr(HumanTeam).TacticsBonus += 10
                        Case 6
                            TeamsArr(HumanTeam).pAttack_ += 20
                            TeamsArr(HumanTeam).pCenter_ += 20
                            TeamsArr(HumanTeam).pDefend_ += 20
                            TeamsArr(HumanTeam).pKeeper += 20
                            TeamsArr(HumanTeam).pTraining += 20
                            TeamsArr(HumanTeam).Speed += 20
                    End Select
                    MsgBox("You buy " & strArr(i))
                    ' The cost is taken only after the confirmation box is dismissed, and the
                    ' title then shows the new balance.
                    TeamsArr(HumanTeam).Money -= CostArr(i)
                    Me.Text = "Balance: $" & TeamsArr(HumanTeam).Money
                End If
            End If
        Catch ex As Exception

        End Try


    End Sub
End Class
