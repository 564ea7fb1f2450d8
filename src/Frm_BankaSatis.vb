''' <summary>
''' Drives a scan-entry screen in which the document number, barcode and quantity boxes are filled
''' in that order, with Enter moving focus from one to the next. Enter on the barcode passes the
''' barcode, name, shelf and count boxes to one shared Stok instance, tagged "BS". Enter on the
''' quantity, or the save button, passes the same boxes plus the document number and quantity to
''' that instance, but only when both the document number and the barcode are non-empty.
''' </summary>
Public Class Frm_BankaSatis
    Dim bankasatis As mysinif.Stok = New mysinif.Stok
    Dim bDownFlag As Boolean = True
Public cihazno As String

    Public Sub New()
        InitializeComponent()
    End Sub

#Region " Veri Toplama Kodu - Gerektiği Gibi Düzenleyin "

    Sub GetScanData()

        bankasatis.temsaalisgoster(txtbarkod_no, txtstok_Adi, txtraf_yeri, txtalisadet, "BS")

    End Sub

#End Region


    Private Sub Frm_BankaSatis_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With no border or control box, Button1 is the form's own way to close.
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.WindowState = FormWindowState.Maximized
        Me.ControlBox = False
        txtbelge_no.Focus()

    End Sub


    'Geri butonuna tıklandığında
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub


    Private Sub btnkaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkaydet.Click

        If txtbelge_no.Text <> "" And txtbarkod_no.Text <> "" Then
            bankasatis.islemlerRemote(txtbelge_no, txtbarkod_no, txtmiktar, "BS", txtalisadet, txtstok_Adi, txtraf_yeri, 0)
        End If
    End Sub

    Private Sub txtbarkod_no_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbarkod_no.KeyPress
        ' Keys.Enter is 13, the same as Asc of the Enter character.
        If Asc(e.KeyChar) = Keys.Enter Then
            GetScanData()
            txtmiktar.Focus()
        End If
    End Sub

    Private Sub txtmiktar_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmiktar.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            ' The guard and arguments are identical to btnkaydet_Click. If either box is empty,
            ' nothing happens.
            If Me.txtbelge_no.Text <> "" And Me.txtbarkod_no.Text <> "" Then
                bankasatis.islemlerRemote(txtbelge_no, txtbarkod_no, txtmiktar, "BS", txtalisadet, txtstok_Adi, txtraf_yeri, 0)
            End If
        End If
    End Sub

    Private Sub txtbelge_no_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbelge_no.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            txtbarkod_no.Focus()

        End If

    End Sub

End Class
