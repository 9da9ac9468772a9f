Partial Class frmPlay
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)

    End Sub


    'NOTE: The following procedure is required by the Windows Form Designer
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlay))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.lblT1 = New System.Windows.Forms.Label()
        Me.lblT2 = New System.Windows.Forms.Label()
        Me.gameProgress = New System.Windows.Forms.ProgressBar()
        Me.MessLabel = New System.Windows.Forms.Label()
        Me.tmrTime = New System.Windows.Forms.Timer()
        Me.clrT1Count = New System.Windows.Forms.Label()
        Me.clrT2Count = New System.Windows.Forms.Label()
        Me.clrTime = New System.Windows.Forms.Label()
        Me.GoodsT2 = New System.Windows.Forms.ProgressBar()
        Me.GoodsT1 = New System.Windows.Forms.ProgressBar()
        Me.lblA1 = New System.Windows.Forms.Label()
        Me.lblC1 = New System.Windows.Forms.Label()
        Me.lblD1 = New System.Windows.Forms.Label()
        Me.lblD2 = New System.Windows.Forms.Label()
        Me.LblC2 = New System.Windows.Forms.Label()
        Me.lblA2 = New System.Windows.Forms.Label()
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
        Me.MenuItem1.Text = "Start"
        Me.MenuItem2.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem2.Text = "Menu"
        Me.MenuItem3.Text = "Tactics"
        Me.MenuItem4.Text = "Enemy params"
        Me.lblT1.Font = New System.Drawing.Font("Nina", 10.0!, System.Drawing.FontStyle.Regular)
        Me.lblT1.Location = New System.Drawing.Point(3, 46)
        Me.lblT1.Size = New System.Drawing.Size(76, 18)
        Me.lblT1.Text = "team1"
        Me.lblT1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblT2.Font = New System.Drawing.Font("Nina", 10.0!, System.Drawing.FontStyle.Regular)
        Me.lblT2.Location = New System.Drawing.Point(98, 46)
        Me.lblT2.Size = New System.Drawing.Size(74, 18)
        Me.lblT2.Text = "team2"
        Me.lblT2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.gameProgress.Location = New System.Drawing.Point(3, 77)
        Me.gameProgress.Maximum = 200
        Me.gameProgress.Size = New System.Drawing.Size(170, 13)
        Me.gameProgress.Value = 100
        Me.MessLabel.Font = New System.Drawing.Font("Nina", 8.0!, System.Drawing.FontStyle.Regular)
        Me.MessLabel.Location = New System.Drawing.Point(4, 93)
        Me.MessLabel.Size = New System.Drawing.Size(169, 15)
        Me.MessLabel.Text = "game log"
        Me.MessLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tmrTime.Interval = 1000
        Me.clrT1Count.BackColor = System.Drawing.Color.White
        Me.clrT1Count.Font = New System.Drawing.Font("Nina", 12.0!, System.Drawing.FontStyle.Bold)
        Me.clrT1Count.Location = New System.Drawing.Point(21, 11)
        Me.clrT1Count.Size = New System.Drawing.Size(20, 22)
        Me.clrT1Count.Text = "0"
        Me.clrT1Count.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.clrT2Count.BackColor = System.Drawing.Color.White
        Me.clrT2Count.Font = New System.Drawing.Font("Nina", 12.0!, System.Drawing.FontStyle.Bold)
        Me.clrT2Count.Location = New System.Drawing.Point(136, 11)
        Me.clrT2Count.Size = New System.Drawing.Size(20, 22)
        Me.clrT2Count.Text = "0"
        Me.clrT2Count.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.clrTime.BackColor = System.Drawing.Color.White
        Me.clrTime.Font = New System.Drawing.Font("Nina", 14.0!, System.Drawing.FontStyle.Bold)
        Me.clrTime.Location = New System.Drawing.Point(60, 10)
        Me.clrTime.Size = New System.Drawing.Size(56, 22)
        Me.clrTime.Text = "00:00"
        Me.clrTime.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.GoodsT2.Location = New System.Drawing.Point(98, 67)
        Me.GoodsT2.Maximum = 200
        Me.GoodsT2.Size = New System.Drawing.Size(74, 7)
        Me.GoodsT1.Location = New System.Drawing.Point(3, 67)
        Me.GoodsT1.Maximum = 200
        Me.GoodsT1.Size = New System.Drawing.Size(76, 7)
        Me.lblA1.Font = New System.Drawing.Font("Nina", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lblA1.Location = New System.Drawing.Point(3, 123)
        Me.lblA1.Size = New System.Drawing.Size(72, 17)
        Me.lblA1.Text = "0"
        Me.lblA1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblC1.Font = New System.Drawing.Font("Nina", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lblC1.Location = New System.Drawing.Point(3, 141)
        Me.lblC1.Size = New System.Drawing.Size(72, 17)
        Me.lblC1.Text = "0"
        Me.lblC1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblD1.Font = New System.Drawing.Font("Nina", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lblD1.Location = New System.Drawing.Point(3, 158)
        Me.lblD1.Size = New System.Drawing.Size(72, 17)
        Me.lblD1.Text = "0"
        Me.lblD1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblD2.Font = New System.Drawing.Font("Nina", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lblD2.Location = New System.Drawing.Point(98, 159)
        Me.lblD2.Size = New System.Drawing.Size(75, 17)
        Me.lblD2.Text = "0"
        Me.LblC2.Font = New System.Drawing.Font("Nina", 7.0!, System.Drawing.FontStyle.Regular)
        Me.LblC2.Location = New System.Drawing.Point(98, 142)
        Me.LblC2.Size = New System.Drawing.Size(75, 17)
        Me.LblC2.Text = "0"
        Me.lblA2.Font = New System.Drawing.Font("Nina", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lblA2.Location = New System.Drawing.Point(98, 123)
        Me.lblA2.Size = New System.Drawing.Size(75, 17)
        Me.lblA2.Text = "0"
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(176, 180)
        Me.Controls.Add(Me.GoodsT1)
        Me.Controls.Add(Me.GoodsT2)
        Me.Controls.Add(Me.clrTime)
        Me.Controls.Add(Me.clrT2Count)
        Me.Controls.Add(Me.clrT1Count)
        Me.Controls.Add(Me.MessLabel)
        Me.Controls.Add(Me.gameProgress)
        Me.Controls.Add(Me.lblT2)
        Me.Controls.Add(Me.lblT1)
        Me.Controls.Add(Me.lblA1)
        Me.Controls.Add(Me.lblC1)
        Me.Controls.Add(Me.lblD1)
        Me.Controls.Add(Me.lblA2)
        Me.Controls.Add(Me.LblC2)
        Me.Controls.Add(Me.lblD2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Text = "Play"

    End Sub

    Friend WithEvents gameProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents MessLabel As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents lblT2 As System.Windows.Forms.Label
    Friend WithEvents lblT1 As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents tmrTime As System.Windows.Forms.Timer
    Friend WithEvents lblA1 As System.Windows.Forms.Label
    Friend WithEvents lblC1 As System.Windows.Forms.Label
    Friend WithEvents lblD1 As System.Windows.Forms.Label
    Friend WithEvents lblD2 As System.Windows.Forms.Label
    Friend WithEvents LblC2 As System.Windows.Forms.Label
    Friend WithEvents lblA2 As System.Windows.Forms.Label
    Friend WithEvents clrT1Count As System.Windows.Forms.Label
    Friend WithEvents clrT2Count As System.Windows.Forms.Label
    Friend WithEvents clrTime As System.Windows.Forms.Label
    Friend WithEvents GoodsT2 As System.Windows.Forms.ProgressBar
    Friend WithEvents GoodsT1 As System.Windows.Forms.ProgressBar
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
End Class
