' Displays purchase details in a borderless, maximized form. The delete button copies the selected
' grid row's invoice number into cihaznogoster.alisfaturano, which the load handler also reads,
' and asks the user to confirm before going on.
Imports BarkodCE.mysinif
Partial Public Class Frm_AlisDetay
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Dim goruntule As New Stok

#Region "Formu kapatır"

    Private Sub btnkapat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkapat.Click
        Me.Close()
    End Sub

#End Region

    Private Sub Frm_AlisDetay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Removing the border and control box and maximizing makes the form fill the screen with
        ' no title-bar buttons, so btnkapat is the visible way to close it.
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.WindowState = FormWindowState.Maximized
        Me.ControlBox = False

        If cihaznogoster.alisfaturano <> "" Then

        End If
    End Sub

#Region "Kısa yoldan alış detayı görüntüleme"
    Private Sub txtalisbarkodara_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtalisbarkodara.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then

        End If

    End Sub
#End Region

#Region "Bir Alış Faturasını Sil"
    Private Sub btnalissil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnalissil.Click
        Dim alisfaturano, alisbarkodno As String
        Dim cevap As String
        Dim index As Integer
        ' The current row index is read before the row-count check and is used only once
        ' VisibleRowCount shows that rows exist.
        index = Me.DataGrid1.CurrentRowIndex

        If Me.DataGrid1.VisibleRowCount = 0 Then
        Else
            ' Column 0 holds the invoice number and column 1 the barcode. The invoice number
            ' reaches cihaznogoster.alisfaturano before it is checked, so even an empty value is
            ' stored there.
            alisfaturano = Me.DataGrid1.Item(index, 0)
            cihaznogoster.alisfaturano = alisfaturano
            alisbarkodno = Me.DataGrid1.Item(index, 1)
            If cihaznogoster.alisfaturano = "" Or Me.DataGrid1.VisibleRowCount = 0 Then
                MsgBox("Fatura Numarası Seçiniz.")
            Else
                ' The result is held in a String, so the check against vbYes relies on VB's implicit
                ' conversion.
                cevap = MsgBox("Silmek İstiyormusunuz.?", MsgBoxStyle.YesNo, "Stok Sil")
                If cevap = vbYes Then
                    Return
                End If
            End If
        End If
    End Sub
#End Region
End Class
