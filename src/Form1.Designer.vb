Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)

    End Sub

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents ınputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents btnisemri As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ip_panel As System.Windows.Forms.Panel
    Friend WithEvents txtdatabase As System.Windows.Forms.TextBox
    Friend WithEvents Database As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtip As System.Windows.Forms.TextBox
    Friend WithEvents lblserverip As System.Windows.Forms.Label
    Friend WithEvents txtcihazno As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.btnisemri = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.ip_panel = New System.Windows.Forms.Panel
        Me.txtdatabase = New System.Windows.Forms.TextBox
        Me.Database = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtip = New System.Windows.Forms.TextBox
        Me.lblserverip = New System.Windows.Forms.Label
        Me.txtcihazno = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.ınputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
        Me.ip_panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem6)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem6
        '
        Me.MenuItem6.MenuItems.Add(Me.MenuItem9)
        Me.MenuItem6.MenuItems.Add(Me.MenuItem11)
        Me.MenuItem6.Text = "İşlemler"
        '
        'MenuItem9
        '
        Me.MenuItem9.Text = "Stok Sayımı"
        '
        'MenuItem11
        '
        Me.MenuItem11.Text = "İş Emri"
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem5)
        Me.MenuItem1.Text = "Görüntüle"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "Stoklar"
        '
        'MenuItem5
        '
        Me.MenuItem5.Text = "Sayılan Stoklar"
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.MenuItem7)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem16)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem17)
        Me.MenuItem2.Text = "Ayarlar"
        '
        'MenuItem7
        '
        Me.MenuItem7.Text = "Bakım Destek"
        '
        'MenuItem16
        '
        Me.MenuItem16.Text = "-"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "Bağlantı Test"
        '
        'MenuItem17
        '
        Me.MenuItem17.Text = "Bağlantı Test Kapat"
        '
        'btnisemri
        '
        Me.btnisemri.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnisemri.Location = New System.Drawing.Point(8, 40)
        Me.btnisemri.Name = "btnisemri"
        Me.btnisemri.Size = New System.Drawing.Size(72, 40)
        Me.btnisemri.TabIndex = 7
        Me.btnisemri.Text = "İş Emri (1)"
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button4.Location = New System.Drawing.Point(80, 40)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(72, 40)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "Stok (2)"
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button5.Location = New System.Drawing.Point(152, 40)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(72, 40)
        Me.Button5.TabIndex = 5
        Me.Button5.Text = "Sayım (3)"
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button3.Location = New System.Drawing.Point(8, 88)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 24)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Veri Senkronizasyonu (0)"
        Me.Button3.Visible = False
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button6.Location = New System.Drawing.Point(80, 255)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(64, 24)
        Me.Button6.TabIndex = 3
        Me.Button6.Text = "Çıkış"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Italic)
        Me.Label1.ForeColor = System.Drawing.Color.Firebrick
        Me.Label1.Location = New System.Drawing.Point(8, 192)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(216, 48)
        Me.Label1.Text = "Bir Kuzey Yazılım Ürünüdür. 2014 v1.15.1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ip_panel
        '
        Me.ip_panel.BackColor = System.Drawing.Color.LightGray
        Me.ip_panel.Controls.Add(Me.txtdatabase)
        Me.ip_panel.Controls.Add(Me.Database)
        Me.ip_panel.Controls.Add(Me.Button2)
        Me.ip_panel.Controls.Add(Me.Button1)
        Me.ip_panel.Controls.Add(Me.txtip)
        Me.ip_panel.Controls.Add(Me.lblserverip)
        Me.ip_panel.Controls.Add(Me.txtcihazno)
        Me.ip_panel.Controls.Add(Me.Label2)
        Me.ip_panel.Location = New System.Drawing.Point(8, 40)
        Me.ip_panel.Name = "ip_panel"
        Me.ip_panel.Size = New System.Drawing.Size(217, 126)
        Me.ip_panel.Visible = False
        '
        'txtdatabase
        '
        Me.txtdatabase.Location = New System.Drawing.Point(96, 39)
        Me.txtdatabase.Name = "txtdatabase"
        Me.txtdatabase.Size = New System.Drawing.Size(112, 23)
        Me.txtdatabase.TabIndex = 0
        '
        'Database
        '
        Me.Database.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Database.Location = New System.Drawing.Point(31, 40)
        Me.Database.Name = "Database"
        Me.Database.Size = New System.Drawing.Size(62, 16)
        Me.Database.Text = "Database :"
        Me.Database.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Button2.Location = New System.Drawing.Point(72, 96)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(48, 24)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Kapat"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Button1.Location = New System.Drawing.Point(136, 96)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 24)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Kaydet"
        '
        'txtip
        '
        Me.txtip.Location = New System.Drawing.Point(96, 14)
        Me.txtip.MaxLength = 20
        Me.txtip.Name = "txtip"
        Me.txtip.Size = New System.Drawing.Size(112, 23)
        Me.txtip.TabIndex = 4
        '
        'lblserverip
        '
        Me.lblserverip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblserverip.Location = New System.Drawing.Point(-11, 16)
        Me.lblserverip.Name = "lblserverip"
        Me.lblserverip.Size = New System.Drawing.Size(104, 16)
        Me.lblserverip.Text = "Server Ip Adresi :"
        Me.lblserverip.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtcihazno
        '
        Me.txtcihazno.Location = New System.Drawing.Point(96, 64)
        Me.txtcihazno.Name = "txtcihazno"
        Me.txtcihazno.Size = New System.Drawing.Size(112, 23)
        Me.txtcihazno.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(4, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 16)
        Me.Label2.Text = "Cihaz Numarası :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DataGrid1
        '
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DataGrid1.Location = New System.Drawing.Point(8, 88)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(216, 88)
        Me.DataGrid1.TabIndex = 1
        Me.DataGrid1.Visible = False
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(638, 455)
        Me.Controls.Add(Me.ip_panel)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.btnisemri)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.Text = "MOBILESoft v1.15 2014"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ip_panel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
