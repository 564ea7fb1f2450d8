Imports BarkodCE

''' <summary>
''' These tests cover stock search, central stock queries and counting. They drive the forms through
''' simulated keys and also call mysinif.Stok directly.
''' </summary>
Public Class StokTest
    Inherits Ortam

    ''' <summary>
    ''' Returns the first column of each row as a string. This is the stock code in most tables and
    ''' the place name in the central query.
    ''' </summary>
    Private Shared Function Kodlar(ByVal tablo As DataTable) As String()
        Return tablo.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray()
    End Function

    <Fact>
    Public Sub Stock_search_lists_the_codes_starting_with_the_text()
        AnaEkran()
        Dim ekran As New Form2
        ekran.Show()
        ekran.txtbarkodara.Text = "100"
        Tus(ekran.txtbarkodara, Keys.Enter)
        ' Three codes start with "100", and the label shows the number found.
        Assert.Equal("Bulunan Stok :3", ekran.lblstok.Text)
        Assert.Equal({"1001", "1002", "1003"}, Kodlar(ekran.DataGrid1.DataSource))
        ' datagridkonumlan moves the grid's current row to the row whose code matches the box, so
        ' "1002" lands on index 1.
        Call New mysinif.Stok().datagridkonumlan(New TextBox With {.Text = "1002"}, ekran.DataGrid1)
        Assert.Equal(1, ekran.DataGrid1.CurrentRowIndex)
    End Sub

    <Fact>
    Public Sub A_lookup_with_the_server_unreachable_shows_the_error()
        ' Nothing listens on port 1, so the lookup must raise exactly one box, with a non-empty
        ' error text.
        AnaEkran(sunucu:="127.0.0.1,1")
        Dim ekran As New Form2
        ekran.Show()
        ekran.txtbarkodara.Text = "100"
        Assert.NotEmpty(Assert.Single(Kutular(AddressOf ekran.Button2.PerformClick)))
    End Sub

    <Fact>
    Public Sub Central_stock_query_answers_per_organisation()
        AnaEkran()
        Dim tablo As New DataGrid
        Dim stok As New mysinif.Stok
        ' With "OB" only İSTANBUL is returned. With an empty filter ANKARA and MERKEZ are
        ' returned, and their MIKTAR values add up to 135.
        stok.MerkezStokSorgula(tablo, "OB", "1001")
        Assert.Equal({"İSTANBUL"}, Kodlar(tablo.DataSource))
        stok.MerkezStokSorgula(tablo, "", "1001")
        Assert.Equal({"ANKARA", "MERKEZ"}, Kodlar(tablo.DataSource))
        Assert.Equal(135L, CType(tablo.DataSource, DataTable).Compute("SUM(MIKTAR)", ""))
    End Sub

    <Fact>
    Public Sub Counting_fills_the_card_saves_adds_and_lowers_no_more_than_counted()
        AnaEkran("31")
        Dim ekran As New Form3
        ekran.Show()
        ' With the shelf warning on, scanned shelf B-02 against the card's A-01 raises the
        ' mismatch box, and the card is still filled in.
        ekran.cbRafUyar.Checked = True
        ekran.txtrafyerioku.Text = "B-02"
        ekran.txtbarkod_no.Text = "8690000010010"
        Assert.Equal({"Okutulan Raf Yeri ile Stok kartındaki Raf Yeri aynı değil"}, Kutular(Sub() Tus(ekran.txtbarkod_no, Keys.Enter)))
        Assert.Equal({"1001", "FREN BALATASI ÖN", "A-01", "24"}, {ekran.txtbarkod_no.Text, ekran.txtstok_Adi.Text, ekran.txtraf_yeri.Text, ekran.txtstokadet.Text})
        ekran.txtmiktar.Text = "3"
        ' Enter saves 3 and clears the barcode box. The button then adds 2, and the single-row
        ' query reads 5, so both went into one SS row.
        Tus(ekran.txtmiktar, Keys.Enter)
        Assert.Equal("", ekran.txtbarkod_no.Text)
        ekran.txtbarkod_no.Text = "1001"
        ekran.txtmiktar.Text = "2"
        ekran.btnkaydet.PerformClick()
        Assert.Equal(5L, Sunucuda("SELECT MIKTAR FROM ISLEMLER WHERE TIP = 'SS' AND STOK_KOD = @p0 AND CIHAZ_NO = @p1", "1001", "31"))

        ekran.txtbarkod_no.Text = "1001"
        ekran.txtmiktar.Text = "6"
        ' Button2 lowers the count. It refuses 6 because that is more than the 5 counted, then
        ' accepts 4, which leaves 1.
        Assert.Equal({"Sayılan stoktan büyük miktar girdiniz."}, Kutular(AddressOf ekran.Button2.PerformClick))
        ekran.txtmiktar.Text = "4"
        ekran.Button2.PerformClick()
        Assert.Equal("1", ekran.txtstokadet.Text)
    End Sub

    <Fact>
    Public Sub Counted_stocks_list_this_devices_counts_with_their_number_and_total()
        AnaEkran("41")
        Dim stok As New mysinif.Stok
        For Each sayim As String() In {New String() {"1002", "4"}, New String() {"2001", "3"}}
            ' Two counts for device 41, 4 and 3, so Form4 must show 2 stocks and a total of 7.
            stok.barkodkaydet(New TextBox With {.Text = sayim(0)}, New TextBox With {.Text = sayim(1)}, New TextBox)
        Next
        Dim ekran As New Form4
        ekran.Show()
        Assert.Equal({"Sayılan Stok :2", "Toplam Miktar :7"}, {ekran.lblstok.Text, ekran.lbltoplam.Text})
        Assert.Equal({"1002", "2001"}, Kodlar(ekran.DataGrid1.DataSource))
    End Sub

    <Fact>
    Public Sub Counting_rules_shelf_clause_insert_or_update_and_an_unknown_part()
        AnaEkran("32")
        Dim stok As New mysinif.Stok
        Dim raf As New TextBox
        ' Say writes the shelf into the shared box and then saves a count of code 1003 with the
        ' given quantity.
        Dim Say = Sub(miktar As String, rafYeri As String)
                      raf.Text = rafYeri
                      stok.barkodkaydet(New TextBox With {.Text = "1003"}, New TextBox With {.Text = miktar}, raf)
                  End Sub
        ' Returns the device's SS total for 1003 and its shelf as one string, such as "1 B-01".
        Dim Sayim = Function() Sunucuda("SELECT SUM(MIKTAR) || ' ' || MAX(RAF_YERI) FROM ISLEMLER WHERE TIP = 'SS' AND STOK_KOD = '1003' AND CIHAZ_NO = @p0", "32")
        ' An empty quantity counts as 1, and the shelf B-01 is stored.
        Say("", "B-01")
        Assert.Equal("1 B-01", Sayim())
        ' An empty shelf box keeps the stored B-01 while adding 1 more.
        Say("", "")
        Assert.Equal("2 B-01", Sayim())
        ' The not-found text is not stored as a shelf, though its quantity of 4 is still added: 2
        ' + 4 = 6.
        Say("4", "Bulunamadı..")
        Assert.Equal("6 B-01", Sayim())
        ' A real shelf replaces the stored one.
        Say("1", "Z-09")
        Assert.Equal("7 Z-09", Sayim())
        stok.islemlerRemote(New TextBox With {.Text = "D1"}, New TextBox With {.Text = "1003"}, New TextBox With {.Text = "2"}, "SS")
        Say("5", "")
        ' The empty shelf box again leaves Z-09 in place.
        Assert.Equal("9 Z-09", Sayim())

        Dim ekran As New Form3
        ekran.Show()
        ekran.cbRafUyar.Checked = True
        ekran.txtrafyerioku.Text = "A-01"
        ekran.txtbarkod_no.Text = "0000"
        ' For an unknown code the shelf warning raises no box even though A-01 was scanned. The
        ' fields show the not-found text and 0.
        Assert.Empty(Kutular(Sub() Tus(ekran.txtbarkod_no, Keys.Enter)))
        Assert.Equal({"Bulunamadı..", "Bulunamadı..", "0"}, {ekran.txtstok_Adi.Text, ekran.txtraf_yeri.Text, ekran.txtstokadet.Text})
    End Sub

    <Fact>
    Public Sub Row_numbers_count_per_device()
        ' Each call builds a new folder for the given device and then saves one count of code
        ' 1010.
        Dim Kaydet = Sub(cihaz As String)
                         AnaEkran(cihaz)
                         Call New mysinif.Stok().barkodkaydet(New TextBox With {.Text = "1010"}, New TextBox With {.Text = "1"}, New TextBox)
                     End Sub
        Kaydet("9")
        Kaydet("91")
        ' Row numbers run per device: device 91's first line gets 1, while device 9's new line
        ' gets 3.
        Assert.Equal(3L, Sunucuda("SELECT SIRA_NO FROM ISLEMLER WHERE STOK_KOD = '1010' AND CIHAZ_NO = @p0", "9"))
        Assert.Equal(1L, Sunucuda("SELECT SIRA_NO FROM ISLEMLER WHERE STOK_KOD = '1010' AND CIHAZ_NO = @p0", "91"))
    End Sub
End Class
