Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Code generre par le concepteur de Windows Form "

	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		MyBase.Dispose(disposing)
	End Sub

	'Exigée par le Concepteur Windows Form
    Friend WithEvents TeamPoints As System.Windows.Forms.ColumnHeader
    Friend WithEvents TeamName As System.Windows.Forms.ColumnHeader
    Friend WithEvents Position As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents skillProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents TeamPlace As System.Windows.Forms.ColumnHeader
    Friend WithEvents FlagsList As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MainMenu

	Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuSave = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.Position = New System.Windows.Forms.ColumnHeader
        Me.TeamName = New System.Windows.Forms.ColumnHeader
        Me.TeamPoints = New System.Windows.Forms.ColumnHeader
        Me.TeamPlace = New System.Windows.Forms.ColumnHeader
        Me.FlagsList = New System.Windows.Forms.ImageList
        Me.skillProgress = New System.Windows.Forms.ProgressBar
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
        Me.MenuItem1.Text = "Play next"
        Me.MenuItem2.MenuItems.Add(Me.mnuSave)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem6)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem5)
        Me.MenuItem2.Text = "Menu"
        Me.mnuSave.Enabled = False
        Me.mnuSave.Text = "Save game"
        Me.MenuItem3.Text = "About"
        Me.MenuItem6.MenuItems.Add(Me.MenuItem7)
        Me.MenuItem6.MenuItems.Add(Me.MenuItem8)
        Me.MenuItem6.Text = "Options"
        Me.MenuItem7.Text = "Head"
        Me.MenuItem8.Checked = True
        Me.MenuItem8.Text = "Don't show tactics"
        Me.MenuItem4.Text = "-"
        Me.MenuItem5.Text = "Exit"
        Me.ListView1.Columns.Add(Me.Position)
        Me.ListView1.Columns.Add(Me.TeamName)
        Me.ListView1.Columns.Add(Me.TeamPoints)
        Me.ListView1.Columns.Add(Me.TeamPlace)
        Me.ListView1.Font = New System.Drawing.Font("Nina", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView1.Location = New System.Drawing.Point(3, 3)
        Me.ListView1.Size = New System.Drawing.Size(170, 119)
        Me.ListView1.SmallImageList = Me.FlagsList
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.Position.Text = "#"
        Me.Position.Width = 45
        Me.TeamName.Text = "Team"
        Me.TeamName.Width = 80
        Me.TeamPoints.Text = "Points"
        Me.TeamPoints.Width = 40
        Me.TeamPlace.Text = "TeamPlace"
        Me.TeamPlace.Width = 0
        Me.FlagsList.Images.Clear()
        Dim icon As System.Drawing.Icon
        icon = CType(resources.GetObject("resource"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource1"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource2"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource3"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource4"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource5"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource6"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource7"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource8"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource9"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource10"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource11"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource12"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource13"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource14"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource15"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource16"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource17"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource18"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource19"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource20"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource21"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource22"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource23"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource24"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        icon = CType(resources.GetObject("resource25"), System.Drawing.Icon)
        Me.FlagsList.Images.Add(icon)
        Me.skillProgress.Location = New System.Drawing.Point(0, 174)
        Me.skillProgress.Maximum = 200
        Me.skillProgress.Size = New System.Drawing.Size(176, 7)
        Me.ClientSize = New System.Drawing.Size(176, 180)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.skillProgress)
        Me.Menu = Me.MainMenu1
        Me.Text = "World Cup"

    End Sub
#End Region

End Class
