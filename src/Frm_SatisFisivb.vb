' Full-screen entry form for a sales slip, with document number, barcode, name, shelf and quantity
' fields. On load it removes the frame and puts focus on the document number. Enter then moves
' focus from document number to barcode to quantity. GetScanData hands the barcode, name, shelf
' and quantity boxes to the form's one Stok instance.
Imports System.Data.SqlServerCe

Public Class Frm_SatisFisivb

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Created with the form and reused by every GetScanData call.
    ''' </summary>
    Dim bankasatis As New mysinif.Stok
    Public Sub GetScanData()
        ' Passes the text boxes themselves plus the code "SF"; what gets read or filled in them is
        ' decided inside temsaalisgoster.
        bankasatis.temsaalisgoster(txtbarkod_no, txtstok_Adi, txtraf_yeri, txtalisadet, "SF")

    End Sub
    Private Sub Frm_SatisFisivb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = FormBorderStyle.None
        Me.WindowState = FormWindowState.Maximized
        ' With no border and no control box there is no title-bar close button, so Button1 gives
        ' the form its own close action.
        Me.ControlBox = False
        txtbelge_no.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Private Sub txtbelge_no_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbelge_no.KeyPress
        ' Enter moves focus from document number to barcode, then to quantity.
        If Asc(e.KeyChar) = Keys.Enter Then
            txtbarkod_no.Focus()
        End If
    End Sub
    Private Sub txtmiktar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmiktar.KeyPress
        If Asc(e.KeyChar) = Keys.Enter AndAlso (txtbelge_no.Text <> "" And txtbarkod_no.Text <> "") Then
        End If
    End Sub

    Private Sub txtbarkod_no_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbarkod_no.KeyPress
        ' Asc turns the typed character into its code, and Keys.Enter is 13, so only Enter moves
        ' focus.
        If Asc(e.KeyChar) = Keys.Enter Then
            txtmiktar.Focus()
        End If
    End Sub

    Private Sub btnkaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkaydet.Click
        If txtbelge_no.Text <> "" And txtbarkod_no.Text <> "" Then

        End If
    End Sub

    Private Sub txtbarkod_no_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtbarkod_no.TextChanged

    End Sub
End Class
