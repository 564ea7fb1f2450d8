' Runs a scan screen where the operator reads a shelf location, then a barcode, then a quantity,
' with Enter moving focus along that chain. Each save, lookup and remote decrement goes through
' the single islemler object, which is given the text boxes themselves. After a save, every entry
' box is cleared and focus returns to the barcode box for the next item. The durum field records
' whether the location box or the barcode box last had focus, and GetScanData reads it.
Option Explicit On 
Option Strict On

#Region " System Imports "
#End Region
Public Class Form3

#Region " Variable Declarations "
    Dim islemler As New mysinif.Stok
    Dim bDownFlag As Boolean = True
    ''' <summary>
    ''' Starts at 0; the location box's GotFocus sets it to 0 and the barcode box's GotFocus sets it
    ''' to 1.
    ''' </summary>
    Dim durum As Short
#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub btnkaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkaydet.Click
        islemler.barkodkaydet(txtbarkod_no, txtmiktar, txtraf_yeri)
        txtbarkod_no.Text = ""
        txtmiktar.Text = ""
        txtraf_yeri.Text = ""
        txtstok_Adi.Text = ""
        txtstokadet.Text = ""
        txtbarkod_no.Focus()
    End Sub

    Private Sub txtbarkod_no_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbarkod_no.KeyPress
        ' If reading the key code fails, the message and the code are shown and the handler
        ' returns before any lookup.
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & " * " & Asc(e.KeyChar).ToString)
            Exit Sub
        End Try
        
        If Asc(e.KeyChar) = Keys.Enter Then
            ' Focus moves to quantity before the lookup, so a lookup exception, which is silently
            ' ignored, still leaves the operator ready to type.
            txtmiktar.Focus()
            Try
                islemler.temsaalisgoster(txtbarkod_no, txtstok_Adi, txtraf_yeri, txtstokadet, "SS")
            Catch ex As Exception
            End Try

            ' Runs after the lookup so that txtraf_yeri holds the stored location to compare.
            If cbRafUyar.Checked = True Then
                rafyeriuyarigoster()
            End If
        End If
    End Sub

    Private Sub txtmiktar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmiktar.KeyPress

        If Asc(e.KeyChar) = Keys.Enter Then
            ' Enter in the quantity box saves and clears the same way as btnkaydet.
            islemler.barkodkaydet(txtbarkod_no, txtmiktar, txtraf_yeri)
            txtbarkod_no.Text = ""
            txtmiktar.Text = ""
            txtraf_yeri.Text = ""
            txtstok_Adi.Text = ""
            txtstokadet.Text = ""

            txtbarkod_no.Focus()
        End If
    End Sub

    Public Sub GetScanData()

        ' When durum is 1, the barcode box already had focus last, so nothing changes.
        If durum = 0 Then
            txtbarkod_no.Focus()
        End If

    End Sub

    Public Sub rafyeriuyarigoster()
        ' A lookup that found no location leaves this text, so no mismatch warning is shown.
        If txtraf_yeri.Text = "Bulunamadı.." Then Exit Sub
        If txtrafyerioku.Text <> txtraf_yeri.Text Then
            MsgBox("Okutulan Raf Yeri ile Stok kartındaki Raf Yeri aynı değil", MsgBoxStyle.Information, "Uyarı")
        End If

    End Sub

    Private Sub Form3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormBorderStyle = Windows.Forms.FormBorderStyle.None
        WindowState = FormWindowState.Maximized
        ControlBox = False
        txtrafyerioku.Focus()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Unlike saving, this leaves the fields filled.
        islemler.sayimeksiltRemote(txtbarkod_no, txtmiktar, txtstokadet)
    End Sub


    Private Sub txtrafyerioku_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrafyerioku.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            txtbarkod_no.Focus()
        End If
    End Sub

    Private Sub txtrafyerioku_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtrafyerioku.GotFocus
        durum = 0
    End Sub

    Private Sub txtbarkod_no_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbarkod_no.GotFocus
        durum = 1
    End Sub

    Private Sub txtbarkod_no_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtbarkod_no.TextChanged

    End Sub
End Class
