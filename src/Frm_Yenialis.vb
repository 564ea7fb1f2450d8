' Full-screen form whose DataGrid1 lists invoices, with the invoice number in column 0. The new
' and detail buttons copy the selected row's number into alisfaturano and only then open the Alis
' or Frm_AlisDetay form, so the value is set before that form is shown. An empty cell or an empty
' grid opens nothing.
Imports BarkodCE.mysinif ' ve BarkodCE Namespace'in altındaki mysinif adında bir olan altındaki clss yapısını eklemek için

Partial Public Class Frm_Yenialis

    Private goruntule As New mysinif.Stok ' mysinif yapısındaki Stok sınıfına ait prosedur ve methodların kullanımı için

    Public Sub New()
        MyBase.New()

        'Designer destekleği için bu çağrı gereklidir.
        InitializeComponent()

        'InitializeComponent() çağrısından sonra her türlü arındırma kodu Dispose() üye işlevidir. ekleyin.

    End Sub

    Private Sub Frm_Yenialis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With no border and no control box on a maximized form, closing goes through btnkapat;
        ' focus starts in the search box.
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.WindowState = Windows.Forms.FormWindowState.Maximized
        Me.ControlBox = False
        txtfaturanoara.Focus()

    End Sub


    Private Sub btnkapat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkapat.Click
        Me.Close()
    End Sub

    Private Sub btnyeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnyeni.Click
        Dim RowIndex As Int16 = Me.DataGrid1.CurrentRowIndex
        ' With no visible rows there is no current row to read, so the handler stops before
        ' indexing the grid.
        If DataGrid1.VisibleRowCount = 0 Then


            Exit Sub

        End If


        ' The number is stored first, so an empty cell still reaches the check below and blocks
        ' opening Alis.
        alisfaturano = Me.DataGrid1.Item(RowIndex, 0)

        If alisfaturano = "" Or DataGrid1.VisibleRowCount = 0 Then
            MsgBox("Fatura No  Seçiniz.")
            Exit Sub
        End If
        Dim frmYeniAl As New Alis
        frmYeniAl.Show()
    End Sub

    Private Sub btndetay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndetay.Click
        ' Same selection rule as btnyeni_Click; only the form opened differs.
        Dim RowIndex As Int16 = Me.DataGrid1.CurrentRowIndex

        If DataGrid1.VisibleRowCount = 0 Then


            Exit Sub

        End If

        alisfaturano = Me.DataGrid1.Item(RowIndex, 0)


        If alisfaturano = "" Or DataGrid1.VisibleRowCount = 0 Then
            MsgBox("Fatura Numarası Seçiniz.")
            Exit Sub
        End If
        Dim frmYeniAl As New Frm_AlisDetay
        frmYeniAl.Show()
    End Sub
    Private Sub txtfaturanoara_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtfaturanoara.KeyPress
        If e.KeyChar = ControlChars.Cr Then
        End If
    End Sub


    Private Sub btnfiltrekaldir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfiltrekaldir.Click
        Me.txtfaturanoara.Focus()
    End Sub

End Class
