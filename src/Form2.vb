' A full-screen form for looking up stock by barcode and then querying a central stock source for
' a chosen result. A barcode lookup, started by Button2 or by Enter in txtbarkodara, goes through
' goruntule.stokgosterRemote with DataGrid1, lblstok and txtbarkodara. Button3 takes the first
' column of DataGrid1's current row as the stock code and sends it to goruntule2, with the results
' shown in DataGridMerkez.
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Public Class Form2

    Private goruntule As New mysinif.Stok
    Private goruntule2 As New mysinif.Stok
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.WindowState = Windows.Forms.FormWindowState.Maximized
        Me.ControlBox = False
        txtbarkodara.Focus()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        goruntule.stokgosterRemote(DataGrid1, lblstok, txtbarkodara)
    End Sub

    Private Sub txtbarkodara_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbarkodara.KeyPress
        ' Asc gives the key's character code, so Enter is 13 and Backspace is 8, matching these
        ' Keys values; Backspace clears the whole box.
        If Asc(e.KeyChar) = Keys.Enter Then
            Button2_Click(sender, e)
        ElseIf Asc(e.KeyChar) = Keys.Back Then
            txtbarkodara.Text = ""
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' islem records the step reached, so the error message names the last step set before a
        ' failure.
        Dim islem, org, STOK_KODU As String
        Dim row As Integer
        row = DataGrid1.CurrentRowIndex
        islem = "Get Stok Kod"
        STOK_KODU = DataGrid1.Item(row, 0)
        ' A checked RadioButton2 selects "OB"; anything else, including neither button checked,
        ' selects "OM".
        If RadioButton2.Checked Then
            org = "OB"
        Else
            org = "OM"
        End If

        islem = "Set Org."
        Try
            islem = "Pre Funct."
            goruntule2.MerkezStokSorgula(DataGridMerkez, org, STOK_KODU)
            islem = "Post Funct."
        Catch exp As Exception
            MessageBox.Show(exp.ToString & " Org:" & org & " Stok:" & STOK_KODU & " Adım:" & islem)
        End Try
    End Sub

End Class
