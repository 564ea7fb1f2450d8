Partial Public Class Form5
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.

    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents btnyeni As System.Windows.Forms.Button
    Friend WithEvents btnkapat As System.Windows.Forms.Button
    Friend WithEvents DataGridTextBoxColumn1 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn2 As System.Windows.Forms.DataGridTextBoxColumn
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.btnyeni = New System.Windows.Forms.Button
        Me.btnkapat = New System.Windows.Forms.Button
        Me.DataGridTextBoxColumn1 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn2 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.txtisemrinoara = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btndetay = New System.Windows.Forms.Button
        Me.txtmodelnoara = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnfiltrekaldir = New System.Windows.Forms.Button
        Me.txtplakanoara = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'DataGrid1
        '
        Me.DataGrid1.BackColor = System.Drawing.Color.Azure
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(128, Byte), CType(128, Byte))
        Me.DataGrid1.Location = New System.Drawing.Point(0, 40)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.SelectionBackColor = System.Drawing.Color.GreenYellow
        Me.DataGrid1.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGrid1.Size = New System.Drawing.Size(236, 192)
        Me.DataGrid1.TabIndex = 10
        '
        'btnyeni
        '
        Me.btnyeni.Location = New System.Drawing.Point(4, 240)
        Me.btnyeni.Name = "btnyeni"
        Me.btnyeni.Size = New System.Drawing.Size(72, 20)
        Me.btnyeni.TabIndex = 9
        Me.btnyeni.Text = "Stok Ekle"
        '
        'btnkapat
        '
        Me.btnkapat.Location = New System.Drawing.Point(164, 240)
        Me.btnkapat.Name = "btnkapat"
        Me.btnkapat.Size = New System.Drawing.Size(72, 20)
        Me.btnkapat.TabIndex = 8
        Me.btnkapat.Text = "Kapat"
        '
        'DataGridTextBoxColumn1
        '
        Me.DataGridTextBoxColumn1.Format = ""
        Me.DataGridTextBoxColumn1.FormatInfo = Nothing
        '
        'DataGridTextBoxColumn2
        '
        Me.DataGridTextBoxColumn2.Format = ""
        Me.DataGridTextBoxColumn2.FormatInfo = Nothing
        '
        'txtisemrinoara
        '
        Me.txtisemrinoara.Location = New System.Drawing.Point(8, 16)
        Me.txtisemrinoara.Name = "txtisemrinoara"
        Me.txtisemrinoara.Size = New System.Drawing.Size(56, 23)
        Me.txtisemrinoara.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 14)
        Me.Label1.Text = "İş Emri"
        '
        'btndetay
        '
        Me.btndetay.Location = New System.Drawing.Point(88, 240)
        Me.btndetay.Name = "btndetay"
        Me.btndetay.Size = New System.Drawing.Size(64, 20)
        Me.btndetay.TabIndex = 5
        Me.btndetay.Text = "Detay"
        '
        'txtmodelnoara
        '
        Me.txtmodelnoara.Location = New System.Drawing.Point(120, 16)
        Me.txtmodelnoara.Name = "txtmodelnoara"
        Me.txtmodelnoara.Size = New System.Drawing.Size(56, 23)
        Me.txtmodelnoara.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(120, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 14)
        Me.Label2.Text = "Model"
        '
        'btnfiltrekaldir
        '
        Me.btnfiltrekaldir.Location = New System.Drawing.Point(181, 16)
        Me.btnfiltrekaldir.Name = "btnfiltrekaldir"
        Me.btnfiltrekaldir.Size = New System.Drawing.Size(56, 21)
        Me.btnfiltrekaldir.TabIndex = 2
        Me.btnfiltrekaldir.Text = "Temizle"
        '
        'txtplakanoara
        '
        Me.txtplakanoara.Location = New System.Drawing.Point(64, 16)
        Me.txtplakanoara.Name = "txtplakanoara"
        Me.txtplakanoara.Size = New System.Drawing.Size(56, 23)
        Me.txtplakanoara.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(64, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 14)
        Me.Label3.Text = "Plaka"
        '
        'Form5
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(638, 455)
        Me.Controls.Add(Me.txtplakanoara)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnfiltrekaldir)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtmodelnoara)
        Me.Controls.Add(Me.btndetay)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtisemrinoara)
        Me.Controls.Add(Me.btnkapat)
        Me.Controls.Add(Me.btnyeni)
        Me.Controls.Add(Me.DataGrid1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form5"
        Me.Text = "İş Emirleri / Yedek Parça"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtisemrinoara As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btndetay As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtmodelnoara As System.Windows.Forms.TextBox
    Friend WithEvents btnfiltrekaldir As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtplakanoara As System.Windows.Forms.TextBox
End Class
