Partial Class DownloadManagerForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents DashMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents HyphenMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents PercentMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents UnderscoreMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ParenDashMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFilesMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SeparatorMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents KeepLogMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents PreferencesSeparator As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents BannerPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents DirectoryComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DestinationCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DownloadPanel As System.Windows.Forms.Panel
    Friend WithEvents yadres As System.Windows.Forms.TextBox
    Friend WithEvents durumyaz As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents fliste As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents badi As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DownloadManagerForm))
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.DashMenuItem = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.HyphenMenuItem = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.PercentMenuItem = New System.Windows.Forms.MenuItem
        Me.UnderscoreMenuItem = New System.Windows.Forms.MenuItem
        Me.ParenDashMenuItem = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.SaveFilesMenuItem = New System.Windows.Forms.MenuItem
        Me.SeparatorMenuItem = New System.Windows.Forms.MenuItem
        Me.KeepLogMenuItem = New System.Windows.Forms.MenuItem
        Me.PreferencesSeparator = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox
        Me.BannerPictureBox = New System.Windows.Forms.PictureBox
        Me.DirectoryComboBox = New System.Windows.Forms.ComboBox
        Me.DestinationCheckBox = New System.Windows.Forms.CheckBox
        Me.DownloadPanel = New System.Windows.Forms.Panel
        Me.yadres = New System.Windows.Forms.TextBox
        Me.durumyaz = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.fliste = New System.Windows.Forms.ComboBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.badi = New System.Windows.Forms.TextBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(16, 152)
        Me.ProgressBar1.Size = New System.Drawing.Size(136, 16)
        Me.ProgressBar1.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular)
        Me.TextBox1.Location = New System.Drawing.Point(14, 95)
        Me.TextBox1.Size = New System.Drawing.Size(148, 22)
        Me.TextBox1.Text = "http://sample-maker.example/ex.zip"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "Exit"
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem5)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem6)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem18)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem7)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem21)
        Me.MenuItem2.Text = "Menu"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "Download"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "Look Up File Size"
        '
        'MenuItem5
        '
        Me.MenuItem5.Text = "Favorites Menu"
        '
        'MenuItem6
        '
        Me.MenuItem6.MenuItems.Add(Me.MenuItem8)
        Me.MenuItem6.MenuItems.Add(Me.DashMenuItem)
        Me.MenuItem6.MenuItems.Add(Me.MenuItem10)
        Me.MenuItem6.MenuItems.Add(Me.MenuItem11)
        Me.MenuItem6.MenuItems.Add(Me.HyphenMenuItem)
        Me.MenuItem6.MenuItems.Add(Me.MenuItem9)
        Me.MenuItem6.MenuItems.Add(Me.PercentMenuItem)
        Me.MenuItem6.MenuItems.Add(Me.UnderscoreMenuItem)
        Me.MenuItem6.MenuItems.Add(Me.ParenDashMenuItem)
        Me.MenuItem6.Text = "Typing Asistance"
        '
        'MenuItem8
        '
        Me.MenuItem8.Text = "/"
        '
        'DashMenuItem
        '
        Me.DashMenuItem.Text = "-"
        '
        'MenuItem10
        '
        Me.MenuItem10.Text = "http://"
        '
        'MenuItem11
        '
        Me.MenuItem11.Text = "http://www."
        '
        'HyphenMenuItem
        '
        Me.HyphenMenuItem.Text = "-"
        '
        'MenuItem9
        '
        Me.MenuItem9.Text = "@"
        '
        'PercentMenuItem
        '
        Me.PercentMenuItem.Text = "%"
        '
        'UnderscoreMenuItem
        '
        Me.UnderscoreMenuItem.Text = "_"
        '
        'ParenDashMenuItem
        '
        Me.ParenDashMenuItem.Text = "( - )"
        '
        'MenuItem18
        '
        Me.MenuItem18.MenuItems.Add(Me.SaveFilesMenuItem)
        Me.MenuItem18.MenuItems.Add(Me.SeparatorMenuItem)
        Me.MenuItem18.MenuItems.Add(Me.KeepLogMenuItem)
        Me.MenuItem18.MenuItems.Add(Me.PreferencesSeparator)
        Me.MenuItem18.Text = "Preferences"
        '
        'SaveFilesMenuItem
        '
        Me.SaveFilesMenuItem.Text = "Save files to :"
        '
        'SeparatorMenuItem
        '
        Me.SeparatorMenuItem.Text = "-"
        '
        'KeepLogMenuItem
        '
        Me.KeepLogMenuItem.Checked = True
        Me.KeepLogMenuItem.Text = "Keep log file"
        '
        'PreferencesSeparator
        '
        Me.PreferencesSeparator.Text = "-"
        '
        'MenuItem7
        '
        Me.MenuItem7.Text = "Help"
        '
        'MenuItem21
        '
        Me.MenuItem21.Text = "About"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Size = New System.Drawing.Size(208, 192)
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Nina", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(0, 37)
        Me.Label3.Size = New System.Drawing.Size(168, 147)
        Me.Label3.Text = "Coded by Sample Author .Still beta, for any  comments please refer to  support@sample-maker.example .Freeware for now... Sample Maker Solutions @005."
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Location = New System.Drawing.Point(240, 192)
        Me.LogoPictureBox.Size = New System.Drawing.Size(64, 56)
        '
        'BannerPictureBox
        '
        Me.BannerPictureBox.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.BannerPictureBox.Location = New System.Drawing.Point(-2, -2)
        Me.BannerPictureBox.Size = New System.Drawing.Size(190, 192)
        '
        'DirectoryComboBox
        '
        Me.DirectoryComboBox.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular)
        Me.DirectoryComboBox.Items.Add("\Storage\")
        Me.DirectoryComboBox.Items.Add("\Storage\My Documents\")
        Me.DirectoryComboBox.Items.Add("\Mounted Volume\")
        Me.DirectoryComboBox.Items.Add("\Mounted Volume\My Documents\")
        Me.DirectoryComboBox.Location = New System.Drawing.Point(15, 139)
        Me.DirectoryComboBox.Size = New System.Drawing.Size(129, 23)
        Me.DirectoryComboBox.Visible = False
        '
        'DestinationCheckBox
        '
        Me.DestinationCheckBox.Location = New System.Drawing.Point(152, 140)
        Me.DestinationCheckBox.Size = New System.Drawing.Size(18, 18)
        Me.DestinationCheckBox.Text = "CheckBox1"
        Me.DestinationCheckBox.Visible = False
        '
        'DownloadPanel
        '
        Me.DownloadPanel.Controls.Add(Me.yadres)
        Me.DownloadPanel.Controls.Add(Me.durumyaz)
        Me.DownloadPanel.Controls.Add(Me.Label2)
        Me.DownloadPanel.Controls.Add(Me.TitleLabel)
        Me.DownloadPanel.Controls.Add(Me.ProgressBar1)
        Me.DownloadPanel.Location = New System.Drawing.Point(240, 0)
        Me.DownloadPanel.Size = New System.Drawing.Size(192, 184)
        '
        'yadres
        '
        Me.yadres.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.yadres.Location = New System.Drawing.Point(8, 56)
        Me.yadres.ReadOnly = True
        Me.yadres.Size = New System.Drawing.Size(160, 20)
        Me.yadres.Text = ""
        '
        'durumyaz
        '
        Me.durumyaz.Font = New System.Drawing.Font("Tahoma", 8.5!, System.Drawing.FontStyle.Regular)
        Me.durumyaz.Location = New System.Drawing.Point(4, 88)
        Me.durumyaz.Size = New System.Drawing.Size(180, 48)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 32)
        Me.Label2.Size = New System.Drawing.Size(56, 24)
        Me.Label2.Text = "Status :"
        '
        'TitleLabel
        '
        Me.TitleLabel.Font = New System.Drawing.Font("Tahoma", 10.25!, System.Drawing.FontStyle.Underline)
        Me.TitleLabel.Location = New System.Drawing.Point(0, 8)
        Me.TitleLabel.Size = New System.Drawing.Size(184, 24)
        Me.TitleLabel.Text = " DmanagerSp Status Menu :"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.CheckBox2)
        Me.Panel3.Controls.Add(Me.fliste)
        Me.Panel3.Controls.Add(Me.CheckBox3)
        Me.Panel3.Controls.Add(Me.badi)
        Me.Panel3.Controls.Add(Me.CheckBox4)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Location = New System.Drawing.Point(0, 216)
        Me.Panel3.Size = New System.Drawing.Size(200, 192)
        '
        'fliste
        '
        Me.fliste.Items.Add("Favorites :")
        Me.fliste.Items.Add("1) Empty")
        Me.fliste.Items.Add("2) Empty")
        Me.fliste.Items.Add("3) Empty")
        Me.fliste.Items.Add("4) Empty")
        Me.fliste.Items.Add("5) Empty")
        Me.fliste.Items.Add("6) Empty")
        Me.fliste.Items.Add("7) Empty")
        Me.fliste.Items.Add("8) Empty")
        Me.fliste.Items.Add("9) Empty")
        Me.fliste.Location = New System.Drawing.Point(4, 40)
        Me.fliste.Size = New System.Drawing.Size(164, 22)
        '
        'CheckBox3
        '
        Me.CheckBox3.Font = New System.Drawing.Font("Tahoma", 8.5!, System.Drawing.FontStyle.Regular)
        Me.CheckBox3.Location = New System.Drawing.Point(4, 64)
        Me.CheckBox3.Size = New System.Drawing.Size(132, 16)
        Me.CheckBox3.Text = "Write to New Adress"
        '
        'CheckBox2
        '
        Me.CheckBox2.Font = New System.Drawing.Font("Tahoma", 8.5!, System.Drawing.FontStyle.Regular)
        Me.CheckBox2.Location = New System.Drawing.Point(120, 64)
        Me.CheckBox2.Size = New System.Drawing.Size(56, 16)
        Me.CheckBox2.Text = "Del"
        '
        'badi
        '
        Me.badi.BackColor = System.Drawing.Color.SkyBlue
        Me.badi.ForeColor = System.Drawing.Color.Black
        Me.badi.Location = New System.Drawing.Point(8, 104)
        Me.badi.Size = New System.Drawing.Size(160, 22)
        Me.badi.Text = ""
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(8, 128)
        Me.CheckBox4.Size = New System.Drawing.Size(136, 16)
        Me.CheckBox4.Text = "Add to Favorites"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.Location = New System.Drawing.Point(2, 168)
        Me.Label4.Size = New System.Drawing.Size(230, 16)
        Me.Label4.Text = "click Add to Favorites to add a favorite"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(2, 152)
        Me.Label5.Size = New System.Drawing.Size(196, 16)
        Me.Label5.Text = "Write adress to New Adress Bar and "
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(8, 88)
        Me.Label6.Size = New System.Drawing.Size(120, 16)
        Me.Label6.Text = "New Adress :"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 22)
        Me.Label7.Size = New System.Drawing.Size(144, 16)
        Me.Label7.Text = "Saved Favorites :"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Underline)
        Me.Label8.Location = New System.Drawing.Point(2, 0)
        Me.Label8.Size = New System.Drawing.Size(176, 16)
        Me.Label8.Text = "Favorites Menu"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(-100, 0)
        Me.PictureBox2.Size = New System.Drawing.Size(340, 32)
        '
        'DownloadManagerForm
        '
        Me.ClientSize = New System.Drawing.Size(202, 195)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.DownloadPanel)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.DirectoryComboBox)
        Me.Controls.Add(Me.DestinationCheckBox)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BannerPictureBox)
        Me.Menu = Me.MainMenu1
        Me.Text = "DManagerSP v1.0 "

    End Sub

End Class
