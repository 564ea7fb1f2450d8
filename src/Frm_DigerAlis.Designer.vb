Partial Class Frm_DigerAlis
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents txtalisadet As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnkaydet As System.Windows.Forms.Button
    Friend WithEvents txtmiktar As System.Windows.Forms.TextBox
    Friend WithEvents txtbarkod_no As System.Windows.Forms.TextBox
    Friend WithEvents txtbelge_no As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtalisadet = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnkaydet = New System.Windows.Forms.Button
        Me.txtmiktar = New System.Windows.Forms.TextBox
        Me.txtbarkod_no = New System.Windows.Forms.TextBox
        Me.txtbelge_no = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        '
        'txtalisadet
        '
        Me.txtalisadet.Location = New System.Drawing.Point(80, 80)
        Me.txtalisadet.ReadOnly = True
        Me.txtalisadet.Size = New System.Drawing.Size(64, 21)
        Me.txtalisadet.Text = ""
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(18, 80)
        Me.Label7.Size = New System.Drawing.Size(56, 20)
        Me.Label7.Text = "Toplam :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnkaydet
        '
        Me.btnkaydet.Location = New System.Drawing.Point(136, 112)
        Me.btnkaydet.Size = New System.Drawing.Size(72, 24)
        Me.btnkaydet.Text = "Kaydet"
        '
        'txtmiktar
        '
        Me.txtmiktar.Location = New System.Drawing.Point(80, 56)
        Me.txtmiktar.Size = New System.Drawing.Size(64, 21)
        Me.txtmiktar.Text = ""
        '
        'txtbarkod_no
        '
        Me.txtbarkod_no.Location = New System.Drawing.Point(80, 32)
        Me.txtbarkod_no.Size = New System.Drawing.Size(128, 21)
        Me.txtbarkod_no.Text = ""
        '
        'txtbelge_no
        '
        Me.txtbelge_no.Location = New System.Drawing.Point(80, 5)
        Me.txtbelge_no.Size = New System.Drawing.Size(128, 21)
        Me.txtbelge_no.Text = ""
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(19, 56)
        Me.Label3.Size = New System.Drawing.Size(56, 20)
        Me.Label3.Text = "Miktar :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(3, 34)
        Me.Label2.Size = New System.Drawing.Size(72, 20)
        Me.Label2.Text = "Barkod No :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(11, 9)
        Me.Label1.Size = New System.Drawing.Size(64, 20)
        Me.Label1.Text = "Belge No :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(80, 112)
        Me.Button1.Size = New System.Drawing.Size(48, 24)
        Me.Button1.Text = "Kapat"
        '
        'Frm_DigerAlis
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.ClientSize = New System.Drawing.Size(218, 144)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtalisadet)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnkaydet)
        Me.Controls.Add(Me.txtmiktar)
        Me.Controls.Add(Me.txtbarkod_no)
        Me.Controls.Add(Me.txtbelge_no)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Text = "Diğer Alış"

    End Sub

#End Region

End Class
