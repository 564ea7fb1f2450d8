Partial Public Class Frm_Yenialis
    Inherits System.Windows.Forms.Form

    'Dispose() üye işlevinin her türlü arındırma yapmasını HATA AYIKLAYIN
    ''denetimlerinin Ana liste bulunur.

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOT: Köşeli ayraç ({}) altındaki yordam Windows Form Tasarımcısı için gerekli
    'Windows Form Tasarımcısı'yla değiştirilebilir.
    'Code Editor'ü kullanılarak değiştirilmemelidir.
    Friend WithEvents btnfiltrekaldir As System.Windows.Forms.Button
    Friend WithEvents btndetay As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnkapat As System.Windows.Forms.Button
    Friend WithEvents btnyeni As System.Windows.Forms.Button
    Friend WithEvents txtfaturanoara As System.Windows.Forms.TextBox
    Public WithEvents DataGridTextBoxColumn1 As System.Windows.Forms.DataGridTextBoxColumn
    Private WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnfiltrekaldir = New System.Windows.Forms.Button()
        Me.btndetay = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtfaturanoara = New System.Windows.Forms.TextBox()
        Me.btnkapat = New System.Windows.Forms.Button()
        Me.btnyeni = New System.Windows.Forms.Button()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid()
        Me.DataGridTextBoxColumn1 = New System.Windows.Forms.DataGridTextBoxColumn()
        '
        'btnfiltrekaldir
        '
        Me.btnfiltrekaldir.Location = New System.Drawing.Point(168, 17)
        Me.btnfiltrekaldir.Size = New System.Drawing.Size(56, 20)
        Me.btnfiltrekaldir.Text = "Temizle"
        '
        'btndetay
        '
        Me.btndetay.Location = New System.Drawing.Point(88, 241)
        Me.btndetay.Size = New System.Drawing.Size(64, 20)
        Me.btndetay.Text = "Detay"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 3)
        Me.Label1.Size = New System.Drawing.Size(64, 14)
        Me.Label1.Text = "Fatura No:"
        '
        'txtfaturanoara
        '
        Me.txtfaturanoara.Location = New System.Drawing.Point(12, 17)
        Me.txtfaturanoara.Size = New System.Drawing.Size(64, 21)
        Me.txtfaturanoara.Text = ""
        '
        'btnkapat
        '
        Me.btnkapat.Location = New System.Drawing.Point(160, 241)
        Me.btnkapat.Text = "Kapat"
        '
        'btnyeni
        '
        Me.btnyeni.Location = New System.Drawing.Point(0, 241)
        Me.btnyeni.Text = "Stok Ekle"
        '
        'DataGrid1
        '
        Me.DataGrid1.BackColor = System.Drawing.Color.Azure
        Me.DataGrid1.Location = New System.Drawing.Point(1, 41)
        Me.DataGrid1.SelectionBackColor = System.Drawing.Color.GreenYellow
        Me.DataGrid1.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGrid1.Size = New System.Drawing.Size(231, 192)
        Me.DataGrid1.Text = "DataGrid1"
        '
        'DataGridTextBoxColumn1
        '
        Me.DataGridTextBoxColumn1.HeaderText = "Alış Fatura No"
        Me.DataGridTextBoxColumn1.MappingName = "IENO"
        Me.DataGridTextBoxColumn1.NullText = "(null)"
        Me.DataGridTextBoxColumn1.Width = 300
        '
        'Frm_Yenialis
        '
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(234, 264)
        Me.Controls.Add(Me.btnfiltrekaldir)
        Me.Controls.Add(Me.btndetay)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtfaturanoara)
        Me.Controls.Add(Me.btnkapat)
        Me.Controls.Add(Me.btnyeni)
        Me.Controls.Add(Me.DataGrid1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Text = "Alış Fatura Listesi"

    End Sub
End Class
