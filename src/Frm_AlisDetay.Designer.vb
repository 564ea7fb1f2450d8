Partial Public Class Frm_AlisDetay
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnkapat As System.Windows.Forms.Button
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents txtalisbarkodara As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridTextBoxColumn1 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents btnalissil As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnalissil = New System.Windows.Forms.Button
        Me.btnkapat = New System.Windows.Forms.Button
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.txtalisbarkodara = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.DataGridTextBoxColumn1 = New System.Windows.Forms.DataGridTextBoxColumn
        '
        'btnalissil
        '
        Me.btnalissil.Location = New System.Drawing.Point(48, 248)
        Me.btnalissil.Text = "Sil"
        '
        'btnkapat
        '
        Me.btnkapat.Location = New System.Drawing.Point(136, 248)
        Me.btnkapat.Text = "Kapat"
        '
        'DataGrid1
        '
        Me.DataGrid1.BackColor = System.Drawing.Color.Azure
        Me.DataGrid1.Location = New System.Drawing.Point(0, 27)
        Me.DataGrid1.SelectionBackColor = System.Drawing.Color.GreenYellow
        Me.DataGrid1.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGrid1.Size = New System.Drawing.Size(248, 216)
        Me.DataGrid1.Text = "DataGrid1"
        '
        'txtalisbarkodara
        '
        Me.txtalisbarkodara.Location = New System.Drawing.Point(72, 2)
        Me.txtalisbarkodara.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 6)
        Me.Label1.Size = New System.Drawing.Size(64, 14)
        Me.Label1.Text = "Barkod No :"
        '
        'DataGridTextBoxColumn1
        '
        Me.DataGridTextBoxColumn1.HeaderText = "Alış Fatura No"
        Me.DataGridTextBoxColumn1.NullText = "0"
        Me.DataGridTextBoxColumn1.Width = 100
        '
        'Frm_AlisDetay
        '
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(250, 272)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtalisbarkodara)
        Me.Controls.Add(Me.btnalissil)
        Me.Controls.Add(Me.btnkapat)
        Me.Controls.Add(Me.DataGrid1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Text = "Alış Fatura Detayı"

    End Sub

End Class
