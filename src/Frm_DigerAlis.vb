''' <summary>
''' Takes keyboard or scanner entry in a full-screen form, where Enter moves focus from txtbelge_no
''' to txtbarkod_no to txtmiktar. Enter in txtmiktar, or a click on btnkaydet, then clears
''' txtalisadet, but only when txtbelge_no holds text.
''' </summary>
Public Class Frm_DigerAlis

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Dim digeralis As New BarkodCE.mysinif.Stok
    Dim bDownFlag As Boolean = True

    Private Sub btnkaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkaydet.Click
        If txtbelge_no.Text <> "" Then
            txtalisadet.Text = ""
        End If
    End Sub
    Sub GetScanData()

    End Sub

    Private Sub txtbarkod_no_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbarkod_no.KeyPress
        ' Enter arrives as carriage return (13), the same value as Keys.Enter, so Asc matches it;
        ' e.Handled is never set, so every key still reaches the text box.
        If Asc(e.KeyChar) = Windows.Forms.Keys.Enter Then
            txtmiktar.Focus()
        End If
    End Sub

    Private Sub txtbelge_no_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbelge_no.KeyPress
        If Asc(e.KeyChar) = Windows.Forms.Keys.Enter Then
            txtbarkod_no.Focus()
        End If
    End Sub

    Private Sub Frm_DigerAlis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With no border or control box, the window has no title-bar close, so Button1 is the way
        ' out.
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.WindowState = FormWindowState.Maximized

        Me.ControlBox = False
        Me.txtbelge_no.Focus()
    End Sub


    Private Sub txtmiktar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmiktar.KeyPress
        If Asc(e.KeyChar) = Windows.Forms.Keys.Enter Then
            ' Same guard as btnkaydet: txtalisadet stays unchanged while txtbelge_no is empty.
            If txtbelge_no.Text <> "" Then
                txtalisadet.Text = ""
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()

    End Sub
End Class
