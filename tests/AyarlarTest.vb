Imports BarkodCE

Public Class AyarlarTest
    Inherits Ortam

    <Fact>
    Public Sub Start_loads_the_three_settings_or_asks_for_them_when_all_are_missing()
        Dim ekran As Form1 = AnaEkran("7")
        Assert.Equal({Adres, "SUBE", "7"}, {ekran.txtip.Text, ekran.txtdatabase.Text, ekran.txtcihazno.Text})
        Assert.Equal({Adres, "SUBE", "7"}, {cihaznogoster.serverip, cihaznogoster.databasename, cihaznogoster.cihazno})
        Assert.False(ekran.ip_panel.Visible)

        BosKlasor()
        Dim bos As New Form1
        Assert.Equal({"Cihaz No ,IP Adresini ve Database Adını Giriniz."}, Kutular(AddressOf bos.Show))
        Assert.True(bos.ip_panel.Visible)

        ' A mistyped merkez.txt: its error is shown. The fixed address, replaced by the first load of
        ' the run, is put back for this load to replace.
        File.WriteAllText(BosKlasor() & "merkez.txt", "127.0.0.1;1" & vbLf)
        cihaznogoster.connMerkez.ConnectionString = Replace(cihaznogoster.connMerkez.ConnectionString, Adres, "203.0.113.10,9422")
        Dim hatali As New Form1
        Assert.StartsWith("Keyword not supported", Assert.Single(Kutular(AddressOf hatali.Show)))
    End Sub

    <Fact>
    Public Sub Settings_panel_saves_all_three_fields_and_refuses_an_empty_one()
        Dim klasor As String = BosKlasor()
        Dim ekran As New Form1
        Kutular(AddressOf ekran.Show)
        ekran.txtip.Text = "127.0.0.1,1500"
        ekran.txtdatabase.Text = "SUBE2"
        ekran.txtcihazno.Text = ""
        Assert.Equal({"Cihaz No , IP Adresini ve Database Adını Giriniz."}, Kutular(AddressOf ekran.Button1.PerformClick))
        Assert.Empty(Directory.GetFiles(klasor))

        ekran.txtcihazno.Text = "12"
        Assert.Equal({"Ayarlar Kaydedildi."}, Kutular(AddressOf ekran.Button1.PerformClick))
        Assert.Equal({"127.0.0.1,1500", "SUBE2", "12"}, {cihaznogoster.serverip, cihaznogoster.databasename, cihaznogoster.cihazno})
        Assert.Equal("Provider=SqlOleDb;data source=127.0.0.1,1500;database=SUBE2;uid=IXSATOR;", ekran.rcstring)
        ekran.Button2.PerformClick()
        Assert.False(ekran.ip_panel.Visible)

        Dim yeniden As New Form1
        yeniden.Show()
        Assert.Equal({"127.0.0.1,1500", "SUBE2", "12"}, {yeniden.txtip.Text, yeniden.txtdatabase.Text, yeniden.txtcihazno.Text})
    End Sub

    <Fact>
    Public Sub Connection_test_shows_a_STOK_row_and_its_close_hides_the_grid()
        Dim ekran As Form1 = AnaEkran()
        Assert.Equal({"Uzak makineye erişim sağlandı!", "Merkez makineye erişim sağlandı!"}, Kutular(AddressOf ekran.MenuItem4.PerformClick))
        Assert.True(ekran.DataGrid1.Visible)
        Dim tablo As DataTable = ekran.DataGrid1.DataSource
        Assert.Equal({1L, "1001", "FREN BALATASI ÖN"}, tablo.Rows.Cast(Of DataRow)().Single().ItemArray.Select(Function(d) If(TypeOf d Is Integer, CLng(d), d)))
        ekran.MenuItem17.PerformClick()
        Assert.False(ekran.DataGrid1.Visible)
    End Sub

    <Fact>
    Public Sub Digit_keys_on_the_main_buttons_open_screens_but_not_from_the_settings_panel()
        Dim ekran As Form1 = AnaEkran()
        Tus(ekran.Button4, Keys.D1)
        Assert.NotNull(Acik(Of Form5)())
        ekran.MenuItem7.PerformClick()
        Tus(ekran.txtcihazno, Keys.D3)
        Assert.Null(Acik(Of Frm_BankaSatis)())
        Tus(ekran.Button5, Keys.D3)
        Assert.NotNull(Acik(Of Frm_BankaSatis)())
    End Sub

    <Fact>
    Public Sub Exit_button_closes_the_main_screen()
        Dim ekran As Form1 = AnaEkran()
        ekran.Button6.PerformClick()
        Assert.True(ekran.IsDisposed)
    End Sub
End Class
