Imports BarkodCE
Imports Mono.Data.Sqlite

''' <summary>
''' Tests here save, add to, reset and sync transaction lines, each under its own device number.
''' Each then reads the totals back from the server.
''' </summary>
Public Class IslemTest
    Inherits Ortam

    ''' <summary>
    ''' SUM over no matching rows gives DBNull, which these tests read as "nothing saved".
    ''' </summary>
    Private Shared Function Miktar(ByVal cihaz As String, ByVal tip As String, ByVal kod As String) As Object
        Return Sunucuda("SELECT SUM(MIKTAR) FROM ISLEMLER WHERE CIHAZ_NO = @p0 AND TIP = @p1 AND STOK_KOD = @p2", cihaz, tip, kod)
    End Function

    <Fact>
    Public Sub Bank_sale_looks_the_barcode_up_saves_a_BS_line_and_adds_to_it_but_not_without_a_document()
        AnaEkran("61")
        Dim ekran As New Frm_BankaSatis
        ekran.Show()
        ekran.txtbarkod_no.Text = "8690000010034"
        Tus(ekran.txtbarkod_no, Keys.Enter)
        ' The barcode lookup also fills txtalisadet, here with 12.
        Assert.Equal({"1003", "HAVA FİLTRESİ", "B-01", "12"}, {ekran.txtbarkod_no.Text, ekran.txtstok_Adi.Text, ekran.txtraf_yeri.Text, ekran.txtalisadet.Text})
        ekran.txtmiktar.Text = "2"
        ekran.btnkaydet.PerformClick()
        ' Without a document number, saving writes nothing.
        Assert.Equal(DBNull.Value, Miktar("61", "BS", "1003"))

        ekran.txtbelge_no.Text = "B100"
        ekran.btnkaydet.PerformClick()
        Assert.Equal(2L, Miktar("61", "BS", "1003"))
        ' After a successful save the barcode and quantity boxes are cleared for the next scan.
        Assert.Equal({"", ""}, {ekran.txtbarkod_no.Text, ekran.txtmiktar.Text})
        ekran.txtbarkod_no.Text = "1003"
        ekran.txtmiktar.Text = "3"
        ' Enter on the quantity box saves just as the button does, and the total grows from 2 to 2
        ' + 3 = 5.
        Tus(ekran.txtmiktar, Keys.Enter)
        Assert.Equal(5L, Miktar("61", "BS", "1003"))
    End Sub

    <Fact>
    Public Sub Lines_without_a_quantity_start_at_one_and_add_one()
        AnaEkran("62")
        Dim stok As New mysinif.Stok
        For i As Integer = 1 To 2
            ' The quantity box is left empty, so each call counts as one and the total reads 1 and
            ' then 2.
            stok.islemlerRemote(New TextBox With {.Text = "IE1001"}, New TextBox With {.Text = "1001"}, New TextBox, "IE", New TextBox, New TextBox, New TextBox, 0)
            Assert.Equal(CLng(i), Miktar("62", "IE", "1001"))
        Next
    End Sub

    <Fact>
    Public Sub Data_sync_on_key_0_pulls_this_devices_lines_and_waits_for_the_server()
        Dim ekran As Form1 = AnaEkran("9")
        ' Key D0 on btnisemri asks for confirmation. Answered Yes, it ends with the completion
        ' message.
        Assert.Equal({"Devam Etmek İstiyormusunuz?", "Veri Senkronizasyonu Tamamlandı."}, Kutular(Sub() Tus(ekran.btnisemri, Keys.D0), "Yes"))
        Assert.NotEqual(0L, Sunucuda("SELECT DURUMU FROM DURUM"))
        ' The local SQLite file db.sdf in the handheld folder must hold as many ISLEMLER rows for
        ' device 9, and as many YENIISLEMLER rows, as the server does.
        Using yerel As New SqliteConnection("Data Source=" & cihaznogoster.path & "db.sdf")
            yerel.Open()
            Assert.Equal(CLng(Sunucuda("SELECT COUNT(*) FROM ISLEMLER WHERE CIHAZ_NO = @p0", "9")), New SqliteCommand("SELECT COUNT(*) FROM ISLEMLER WHERE CIHAZ_NO = '9'", yerel).ExecuteScalar())
            Assert.Equal(CLng(Sunucuda("SELECT COUNT(*) FROM YENIISLEMLER")), New SqliteCommand("SELECT COUNT(*) FROM YENIISLEMLER", yerel).ExecuteScalar())
        End Using

        ' With DURUM emptied, the sync must report that the server gave no answer. Finally puts a
        ' row back even when the assertion fails.
        Sunucuda("DELETE FROM DURUM")
        Try
            Assert.Equal({"Devam Etmek İstiyormusunuz?", "Sunucu yanıt vermedi, veriler alınamadı."}, Kutular(Sub() Tus(ekran.btnisemri, Keys.D0), "Yes"))
        Finally
            Sunucuda("INSERT INTO DURUM VALUES (0)")
        End Try
    End Sub

    <Fact>
    Public Sub Declining_the_first_data_sync_writes_nothing_and_returns()
        Dim ekran As Form1 = AnaEkran("8")
        ' Answering No shows only the question and leaves the folder with no .sdf file.
        Assert.Equal({"Devam Etmek İstiyormusunuz?"}, Kutular(Sub() Tus(ekran.btnisemri, Keys.D0), "No"))
        Assert.Empty(Directory.GetFiles(cihaznogoster.path, "*.sdf"))
    End Sub

    <Fact>
    Public Sub Stok_calls_no_screen_reaches()
        AnaEkran("63")
        Dim stok As New mysinif.Stok
        ' Kaydet uses the four-argument form with document S1, code 1010 and type SF, so the two
        ' saves add up to 2 + 5 = 7.
        Dim Kaydet = Sub(miktar As String) stok.islemlerRemote(New TextBox With {.Text = "S1"}, New TextBox With {.Text = "1010"}, New TextBox With {.Text = miktar}, "SF")
        Kaydet("2")
        Kaydet("5")
        Assert.Equal(7L, Miktar("63", "SF", "1010"))
        ' Refusing the reset keeps 7. Accepting it gives 0 rather than DBNull, so the row stays
        ' with a zero quantity.
        Assert.Equal({"Miktar Sıfırlansın mı?"}, Kutular(Sub() stok.islemsifirlaRemote("1010", "SF", "S1"), "No"))
        Assert.Equal(7L, Miktar("63", "SF", "1010"))
        Kutular(Sub() stok.islemsifirlaRemote("1010", "SF", "S1"), "Yes")
        Assert.Equal(0L, Miktar("63", "SF", "1010"))

        stok.barkodkaydet(New TextBox With {.Text = "1001"}, New TextBox With {.Text = "3"}, New TextBox)
        ' Only this device's counts are removed: the SS total for 1001 on device 63 becomes
        ' DBNull, while device 9's total for 1002 stays 5.
        stok.sayilanlarisilRemote()
        Assert.Equal(DBNull.Value, Miktar("63", "SS", "1001"))
        Assert.Equal(5L, Miktar("9", "SS", "1002"))

        Dim toplam As New Label With {.Text = "Stok :"}
        ' The stock row count is appended to the label's existing text.
        stok.stokadetgosterRemote(toplam)
        Assert.Equal("Stok :" & Sunucuda("SELECT COUNT(*) FROM STOK"), toplam.Text)
    End Sub
End Class
