Option Explicit On 
Option Strict On

Partial Class Form3
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents txtraf_yeri As System.Windows.Forms.TextBox
    Friend WithEvents txtmiktar As System.Windows.Forms.TextBox
    Friend WithEvents txtbarkod_no As System.Windows.Forms.TextBox
    Friend WithEvents btnkaydet As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ınputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents txtstok_Adi As System.Windows.Forms.TextBox

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtstokadet As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtrafyerioku As System.Windows.Forms.TextBox
    Friend WithEvents cbRafUyar As System.Windows.Forms.CheckBox

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtraf_yeri = New System.Windows.Forms.TextBox
        Me.txtmiktar = New System.Windows.Forms.TextBox
        Me.txtbarkod_no = New System.Windows.Forms.TextBox
        Me.btnkaydet = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtstok_Adi = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtstokadet = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtrafyerioku = New System.Windows.Forms.TextBox
        Me.cbRafUyar = New System.Windows.Forms.CheckBox
        Me.ınputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
        Me.SuspendLayout()
        '
        'txtraf_yeri
        '
        Me.txtraf_yeri.Location = New System.Drawing.Point(76, 154)
        Me.txtraf_yeri.Name = "txtraf_yeri"
        Me.txtraf_yeri.ReadOnly = True
        Me.txtraf_yeri.Size = New System.Drawing.Size(128, 23)
        Me.txtraf_yeri.TabIndex = 15
        '
        'txtmiktar
        '
        Me.txtmiktar.Location = New System.Drawing.Point(77, 53)
        Me.txtmiktar.MaxLength = 10
        Me.txtmiktar.Name = "txtmiktar"
        Me.txtmiktar.Size = New System.Drawing.Size(67, 23)
        Me.txtmiktar.TabIndex = 10
        '
        'txtbarkod_no
        '
        Me.txtbarkod_no.AcceptsTab = True
        Me.txtbarkod_no.Location = New System.Drawing.Point(77, 30)
        Me.txtbarkod_no.MaxLength = 50
        Me.txtbarkod_no.Name = "txtbarkod_no"
        Me.txtbarkod_no.Size = New System.Drawing.Size(128, 23)
        Me.txtbarkod_no.TabIndex = 9
        '
        'btnkaydet
        '
        Me.btnkaydet.Location = New System.Drawing.Point(132, 181)
        Me.btnkaydet.Name = "btnkaydet"
        Me.btnkaydet.Size = New System.Drawing.Size(72, 24)
        Me.btnkaydet.TabIndex = 11
        Me.btnkaydet.Text = "Kaydet"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(18, 156)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.Text = "Raf Yeri :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(18, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.Text = "Stok Adı :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtstok_Adi
        '
        Me.txtstok_Adi.Location = New System.Drawing.Point(76, 101)
        Me.txtstok_Adi.Multiline = True
        Me.txtstok_Adi.Name = "txtstok_Adi"
        Me.txtstok_Adi.ReadOnly = True
        Me.txtstok_Adi.Size = New System.Drawing.Size(128, 50)
        Me.txtstok_Adi.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(11, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.Text = "Stok Adeti :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtstokadet
        '
        Me.txtstokadet.Location = New System.Drawing.Point(76, 77)
        Me.txtstokadet.Name = "txtstokadet"
        Me.txtstokadet.ReadOnly = True
        Me.txtstokadet.Size = New System.Drawing.Size(128, 23)
        Me.txtstokadet.TabIndex = 7
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(76, 181)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(48, 24)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Kapat"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(0, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 16)
        Me.Label1.Text = "Barkod No :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(27, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.Text = "Miktar :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(152, 54)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(48, 20)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Eksilt"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(11, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.Text = "Raf Yeri :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtrafyerioku
        '
        Me.txtrafyerioku.AcceptsTab = True
        Me.txtrafyerioku.Location = New System.Drawing.Point(77, 7)
        Me.txtrafyerioku.MaxLength = 50
        Me.txtrafyerioku.Name = "txtrafyerioku"
        Me.txtrafyerioku.Size = New System.Drawing.Size(67, 23)
        Me.txtrafyerioku.TabIndex = 1
        '
        'cbRafUyar
        '
        Me.cbRafUyar.Checked = True
        Me.cbRafUyar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbRafUyar.Location = New System.Drawing.Point(144, 8)
        Me.cbRafUyar.Name = "cbRafUyar"
        Me.cbRafUyar.Size = New System.Drawing.Size(64, 20)
        Me.cbRafUyar.TabIndex = 0
        Me.cbRafUyar.Text = "RafKont."
        '
        'Form3
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(210, 208)
        Me.Controls.Add(Me.cbRafUyar)
        Me.Controls.Add(Me.txtrafyerioku)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtstokadet)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtbarkod_no)
        Me.Controls.Add(Me.txtmiktar)
        Me.Controls.Add(Me.btnkaydet)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtstok_Adi)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtraf_yeri)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form3"
        Me.Text = "Stok Sayımı"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
