Partial Class Frm_BankaSatis
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(0, 7)
        Me.Label1.Size = New System.Drawing.Size(75, 16)
        Me.Label1.Text = "Belge No :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(27, 52)
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.Text = "Miktar :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(0, 28)
        Me.Label2.Size = New System.Drawing.Size(75, 16)
        Me.Label2.Text = "Barkod No :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(77, 168)
        Me.Button1.Size = New System.Drawing.Size(48, 24)
        Me.Button1.Text = "Kapat"
        '
        'txtalisadet
        '
        Me.txtalisadet.Location = New System.Drawing.Point(77, 72)
        Me.txtalisadet.ReadOnly = True
        Me.txtalisadet.Size = New System.Drawing.Size(128, 21)
        Me.txtalisadet.Text = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(12, 73)
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.Text = "Stok Adeti :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtbarkod_no
        '
        Me.txtbarkod_no.AcceptsTab = True
        Me.txtbarkod_no.Location = New System.Drawing.Point(77, 26)
        Me.txtbarkod_no.MaxLength = 50
        Me.txtbarkod_no.Size = New System.Drawing.Size(128, 21)
        Me.txtbarkod_no.Text = ""
        '
        'txtmiktar
        '
        Me.txtmiktar.Location = New System.Drawing.Point(77, 48)
        Me.txtmiktar.MaxLength = 10
        Me.txtmiktar.Size = New System.Drawing.Size(72, 21)
        Me.txtmiktar.Text = ""
        '
        'btnkaydet
        '
        Me.btnkaydet.Location = New System.Drawing.Point(133, 168)
        Me.btnkaydet.Size = New System.Drawing.Size(72, 24)
        Me.btnkaydet.Text = "Kaydet"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(18, 94)
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.Text = "Stok Adı :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtstok_Adi
        '
        Me.txtstok_Adi.Location = New System.Drawing.Point(77, 93)
        Me.txtstok_Adi.Multiline = True
        Me.txtstok_Adi.ReadOnly = True
        Me.txtstok_Adi.Size = New System.Drawing.Size(128, 50)
        Me.txtstok_Adi.Text = ""
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(18, 146)
        Me.Label7.Size = New System.Drawing.Size(56, 16)
        Me.Label7.Text = "Raf Yeri :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtraf_yeri
        '
        Me.txtraf_yeri.Location = New System.Drawing.Point(77, 144)
        Me.txtraf_yeri.ReadOnly = True
        Me.txtraf_yeri.Size = New System.Drawing.Size(128, 21)
        Me.txtraf_yeri.Text = ""
        '
        'txtbelge_no
        '
        Me.txtbelge_no.Location = New System.Drawing.Point(77, 4)
        Me.txtbelge_no.Size = New System.Drawing.Size(128, 21)
        Me.txtbelge_no.Text = ""
        '
        'Frm_BankaSatis
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(210, 200)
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
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Text = "Banko Satış"

    End Sub

#End Region

End Class
