Public Class Form4

    Private goruntule As New mysinif.Stok

    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.WindowState = Windows.Forms.FormWindowState.Maximized
        Me.ControlBox = False
        ' sayilangosterRemote appends the row count and the quantity total to these captions.
        lblstok.Text = "Sayılan Stok :"
        lbltoplam.Text = "Toplam Miktar :"
        goruntule.sayilangosterRemote(lblstok, lbltoplam, DataGrid1, "SS")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
