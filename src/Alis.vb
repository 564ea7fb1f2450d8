''' <summary>
''' Runs a borderless, full-screen entry screen driven by the scanner or the keyboard. On load it
''' copies the shared alisfaturano into the document box. It then focuses the barcode box when that
''' value is set, and the document box when it is empty. Enter moves focus from the document box to
''' the barcode box. Enter in the barcode box passes the barcode box, three other boxes and "AA" to
''' temsaalisgoster on stokadgoster, then focuses the quantity box. Closing the form empties
''' alisfaturano.
''' </summary>
Public Class Alis

    Private aliskaydet As New mysinif.Stok
    ''' <summary>
    ''' GetScanData and the barcode Enter handler both call through this one instance.
    ''' </summary>
    Private stokadgoster As New mysinif.Stok
    Private bDownFlag As Boolean = True
    Private alisStok As New mysinif.Stok

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Public entry that repeats the barcode lookup without moving focus, so code outside the form
    ''' can trigger it.
    ''' </summary>
    Public Sub GetScanData()
        stokadgoster.temsaalisgoster(txtbarkod_no, txtstok_Adi, txtraf_yeri, txtalisadet, "AA")
    End Sub

    Private Sub Alis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.WindowState = FormWindowState.Maximized
        Me.ControlBox = False
        If alisfaturano = "" Then
            txtbelge_no.Focus()
        Else
            txtbarkod_no.Focus()
        End If
        txtbelge_no.Text = alisfaturano
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub btnkaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkaydet.Click
        If txtbelge_no.Text = "" Then

        Else
        End If
    End Sub

    Private Sub txtbarkod_no_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbarkod_no.KeyPress
        ' Asc gives the character code, which equals Keys.Enter (13) only for the Enter key, so
        ' ordinary typing never triggers the lookup.
        If Asc(e.KeyChar) = Keys.Enter Then
            stokadgoster.temsaalisgoster(txtbarkod_no, txtstok_Adi, txtraf_yeri, txtalisadet, "AA")
            txtmiktar.Focus()
        End If
    End Sub

    Private Sub txtbelge_no_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbelge_no.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            txtbarkod_no.Focus()
        End If
    End Sub

    Private Sub txtmiktar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmiktar.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            If txtbelge_no.Text = "" Then


            Else


            End If
        End If
    End Sub

    Private Sub txtbelge_no_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbelge_no.LostFocus

    End Sub



    Private Sub Alis_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        alisfaturano = ""
    End Sub


    Private Sub txtbarkod_no_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtbarkod_no.TextChanged

    End Sub
End Class
