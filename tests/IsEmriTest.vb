Imports BarkodCE

''' <summary>
''' Each test makes a fresh handheld folder through AnaEkran and drives the work-order screens with
''' simulated keys and clicks. It then checks grid rows, labels and the texts of any message boxes.
''' </summary>
Public Class IsEmriTest
    Inherits Ortam

    ''' <summary>
    ''' Reads the grid's bound DataTable and joins each row's cells with single spaces. A row with
    ''' code 1003, quantities 1 and 1, its name and row number 1 therefore compares as "1003 1 1
    ''' HAVA FİLTRESİ 1".
    ''' </summary>
    Private Shared Function Satirlar(ByVal tablo As DataGrid) As String()
        Return CType(tablo.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) String.Join(" ", r.ItemArray)).ToArray()
    End Function

    <Fact>
    Public Sub Work_order_shows_its_lines_adds_a_part_and_deletes_a_line()
        AnaEkran()
        Dim ekran As New Frm_Isemri
        ekran.Show()
        ekran.txtbelge_no.Text = "IE1002"
        ' Enter on the document box loads that order's lines into the grid.
        Tus(ekran.txtbelge_no, Keys.Enter)
        Assert.Equal({"1003 1 1 HAVA FİLTRESİ 1"}, Satirlar(ekran.DataGrid1))
        ' Scanning a barcode replaces the box text with the stock code and fills in the name and
        ' shelf, so 8690000020019 becomes 2001.
        ekran.txtbarkod_no.Text = "8690000020019"
        Tus(ekran.txtbarkod_no, Keys.Enter)
        Assert.Equal({"2001", "SİLECEK SÜPÜRGESİ", "C-03"}, {ekran.txtbarkod_no.Text, ekran.txtstok_Adi.Text, ekran.txtraf_yeri.Text})
        ' Kutular returns the texts of the message boxes the action raised, so an empty list means
        ' the part was added without any prompt.
        Assert.Empty(Kutular(AddressOf ekran.Button2.PerformClick))
        ' The added part becomes row 2, with 1 and 0 in its two quantity columns.
        Assert.Equal({"1003 1 1 HAVA FİLTRESİ 1", "2001 1 0 SİLECEK SÜPÜRGESİ 2"}, Satirlar(ekran.DataGrid1))

        ' Row index 1 is zero-based. Clicking the grid after selecting it shows "row number:stock
        ' code" in Label6, here "2:2001", before Button3 deletes that line.
        ekran.DataGrid1.CurrentRowIndex = 1
        Tikla(ekran.DataGrid1)
        Assert.Equal("2:2001", ekran.Label6.Text)
        Assert.Empty(Kutular(AddressOf ekran.Button3.PerformClick))
        Assert.Equal({"1003 1 1 HAVA FİLTRESİ 1"}, Satirlar(ekran.DataGrid1))

        ' The number is changed without pressing Enter, so the grid still shows IE1002. Button2
        ' must report the unknown order rather than add to it.
        ekran.txtbelge_no.Text = "IE9999"
        Assert.Equal({"İş emri bulunamadı: IE9999"}, Kutular(AddressOf ekran.Button2.PerformClick))
    End Sub

    <Fact>
    Public Sub Work_order_mistakes_get_the_codes_answer_and_a_known_order_loads_after_an_unknown_one()
        AnaEkran()
        Dim ekran As New Frm_Isemri
        ekran.Show()
        ' Clicking an empty grid and then Button3 must answer with the not-found message instead
        ' of failing.
        Tikla(ekran.DataGrid1)
        Assert.Equal({"İş Emri/Kalem mevcut değil"}, Kutular(AddressOf ekran.Button3.PerformClick))
        ekran.txtbelge_no.Text = "IE9999"
        Tus(ekran.txtbelge_no, Keys.Enter)
        ' DoEvents runs the messages queued by the Enter before the row count is read. An unknown
        ' order must leave no visible rows.
        Application.DoEvents()
        Assert.Equal(0, ekran.DataGrid1.VisibleRowCount)
        ekran.DataGrid1.Focus()
        Tikla(ekran.DataGrid1)
        Assert.Equal({"İş Emri/Kalem mevcut değil"}, Kutular(AddressOf ekran.Button3.PerformClick))
        ' Focus returns to the document box and messages are pumped, as on a device. A known order
        ' must then load with no boxes, which shows the earlier miss left nothing stuck.
        ekran.txtbelge_no.Focus()
        Application.DoEvents()
        ekran.txtbelge_no.Text = "IE1001"
        Assert.Empty(Kutular(Sub() Tus(ekran.txtbelge_no, Keys.Enter)))
        Assert.Equal({"1001 2 2 FREN BALATASI ÖN 1", "1002 1 0 YAĞ FİLTRESİ 2"}, Satirlar(ekran.DataGrid1))
        ekran.DataGrid1.CurrentRowIndex = 1
        Tikla(ekran.DataGrid1)
        Assert.Equal("2:1002", ekran.Label6.Text)
    End Sub

    <Fact>
    Public Sub Work_order_list_opens_nothing_when_the_search_finds_nothing()
        AnaEkran()
        Dim ekran As New Form5
        ekran.Show()
        ' "IEX" matches no order, so neither button may raise a box or open Frm_Isemri.
        ekran.txtisemrinoara.Text = "IEX"
        Tus(ekran.txtisemrinoara, Keys.Enter)
        Assert.Empty(Kutular(AddressOf ekran.btndetay.PerformClick))
        Assert.Empty(Kutular(AddressOf ekran.btnyeni.PerformClick))
        Assert.Null(Acik(Of Frm_Isemri)())
    End Sub

    <Fact>
    Public Sub Work_order_list_searches_on_Enter_and_opens_the_detail()
        AnaEkran()
        Dim ekran As New Form5
        ekran.Show()
        ekran.txtisemrinoara.Text = "IE1"
        Tus(ekran.txtisemrinoara, Keys.Enter)
        ' The prefix "IE1" lists both orders, and each row reads number, plate, model.
        Assert.Equal({"IE1001 34 ABC 123 TOURISMO", "IE1002 06 DEF 45 TRAVEGO"}, Satirlar(ekran.DataGrid1))
        ' btndetay opens Frm_Isemri for the current row (row 0) and sets cihaznogoster.plakano to
        ' that row's plate.
        ekran.btndetay.PerformClick()
        Dim detay As Frm_Isemri = Acik(Of Frm_Isemri)()
        Assert.Equal({"IE1001", "34 ABC 123"}, {detay.txtbelge_no.Text, cihaznogoster.plakano})
        Assert.Equal({"1001 2 2 FREN BALATASI ÖN 1", "1002 1 0 YAĞ FİLTRESİ 2"}, Satirlar(detay.DataGrid1))
        detay.Close()
        ' With row 1 selected, btnyeni opens the order IE1002, so it reads the selected row as
        ' well.
        ekran.DataGrid1.CurrentRowIndex = 1
        ekran.btnyeni.PerformClick()
        Assert.Equal("IE1002", Acik(Of Frm_Isemri)().txtbelge_no.Text)
    End Sub

    <Fact>
    Public Sub Work_order_search_matches_each_box_as_a_prefix_and_never_a_NULL()
        AnaEkran()
        Dim ekran As New Form5
        ekran.Show()
        ' Pressing Enter with every search box empty filters nothing and lists all orders.
        Tus(ekran.txtplakanoara, Keys.Enter)
        Assert.Equal({"IE1001 34 ABC 123 TOURISMO", "IE1002 06 DEF 45 TRAVEGO"}, Satirlar(ekran.DataGrid1))
        ' Filled boxes must all match as prefixes at once. Plate "06" together with model "TRA"
        ' leaves only IE1002.
        ekran.txtplakanoara.Text = "06"
        ekran.txtmodelnoara.Text = "TRA"
        Tus(ekran.txtmodelnoara, Keys.Enter)
        Assert.Equal({"IE1002 06 DEF 45 TRAVEGO"}, Satirlar(ekran.DataGrid1))
    End Sub
End Class
