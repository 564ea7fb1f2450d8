Partial Class Frm_Isemri
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtalisadet As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtbarkod_no As System.Windows.Forms.TextBox
    Friend WithEvents txtmiktar As System.Windows.Forms.TextBox
    Friend WithEvents btnkaydet As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtstok_Adi As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtraf_yeri As System.Windows.Forms.TextBox
    Friend WithEvents txtbelge_no As System.Windows.Forms.TextBox
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents btnmiktarsifirla As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ınputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents Button3 As System.Windows.Forms.Button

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
        Me.btnmiktarsifirla = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.ınputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(1, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 16)
        Me.Label1.Text = "Belge No :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(28, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.Text = "Miktar :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(1, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 16)
        Me.Label2.Text = "Barkod No :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(166, 267)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 20)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Kapat"
        '
        'txtalisadet
        '
        Me.txtalisadet.Location = New System.Drawing.Point(192, 93)
        Me.txtalisadet.Name = "txtalisadet"
        Me.txtalisadet.ReadOnly = True
        Me.txtalisadet.Size = New System.Drawing.Size(48, 23)
        Me.txtalisadet.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(157, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.Text = "Adet :"
        '
        'txtbarkod_no
        '
        Me.txtbarkod_no.AcceptsTab = True
        Me.txtbarkod_no.Location = New System.Drawing.Point(78, 23)
        Me.txtbarkod_no.MaxLength = 50
        Me.txtbarkod_no.Name = "txtbarkod_no"
        Me.txtbarkod_no.Size = New System.Drawing.Size(128, 23)
        Me.txtbarkod_no.TabIndex = 11
        '
        'txtmiktar
        '
        Me.txtmiktar.Location = New System.Drawing.Point(78, 43)
        Me.txtmiktar.MaxLength = 10
        Me.txtmiktar.Name = "txtmiktar"
        Me.txtmiktar.Size = New System.Drawing.Size(66, 23)
        Me.txtmiktar.TabIndex = 12
        '
        'btnkaydet
        '
        Me.btnkaydet.Location = New System.Drawing.Point(85, 267)
        Me.btnkaydet.Name = "btnkaydet"
        Me.btnkaydet.Size = New System.Drawing.Size(72, 20)
        Me.btnkaydet.TabIndex = 13
        Me.btnkaydet.Text = "Kaydet"
        Me.btnkaydet.Visible = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(19, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.Text = "Stok Adı :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtstok_Adi
        '
        Me.txtstok_Adi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtstok_Adi.Location = New System.Drawing.Point(78, 64)
        Me.txtstok_Adi.Multiline = True
        Me.txtstok_Adi.Name = "txtstok_Adi"
        Me.txtstok_Adi.ReadOnly = True
        Me.txtstok_Adi.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtstok_Adi.Size = New System.Drawing.Size(162, 27)
        Me.txtstok_Adi.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(20, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 16)
        Me.Label7.Text = "Raf Yeri :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtraf_yeri
        '
        Me.txtraf_yeri.Location = New System.Drawing.Point(78, 93)
        Me.txtraf_yeri.Name = "txtraf_yeri"
        Me.txtraf_yeri.ReadOnly = True
        Me.txtraf_yeri.Size = New System.Drawing.Size(74, 23)
        Me.txtraf_yeri.TabIndex = 17
        '
        'txtbelge_no
        '
        Me.txtbelge_no.Location = New System.Drawing.Point(78, 3)
        Me.txtbelge_no.Name = "txtbelge_no"
        Me.txtbelge_no.Size = New System.Drawing.Size(128, 23)
        Me.txtbelge_no.TabIndex = 18
        '
        'DataGrid1
        '
        Me.DataGrid1.BackColor = System.Drawing.Color.Azure
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DataGrid1.Location = New System.Drawing.Point(0, 120)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.SelectionBackColor = System.Drawing.Color.GreenYellow
        Me.DataGrid1.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGrid1.Size = New System.Drawing.Size(240, 144)
        Me.DataGrid1.TabIndex = 4
        '
        'btnmiktarsifirla
        '
        Me.btnmiktarsifirla.Location = New System.Drawing.Point(166, 291)
        Me.btnmiktarsifirla.Name = "btnmiktarsifirla"
        Me.btnmiktarsifirla.Size = New System.Drawing.Size(72, 20)
        Me.btnmiktarsifirla.TabIndex = 3
        Me.btnmiktarsifirla.Text = "Mik.Sıfırla"
        Me.btnmiktarsifirla.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(145, 43)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(93, 20)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "İş Emrine Ekle"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 296)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 20)
        Me.Label6.Text = "-"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(4, 267)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(72, 20)
        Me.Button3.TabIndex = 0
        Me.Button3.Text = "Kalem Sil"
        '
        'Frm_Isemri
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(242, 314)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnmiktarsifirla)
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
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Isemri"
        Me.Text = "İş Emri"
        Me.ResumeLayout(False)

    End Sub

End Class
