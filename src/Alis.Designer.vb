Partial Class Alis
    Inherits System.Windows.Forms.Form

    'Form overrides dispose.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtbarkod_no As System.Windows.Forms.TextBox
    Friend WithEvents txtmiktar As System.Windows.Forms.TextBox
    Friend WithEvents btnkaydet As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtstok_Adi As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtraf_yeri As System.Windows.Forms.TextBox
    Friend WithEvents txtbelge_no As System.Windows.Forms.TextBox
    Friend WithEvents txtalisadet As System.Windows.Forms.TextBox
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtalisadet = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtbarkod_no = New System.Windows.Forms.TextBox
        Me.txtmiktar = New System.Windows.Forms.TextBox
        Me.btnkaydet = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtstok_Adi = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtraf_yeri = New System.Windows.Forms.TextBox
        Me.txtbelge_no = New System.Windows.Forms.TextBox
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(1, 5)
        Me.Label1.Size = New System.Drawing.Size(75, 16)
        Me.Label1.Text = "Belge No :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(28, 48)
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.Text = "Miktar :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(1, 27)
        Me.Label2.Size = New System.Drawing.Size(75, 16)
        Me.Label2.Text = "Barkod No :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(40, 268)
        Me.Button1.Text = "Kapat"
        '
        'txtalisadet
        '
        Me.txtalisadet.Location = New System.Drawing.Point(192, 93)
        Me.txtalisadet.ReadOnly = True
        Me.txtalisadet.Size = New System.Drawing.Size(48, 20)
        Me.txtalisadet.Text = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(152, 95)
        Me.Label5.Size = New System.Drawing.Size(36, 16)
        Me.Label5.Text = "Adet :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtbarkod_no
        '
        Me.txtbarkod_no.AcceptsTab = True
        Me.txtbarkod_no.Location = New System.Drawing.Point(78, 24)
        Me.txtbarkod_no.MaxLength = 50
        Me.txtbarkod_no.Size = New System.Drawing.Size(128, 20)
        Me.txtbarkod_no.Text = ""
        '
        'txtmiktar
        '
        Me.txtmiktar.Location = New System.Drawing.Point(78, 44)
        Me.txtmiktar.MaxLength = 10
        Me.txtmiktar.Size = New System.Drawing.Size(72, 20)
        Me.txtmiktar.Text = ""
        '
        'btnkaydet
        '
        Me.btnkaydet.Location = New System.Drawing.Point(136, 268)
        Me.btnkaydet.Text = "Kaydet"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(20, 66)
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.Text = "Stok Adı :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtstok_Adi
        '
        Me.txtstok_Adi.Location = New System.Drawing.Point(78, 64)
        Me.txtstok_Adi.Multiline = True
        Me.txtstok_Adi.ReadOnly = True
        Me.txtstok_Adi.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtstok_Adi.Size = New System.Drawing.Size(162, 27)
        Me.txtstok_Adi.Text = ""
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(20, 93)
        Me.Label7.Size = New System.Drawing.Size(56, 16)
        Me.Label7.Text = "Raf Yeri :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtraf_yeri
        '
        Me.txtraf_yeri.Location = New System.Drawing.Point(78, 91)
        Me.txtraf_yeri.ReadOnly = True
        Me.txtraf_yeri.Size = New System.Drawing.Size(74, 20)
        Me.txtraf_yeri.Text = ""
        '
        'txtbelge_no
        '
        Me.txtbelge_no.Location = New System.Drawing.Point(78, 4)
        Me.txtbelge_no.Size = New System.Drawing.Size(128, 20)
        Me.txtbelge_no.Text = ""
        '
        'DataGrid1
        '
        Me.DataGrid1.BackColor = System.Drawing.Color.Azure
        Me.DataGrid1.Location = New System.Drawing.Point(0, 112)
        Me.DataGrid1.SelectionBackColor = System.Drawing.Color.GreenYellow
        Me.DataGrid1.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGrid1.Size = New System.Drawing.Size(240, 152)
        Me.DataGrid1.Text = "DataGrid1"
        '
        'Alis
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(242, 288)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtalisadet)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtbarkod_no)
        Me.Controls.Add(Me.txtmiktar)
        Me.Controls.Add(Me.btnkaydet)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtstok_Adi)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtraf_yeri)
        Me.Controls.Add(Me.txtbelge_no)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Text = "Alış"

    End Sub

End Class
