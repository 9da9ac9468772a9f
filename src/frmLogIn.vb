Public Class frmLogIn

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub frmLogIn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RunForm = Me
        setPaths()
        Randomize()
        Dim SR As New System.IO.StreamReader(Teamtxtpath)
        For i As Integer = 1 To TeamCounter
            cmbTeams.Items.Add(SR.ReadLine())
        Next
        SR.Close()
        cmbTeams.SelectedIndex = 0
        LoadBack(Me, My.Resources.Resource1.Choose)
    End Sub

    ''' <summary>
    ''' This form is hidden, not closed: closing frmMain ends the program.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Index 0 to 25 becomes team number 1 to 26.
        HumanTeam = cmbTeams.SelectedIndex + 1
        Dim frm As New frmMain
        frm.Show()
        Me.Hide()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim frm As New frmMain
        frm.Show()
        frm.LoadState()
        Me.Hide()
    End Sub
End Class
