Partial Class frmAddPoints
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
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.lstMain = New System.Windows.Forms.ListView()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "Close"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "Bonus"
        '
        'lstMain
        '
        Me.lstMain.Font = New System.Drawing.Font("Nina", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lstMain.FullRowSelect = True
        Me.lstMain.Location = New System.Drawing.Point(3, 3)
        Me.lstMain.Size = New System.Drawing.Size(170, 174)
        Me.lstMain.View = System.Windows.Forms.View.List
        '
        'frmAddPoints
        '
        Me.ClientSize = New System.Drawing.Size(176, 180)
        Me.Controls.Add(Me.lstMain)
        Me.Menu = Me.MainMenu1
        Me.Text = "Parameters"

    End Sub
    Friend WithEvents lstMain As System.Windows.Forms.ListView
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
End Class
