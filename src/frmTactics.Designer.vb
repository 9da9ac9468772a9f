Partial Class frmTactics
    Inherits System.Windows.Forms.Form


    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.cmbTactics = New System.Windows.Forms.ComboBox()
        Me.BackPic = New System.Windows.Forms.PictureBox()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "Close"
        '
        'cmbTactics
        '
        Me.cmbTactics.DisplayMember = "Choose"
        Me.cmbTactics.Location = New System.Drawing.Point(0, 149)
        Me.cmbTactics.Size = New System.Drawing.Size(176, 24)
        '
        'BackPic
        '
        Me.BackPic.Location = New System.Drawing.Point(0, 0)
        Me.BackPic.Size = New System.Drawing.Size(176, 143)
        '
        'frmTactics
        '
        Me.ClientSize = New System.Drawing.Size(176, 180)
        Me.Controls.Add(Me.cmbTactics)
        Me.Controls.Add(Me.BackPic)
        Me.Menu = Me.MainMenu1
        Me.Text = "Choose tactics"

    End Sub
    Friend WithEvents cmbTactics As System.Windows.Forms.ComboBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents BackPic As System.Windows.Forms.PictureBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
End Class
