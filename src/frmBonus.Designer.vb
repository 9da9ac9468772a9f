Partial Class frmBonus
    Inherits System.Windows.Forms.Form


    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBonus))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.lstMain = New System.Windows.Forms.ListView()
        Me.ICOlst = New System.Windows.Forms.ImageList()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "Close"
        '
        'lstMain
        '
        Me.lstMain.Font = New System.Drawing.Font("Nina", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lstMain.LargeImageList = Me.ICOlst
        Me.lstMain.Location = New System.Drawing.Point(3, 3)
        Me.lstMain.Size = New System.Drawing.Size(170, 174)
        Me.lstMain.SmallImageList = Me.ICOlst
        '
        'ICOlst
        '
        Me.ICOlst.ImageSize = New System.Drawing.Size(32, 32)
        Me.ICOlst.Images.Clear()
        Me.ICOlst.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Icon))
        Me.ICOlst.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Icon))
        Me.ICOlst.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Icon))
        Me.ICOlst.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Icon))
        Me.ICOlst.Images.Add(CType(resources.GetObject("resource4"), System.Drawing.Icon))
        Me.ICOlst.Images.Add(CType(resources.GetObject("resource5"), System.Drawing.Icon))
        Me.ICOlst.Images.Add(CType(resources.GetObject("resource6"), System.Drawing.Icon))
        '
        'frmBonus
        '
        Me.ClientSize = New System.Drawing.Size(176, 180)
        Me.Controls.Add(Me.lstMain)
        Me.Menu = Me.MainMenu1
        Me.Text = "Bonus"

    End Sub
    Friend WithEvents lstMain As System.Windows.Forms.ListView
    Friend WithEvents ICOlst As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
End Class
