' Stock counting, stock lookup and work-order part operations for a handheld form that work
' directly against SQL Server. Most writes go to ISLEMLER rows, keyed by type (TIP), document
' (BELGE_NO), stock code and cihaznogoster.cihazno. Lookups fill the shared dt1 table or the
' shared ds1 data set and bind them to grids the caller passes in. Nearly every method opens
' connRemote (or cihaznogoster.connMerkez) itself and closes it before returning or in its Catch.
' siranoalRemote is the exception: it expects the connection to be open already. Failures are
' routed through ShowErrors, except where a method shows the message itself or swallows it.
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Windows.Forms.DataGrid
Imports System.Text

Namespace mysinif
Public Class Stok
    ''' <summary>
    ''' The connection string is built from the cihaznogoster values when a Stok is constructed.
    ''' Changing those values afterwards does not affect an existing instance; a new Stok is needed
    ''' to pick them up.
    ''' </summary>
    Dim connRemote As New System.Data.SqlClient.SqlConnection("Persist Security Info=False;Integrated Security=False;Server=" & cihaznogoster.serverip & ";initial catalog=" & cihaznogoster.databasename & ";user id=" & cihaznogoster.username & ";password=" & cihaznogoster.password & ";")

    Dim cmd As SqlCeCommand
    Dim adp As SqlCeDataAdapter
    Dim cmdRemote As SqlClient.SqlCommand
    Dim adpRemote As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Shared by stokgosterRemote, MerkezStokSorgula and temsaalisgoster, each of which clears and
    ''' refills it. A grid bound to it by one of them therefore shows whatever a later call loads.
    ''' </summary>
    Dim dt1 As New DataTable
    ''' <summary>
    ''' Holds the tables tblisemridetay, tblarananstok and tblsayim. ds1.Clear() empties the rows of
    ''' every one of them, so a search also empties a grid bound to another table.
    ''' </summary>
    Dim ds1 As New DataSet
    Public ds2 As New DataSet
    ''' <summary>
    ''' Reassigned on each datagridkonumlan call to the default view of the grid's current table.
    ''' </summary>
    Dim dv As New DataView

    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents DataGrid2 As System.Windows.Forms.DataGrid

    ''' <summary>
    ''' Returns the next SIRA_NO for this device: one more than the highest in ISLEMLER, or 1 when
    ''' the device has no rows yet, because MAX gives NULL and COALESCE turns that into 1. For
    ''' example, a highest value of 7 gives 8. It does not open connRemote, so barkodkaydet and
    ''' islemlerRemote open it before calling.
    ''' </summary>
    Public Function siranoalRemote()
        cmdRemote = New SqlClient.SqlCommand("Select COALESCE(MAX(SIRA_NO)+1,1) FROM ISLEMLER where  CIHAZ_NO=@CIHAZ_NO", connRemote)
        cmdRemote.Parameters.AddWithValue("@CIHAZ_NO", cihaznogoster.cihazno & "")

        Return cmdRemote.ExecuteScalar
    End Function

    ''' <summary>
    ''' Looks up a barcode through SP_GET_STOK_MOBILE and shows the result rows in the grid and the
    ''' row count in the label. An empty barcode only closes the connection and leaves the grid and
    ''' label untouched.
    ''' </summary>
    Public Sub stokgosterRemote(ByVal datagrid1 As DataGrid, ByVal lblstok As Label, ByVal txtbarkodara As TextBox)
        Try
            If txtbarkodara.Text = "" Then
            Else
                ' Closing first lets Open run whatever state a previous call left the connection
                ' in, since opening a SqlConnection that is already open throws.
                connRemote.Close()
                connRemote.Open()
                dt1.Clear()
                lblstok.Text = "Bulunan Stok :"
                adpRemote = New System.Data.SqlClient.SqlDataAdapter("EXEC SP_GET_STOK_MOBILE @STOK_KOD", connRemote)
                adpRemote.SelectCommand.Parameters.AddWithValue("@STOK_KOD", txtbarkodara.Text)
                adpRemote.Fill(dt1)
                datagrid1.DataSource = dt1
                ' The count is appended to the prefix set above, so three rows give "Bulunan Stok
                ' :3".
                lblstok.Text &= dt1.Rows.Count
                If dt1.Rows.Count > 0 Then
                End If
            End If
            connRemote.Close()
        Catch ex As Exception
            connRemote.Close()
            ShowErrors(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a part to a work order through SP_INS_ISEMRI_PARCA and returns the first column of the
    ''' procedure's first row as text. If any input fails the check (empty order or code, quantity 0
    ''' or below), or the call throws, the function returns Nothing.
    ''' </summary>
    Public Function isemriypekle(Isemri As String, StokKod As String, Miktar As Integer) As String
        Try
            ' All three conditions must hold; otherwise nothing is sent to the server.
            If StokKod <> "" And Isemri <> "" And Miktar > 0 Then
                connRemote.Close()
                connRemote.Open()
                cmdRemote = New SqlClient.SqlCommand("EXEC SP_INS_ISEMRI_PARCA @ISEMRI , @STOK_KOD , @MIKTAR ", connRemote)
                cmdRemote.Parameters.Add("@ISEMRI", SqlDbType.Char)
                cmdRemote.Parameters.Add("@STOK_KOD", SqlDbType.Char)
                cmdRemote.Parameters.Add("@MIKTAR", SqlDbType.Int)
                cmdRemote.Parameters("@ISEMRI").Value = Isemri
                cmdRemote.Parameters("@STOK_KOD").Value = StokKod
                cmdRemote.Parameters("@MIKTAR").Value = Miktar

                Dim dr As SqlClient.SqlDataReader = cmdRemote.ExecuteReader
                ' Only the first row is read; its first column becomes the return value.
                dr.Read()
                isemriypekle = dr(0).ToString & ""
            End If
            connRemote.Close()
        Catch ex As Exception
            connRemote.Close()
            ShowErrors(ex)
        End Try
        Return isemriypekle

    End Function

    ''' <summary>
    ''' Removes a work-order part through SP_DEL_ISEMRI_PARCA, selected by order, code and SIRANO.
    ''' It returns the procedure's first value as text, or Nothing when the inputs fail the check or
    ''' the call throws.
    ''' </summary>
    Public Function isemriypsil(Isemri As String, StokKod As String, SiraNo As Integer) As String
        Try
            If StokKod <> "" And Isemri <> "" And SiraNo > 0 Then
                connRemote.Close()
                connRemote.Open()
                cmdRemote = New SqlClient.SqlCommand("EXEC SP_DEL_ISEMRI_PARCA @ISEMRI , @STOK_KOD , @SIRANO ", connRemote)
                cmdRemote.Parameters.Add("@ISEMRI", SqlDbType.Char)
                cmdRemote.Parameters.Add("@STOK_KOD", SqlDbType.Char)
                cmdRemote.Parameters.Add("@SIRANO", SqlDbType.Int)
                cmdRemote.Parameters("@ISEMRI").Value = Isemri
                cmdRemote.Parameters("@STOK_KOD").Value = StokKod
                cmdRemote.Parameters("@SIRANO").Value = SiraNo

                Dim dr As SqlClient.SqlDataReader = cmdRemote.ExecuteReader
                dr.Read()
                isemriypsil = dr(0).ToString & ""
            End If
            connRemote.Close()
        Catch ex As Exception
            connRemote.Close()
            ShowErrors(ex)
        End Try
        Return isemriypsil
    End Function

    ''' <summary>
    ''' Queries stock quantities on cihaznogoster.connMerkez in three steps on one open connection:
    ''' SP_STOKMIK_REQTEMP, then SP_STOKMIK_REQ_WAIT, then SP_GET_STOKMIK, whose rows fill dt1 and
    ''' are bound to the grid. The later procedures take no request key of their own beyond the code
    ''' and organisation, so the order of the three calls is kept.
    ''' </summary>
    Public Sub MerkezStokSorgula(ByVal datagrid1 As DataGrid, ByVal Organizasyon As String, ByVal StokKod As String)
        ' Holds the label of the step being run, so a failure can be traced to a step.
        Dim adim As String
        Try
            adim = "Set Org."
            ' An empty organisation falls back to "OM"; that value is passed both as @ORG_KOD to
            ' the first procedure and as @ORG_TIP to the last.
            If Organizasyon = "" Then
                Organizasyon = "OM"
            End If
            ' With an empty code no procedure runs and the grid keeps its old source.
            If StokKod <> "" Then
                adim = "Conn close"
                cihaznogoster.connMerkez.Close()
                cihaznogoster.connMerkez.Open()

                adim = "Conn open"
                cmdRemote = New SqlClient.SqlCommand("EXEC SP_STOKMIK_REQTEMP @STOK_KOD , @BAYI_KOD ,  'Y' , @ORG_KOD", cihaznogoster.connMerkez)

                cmdRemote.Parameters.Clear()
                cmdRemote.Parameters.Add("@STOK_KOD", SqlDbType.Char)
                cmdRemote.Parameters.Add("@BAYI_KOD", SqlDbType.Char)
                cmdRemote.Parameters.Add("@ORG_KOD", SqlDbType.Char)
                cmdRemote.Parameters("@STOK_KOD").Value = StokKod
                ' BAYI_KOD is always sent as this fixed value, as is the literal 'Y' argument in
                ' the command text.
                cmdRemote.Parameters("@BAYI_KOD").Value = "0000000000"
                cmdRemote.Parameters("@ORG_KOD").Value = Organizasyon

                cmdRemote.ExecuteNonQuery()

                adim = "Stok Sorgula Hazırla"
                cmdRemote = New SqlClient.SqlCommand("EXEC SP_STOKMIK_REQ_WAIT", cihaznogoster.connMerkez)
                cmdRemote.Parameters.Clear()
                cmdRemote.ExecuteNonQuery()

                adim = "Stok Sorgula Bekle"
                dt1.Clear()
                ' The second argument is the fixed literal 'ZZ'; only the code and organisation
                ' vary.
                adpRemote = New SqlClient.SqlDataAdapter("EXEC SP_GET_STOKMIK @STOK_KOD , 'ZZ' , @ORG_TIP ", cihaznogoster.connMerkez)
                adpRemote.SelectCommand.Parameters.Clear()
                adpRemote.SelectCommand.Parameters.Add("@STOK_KOD", SqlDbType.Char)
                adpRemote.SelectCommand.Parameters.Add("@ORG_TIP", SqlDbType.Char)
                adpRemote.SelectCommand.Parameters("@STOK_KOD").Value = StokKod
                adpRemote.SelectCommand.Parameters("@ORG_TIP").Value = Organizasyon
                adpRemote.Fill(dt1)

                adim = "Stok Sorgula Cevap"
                datagrid1.DataSource = dt1

            End If
            cihaznogoster.connMerkez.Close()
        Catch ex As Exception
            cihaznogoster.connMerkez.Close()
            ShowErrors(ex)
            ' adim is set before anything can throw, so after the error details the label last set
            ' before the failure is shown as well.
            If adim <> "" Then
                MessageBox.Show(adim)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads the lines of one work order from ISEAYRIN into ds1's tblisemridetay and binds that
    ''' table to the grid. The columns are renamed ISTENEN, VERILEN and ADI for display.
    ''' </summary>
    Public Sub isemridetaygosterRemote(ByVal datagrid1 As DataGrid, ByVal isemri As String)
        Try
            If connRemote.State = ConnectionState.Closed Then connRemote.Open()
            ' Mono's read-only DataGrid does not follow rows cleared and added under it, and fails
            ' on a click when it is empty and its table takes new rows: it lets go of the table
            ' while it is refilled, and the table takes no new rows through it.
            datagrid1.DataSource = Nothing
            ds1.Clear()
            adpRemote = New SqlClient.SqlDataAdapter("SELECT STOK_KOD_NO, STOK_MIKTAR ISTENEN, VERILEN_MIKTAR AS VERILEN, YEDEK_P_ADI ADI, SIRANO " + _
                                                   "FROM ISEAYRIN " _
                                                   & "WHERE ISEMRI_NO =@ISEMRI_NO", connRemote)
            adpRemote.SelectCommand.Parameters.AddWithValue("@ISEMRI_NO", isemri & "")
            ' Because ds1.Clear() ran first, the table holds only this order's lines, and the
            ' other ds1 tables are empty as well.
            adpRemote.Fill(ds1, "tblisemridetay")
            connRemote.Close()
            ds1.Tables("tblisemridetay").DefaultView.AllowNew = False
            datagrid1.DataSource = ds1.Tables("tblisemridetay")

        Catch ex As Exception
            ' Errors are shown as a plain message here, not through ShowErrors.
            MsgBox(ex.Message)
            connRemote.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Searches work orders by prefix: each text box's text is matched with LIKE text + '%' against
    ''' its own column. An empty box matches any non-NULL value in its column, so "34" in the plate
    ''' box with the other boxes empty lists every order whose plate starts with 34.
    ''' </summary>
    Public Sub isemriaraRemote(ByVal txtisemrinoara As TextBox, ByVal txtplakanoara As TextBox, ByVal txtmodelnoara As TextBox, ByVal datagrid1 As DataGrid)

        Try
            If connRemote.State = ConnectionState.Closed Then connRemote.Open()
            ' Mono's read-only DataGrid does not follow rows cleared and added under it, and fails
            ' on a click when it is empty and its table takes new rows: it lets go of the table
            ' while it is refilled, and the table takes no new rows through it.
            datagrid1.DataSource = Nothing
            ds1.Clear()

            adpRemote = New SqlClient.SqlDataAdapter("SELECT DISTINCT IS_EMRI_NO ,PLAKA_NO, ARAC_TIP FROM ISEMRI where IS_EMRI_NO like @IS_EMRI_NO + '%' AND ARAC_TIP like @ARAC_TIP + '%'  AND PLAKA_NO like @PLAKA_NO + '%' order by IS_EMRI_NO ", connRemote)
            adpRemote.SelectCommand.Parameters.AddWithValue("@IS_EMRI_NO", txtisemrinoara.Text)
            adpRemote.SelectCommand.Parameters.AddWithValue("@ARAC_TIP", txtmodelnoara.Text)
            adpRemote.SelectCommand.Parameters.AddWithValue("@PLAKA_NO", txtplakanoara.Text)
            ' DISTINCT and the ORDER BY give one row per order number, plate and vehicle type,
            ' sorted by order number.
            adpRemote.Fill(ds1, "tblarananstok")
            connRemote.Close()
            ds1.Tables("tblarananstok").DefaultView.AllowNew = False
            datagrid1.DataSource = ds1.Tables("tblarananstok")

        Catch ex As Exception
            ' An exception here only closes the connection; no message is shown and the grid stays
            ' unbound after being cleared above.
            connRemote.Close()
        End Try
    End Sub

    Public Sub datagridkonumlan(ByVal textbox1 As TextBox, ByVal datagrid1 As DataGrid)
        ' Find returns the row index in the view's sort order, or -1, in which case only the
        ' selection is cleared. The index selects the grid row directly, so the view is the
        ' grid's own table view, sorted on its first column (the code).
        dv = CType(datagrid1.DataSource, DataTable).DefaultView
        ' The sort is set on every call because the grid may have been rebound to a different
        ' table since the last call.
        dv.Sort = dv.Table.Columns(0).ColumnName
        Dim index As Integer = dv.Find(textbox1.Text)
        If index < 0 Then
            datagrid1.UnSelect(datagrid1.CurrentRowIndex)
        Else
            datagrid1.UnSelect(datagrid1.CurrentRowIndex)
            datagrid1.CurrentRowIndex = index
            datagrid1.Select(index)
        End If
    End Sub

    ''' <summary>
    ''' Sets MIKTAR to 0 on the ISLEMLER rows that match the code, document, type and this device,
    ''' after asking the user first.
    ''' </summary>
    Public Sub islemsifirlaRemote(ByVal barkodno As String, ByVal TIP As String, ByVal belge_no As String)
        Dim secenek As String
        Try
            ' Any answer but Yes leaves the data unchanged.
            secenek = MsgBox("Miktar Sıfırlansın mı?", MsgBoxStyle.YesNo, "Stok Miktar Sıfırla")
            If secenek = vbYes Then
                If connRemote.State = ConnectionState.Closed Then connRemote.Open()
                ' The row is kept with quantity 0, not deleted.
                cmdRemote = New SqlClient.SqlCommand("UPDATE ISLEMLER SET MIKTAR='0' where STOK_KOD=@STOK_KOD and BELGE_NO=@BELGE_NO and TIP=@TIP and CIHAZ_NO=@CIHAZ_NO ", connRemote)
                cmdRemote.Parameters.AddWithValue("@STOK_KOD", barkodno & "")
                cmdRemote.Parameters.AddWithValue("@BELGE_NO", belge_no & "")
                cmdRemote.Parameters.AddWithValue("@TIP", TIP & "")
                cmdRemote.Parameters.AddWithValue("@CIHAZ_NO", cihaznogoster.cihazno & "")
                cmdRemote.ExecuteNonQuery()
                connRemote.Close()
            End If
        Catch ex As Exception
            ShowErrors(ex)
            connRemote.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Records one count scan (TIP 'SS') for a barcode on this device. If a row exists, it adds 1
    ''' (or the quantity typed) to MIKTAR; if none exists, it inserts a row with a new SIRA_NO. The
    ''' shelf location is written when one is given.
    ''' </summary>
    Public Sub barkodkaydet(ByVal txtbarkod_no As TextBox, ByVal txtmiktar As TextBox, ByVal txtraf_Yeri As TextBox)
        Dim rafyeriekle As String = ""
        ' This is the text temsaalisgoster puts in the shelf box when the stock is not found;
        ' clearing it keeps that text out of RAF_YERI.
        If txtraf_Yeri.Text = "Bulunamadı.." Then
            txtraf_Yeri.Text = Nothing
        End If
        If Not txtbarkod_no.Text = "" Then
            Try
                cmdRemote = New SqlClient.SqlCommand("Select Count(STOK_KOD) from ISLEMLER where STOK_KOD=@STOK_KOD and TIP='SS' and CIHAZ_NO=@CIHAZ_NO  ", connRemote)
                cmdRemote.Parameters.AddWithValue("@STOK_KOD", txtbarkod_no.Text)
                cmdRemote.Parameters.AddWithValue("@CIHAZ_NO", cihaznogoster.cihazno & "")
                If connRemote.State = ConnectionState.Closed Then connRemote.Open()
                Dim satirsayisi As String
                ' The count of 'SS' rows for this code and device decides the path below. A count
                ' other than 0 or 1 writes nothing.
                satirsayisi = cmdRemote.ExecuteScalar

                ' The RAF_YERI assignment is added to the UPDATEs only for a non-empty shelf. The
                ' @RAF_YERI parameter is added either way but is used only when the clause is
                ' present.
                If txtraf_Yeri.Text <> "" Then
                    rafyeriekle = " , RAF_YERI=@RAF_YERI"
                End If
                If satirsayisi = 1 Then
                    If txtmiktar.Text = "" Then
                        cmdRemote = New SqlClient.SqlCommand("UPDATE ISLEMLER SET MIKTAR=MIKTAR+1" & rafyeriekle & " where STOK_KOD=@STOK_KOD and TIP='SS' and CIHAZ_NO=@CIHAZ_NO", connRemote)
                        cmdRemote.Parameters.AddWithValue("@RAF_YERI", txtraf_Yeri.Text)
                        cmdRemote.Parameters.AddWithValue("@STOK_KOD", txtbarkod_no.Text)
                        cmdRemote.Parameters.AddWithValue("@CIHAZ_NO", cihaznogoster.cihazno & "")
                        cmdRemote.ExecuteNonQuery()

                    ElseIf txtmiktar.Text <> "" Then
                        ' For example, an existing MIKTAR of 4 with "5" typed and shelf "A3"
                        ' becomes 9 with RAF_YERI A3.
                        cmdRemote = New SqlClient.SqlCommand("UPDATE ISLEMLER SET MIKTAR=MIKTAR + @MIKTAR" & rafyeriekle & " where STOK_KOD=@STOK_KOD and TIP='SS' and CIHAZ_NO=@CIHAZ_NO ", connRemote)
                        cmdRemote.Parameters.AddWithValue("@MIKTAR", txtmiktar.Text)
                        cmdRemote.Parameters.AddWithValue("@RAF_YERI", txtraf_Yeri.Text)
                        cmdRemote.Parameters.AddWithValue("@STOK_KOD", txtbarkod_no.Text)
                        cmdRemote.Parameters.AddWithValue("@CIHAZ_NO", cihaznogoster.cihazno & "")
                        cmdRemote.ExecuteNonQuery()
                    End If
                ElseIf satirsayisi = 0 Then
                    Dim SiraNo As Short
                    ' connRemote was opened above, which siranoalRemote relies on.
                    SiraNo = siranoalRemote()
                    If txtmiktar.Text = "" Then
                        cmdRemote = New SqlClient.SqlCommand
                        cmdRemote.Connection = connRemote
                        ' With no quantity typed the new row starts at MIKTAR 1, matching the +1
                        ' used for an existing row.
                        cmdRemote.CommandText = "INSERT INTO ISLEMLER (TIP,SIRA_NO,STOK_KOD,MIKTAR,CIHAZ_NO,RAF_YERI)" _
                                  & " values ('" & "SS" & "',@SIRA_NO,@STOK_KOD" _
                                  & ",'" & "1" & "',@CIHAZ_NO,@RAF_YERI)"
                        cmdRemote.Parameters.AddWithValue("@SIRA_NO", CStr(SiraNo))
                        cmdRemote.Parameters.AddWithValue("@STOK_KOD", txtbarkod_no.Text)
                        cmdRemote.Parameters.AddWithValue("@CIHAZ_NO", cihaznogoster.cihazno & "")
                        cmdRemote.Parameters.AddWithValue("@RAF_YERI", txtraf_Yeri.Text)
                        cmdRemote.ExecuteScalar()

                    ElseIf txtmiktar.Text <> "" Then
                        cmdRemote = New SqlClient.SqlCommand("INSERT INTO ISLEMLER (TIP,SIRA_NO,STOK_KOD,MIKTAR,CIHAZ_NO,RAF_YERI) values ('" & "SS" & "',@SIRA_NO,@STOK_KOD,@MIKTAR,@CIHAZ_NO,@RAF_YERI)", connRemote)
                        cmdRemote.Parameters.AddWithValue("@SIRA_NO", CStr(SiraNo))
                        cmdRemote.Parameters.AddWithValue("@STOK_KOD", txtbarkod_no.Text)
                        cmdRemote.Parameters.AddWithValue("@MIKTAR", txtmiktar.Text)
                        cmdRemote.Parameters.AddWithValue("@CIHAZ_NO", cihaznogoster.cihazno & "")
                        cmdRemote.Parameters.AddWithValue("@RAF_YERI", txtraf_Yeri.Text)
                        cmdRemote.ExecuteNonQuery()
                    End If
                End If
                If connRemote.State = ConnectionState.Open Then connRemote.Close()
            Catch ex As Exception
                ShowErrors(ex)
                connRemote.Close()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Lists this device's ISLEMLER rows of the given type, ordered by shelf, in datagrid2. It then
    ''' appends the MIKTAR total to lbltoplam and the row count to lblstok, so both labels need
    ''' their prefix text set before the call.
    ''' </summary>
    Public Sub sayilangosterRemote(ByVal lblstok As Label, ByVal lbltoplam As Label, ByVal datagrid2 As DataGrid, ByVal TIP As String)
        Try
            If connRemote.State = ConnectionState.Closed Then connRemote.Open()
            adpRemote = New SqlClient.SqlDataAdapter("SELECT STOK_KOD,MIKTAR,RAF_YERI From ISLEMLER where TIP=@TIP and CIHAZ_NO=@CIHAZ_NO ORDER BY RAF_YERI ", connRemote)
            adpRemote.SelectCommand.Parameters.AddWithValue("@TIP", TIP & "")
            adpRemote.SelectCommand.Parameters.AddWithValue("@CIHAZ_NO", cihaznogoster.cihazno & "")
            ' ds1 is not cleared here, unlike in the other ds1 methods; Fill adds to whatever
            ' tblsayim already holds.
            adpRemote.Fill(ds1, "tblsayim")

            datagrid2.DataSource = ds1.Tables("tblsayim")
            cmdRemote = New SqlClient.SqlCommand("select Sum(MIKTAR) From ISLEMLER where TIP=@TIP and CIHAZ_NO=@CIHAZ_NO ", connRemote)
            cmdRemote.Parameters.AddWithValue("@TIP", TIP & "")
            cmdRemote.Parameters.AddWithValue("@CIHAZ_NO", cihaznogoster.cihazno & "")
            ' The SUM runs on the server over the same filter as the grid, so it totals the rows,
            ' not the grid contents.
            lbltoplam.Text &= cmdRemote.ExecuteScalar
            lblstok.Text &= ds1.Tables("tblsayim").Rows.Count
            connRemote.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            connRemote.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Appends the total number of rows in STOK to the label's existing text.
    ''' </summary>
    Public Sub stokadetgosterRemote(ByVal lbltoplam As Label)
        Try
            If connRemote.State = ConnectionState.Closed Then connRemote.Open()
            cmdRemote = New SqlClient.SqlCommand("SELECT COUNT(*) ADET From STOK", connRemote)
            lbltoplam.Text &= cmdRemote.ExecuteScalar
            connRemote.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            connRemote.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the code, name, shelf and quantity boxes from the first row SP_GET_STOK_MOBILE returns
    ''' for the barcode, using 1 as the second argument. When the procedure returns no rows, Rows(0)
    ''' throws and the Catch shows the message.
    ''' </summary>
    Public Sub temsaalisgoster(ByVal txtbarkod_no As TextBox, ByVal txtstok_Adi As TextBox, ByVal txtraf_yeri As TextBox, ByVal txtalisadet As TextBox, ByVal TIP As String)
        Try
            If Not txtbarkod_no.Text = "" Then

                connRemote.Close()
                connRemote.Open()
                dt1.Clear()

                adpRemote = New SqlClient.SqlDataAdapter("EXEC SP_GET_STOK_MOBILE @STOK_KOD, 1", connRemote)
                adpRemote.SelectCommand.Parameters.AddWithValue("@STOK_KOD", txtbarkod_no.Text)
                adpRemote.Fill(dt1)
                ' A row with a NULL code counts as not found: the name and shelf get the
                ' placeholder text that barkodkaydet later clears, and the quantity is shown as
                ' "0".
                If Not dt1.Rows(0).IsNull("STOK_KOD_NO") Then
                    ' The code box is overwritten with the code from the database, which may
                    ' differ from the scanned barcode.
                    txtbarkod_no.Text = dt1.Rows(0).Item("STOK_KOD_NO") + ""
                    txtstok_Adi.Text = dt1.Rows(0).Item("STOK_ADI_TR") + ""
                    txtraf_yeri.Text = dt1.Rows(0).Item("RAF_YERI") + ""
                    txtalisadet.Text = dt1.Rows(0).Item("MIKTAR") + 0
                Else
                    txtstok_Adi.Text = "Bulunamadı.."
                    txtraf_yeri.Text = "Bulunamadı.."
                    txtalisadet.Text = "0"
                End If
            End If
            connRemote.Close()
        Catch ex As Exception
            connRemote.Close()
            ShowErrors(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Records a scan for a document: finds the ISLEMLER row for type, code, document and device,
    ''' then either inserts it or adds to its MIKTAR. Afterwards it clears the stock name, shelf,
    ''' total, barcode and quantity boxes and returns focus to the barcode box for the next scan.
    ''' </summary>
    Public Sub islemlerRemote(ByVal txtbelge_no As TextBox, ByVal txtbarkod_no As TextBox, ByVal txtmiktar As TextBox, ByVal TIP As String, ByVal txttoplamadet As TextBox, ByVal txtstokadi As TextBox, ByVal txtraf_yeri As TextBox, ByVal islemyeri As Short)
        Try
            If Not txtbarkod_no.Text = "" Then
                If connRemote.State = ConnectionState.Closed Then connRemote.Open()
                Dim siraNo As Short
                cmdRemote = New SqlClient.SqlCommand("SELECT COALESCE(STOK_KOD,'0') AS SIRA  FROM ISLEMLER WHERE TIP = @TIP AND STOK_KOD = @STOK_KOD and BELGE_NO=@BELGE_NO and CIHAZ_NO=@CIHAZ_NO", connRemote)
                cmdRemote.Parameters.AddWithValue("@TIP", TIP & "")
                cmdRemote.Parameters.AddWithValue("@STOK_KOD", txtbarkod_no.Text)
                cmdRemote.Parameters.AddWithValue("@BELGE_NO", txtbelge_no.Text)
                cmdRemote.Parameters.AddWithValue("@CIHAZ_NO", cihaznogoster.cihazno & "")
                Dim mevcutkod As String
                ' ExecuteScalar gives Nothing when no row matches. Only that case matters, since
                ' COALESCE never yields NULL for a row that exists.
                mevcutkod = cmdRemote.ExecuteScalar
                If mevcutkod Is Nothing Then
                    ' An empty quantity on a new row becomes 1, so the first scan counts one item.
                    If txtmiktar.Text = Nothing Then
                        txtmiktar.Text = 1
                    End If
                    siraNo = siranoalRemote()
                    ' TARIH is set by the server's getdate(), not the device clock.
                    cmdRemote = New SqlClient.SqlCommand("INSERT INTO ISLEMLER (SIRA_NO,TIP,BELGE_NO,STOK_KOD,MIKTAR,TARIH,CIHAZ_NO)" _
                                 & " values (@SIRA_NO,@TIP,@BELGE_NO,@STOK_KOD" _
                                 & ",@MIKTAR,getdate(),@CIHAZ_NO)", connRemote)
                    cmdRemote.Parameters.AddWithValue("@SIRA_NO", CStr(siraNo))
                    cmdRemote.Parameters.AddWithValue("@TIP", TIP & "")
                    cmdRemote.Parameters.AddWithValue("@BELGE_NO", txtbelge_no.Text)
                    cmdRemote.Parameters.AddWithValue("@STOK_KOD", txtbarkod_no.Text)
                    cmdRemote.Parameters.AddWithValue("@MIKTAR", txtmiktar.Text)
                    cmdRemote.Parameters.AddWithValue("@CIHAZ_NO", cihaznogoster.cihazno & "")
                    cmdRemote.ExecuteNonQuery()
                ElseIf Not mevcutkod Is Nothing Then
                    If txtmiktar.Text = "" Then
                        cmdRemote = New SqlClient.SqlCommand("UPDATE ISLEMLER SET MIKTAR=MIKTAR+1 where STOK_KOD=@STOK_KOD and TIP=@TIP and BELGE_NO=@BELGE_NO and CIHAZ_NO=@CIHAZ_NO", connRemote)
                        cmdRemote.Parameters.AddWithValue("@STOK_KOD", txtbarkod_no.Text)
                        cmdRemote.Parameters.AddWithValue("@TIP", TIP & "")
                        cmdRemote.Parameters.AddWithValue("@BELGE_NO", txtbelge_no.Text)
                        cmdRemote.Parameters.AddWithValue("@CIHAZ_NO", cihaznogoster.cihazno & "")
                        cmdRemote.ExecuteNonQuery()
                    ElseIf txtmiktar.Text <> "" Then
                        cmdRemote = New SqlClient.SqlCommand("UPDATE ISLEMLER SET MIKTAR=MIKTAR + @MIKTAR where STOK_KOD=@STOK_KOD and TIP=@TIP and BELGE_NO=@BELGE_NO and CIHAZ_NO=@CIHAZ_NO ", connRemote)
                        cmdRemote.Parameters.AddWithValue("@MIKTAR", txtmiktar.Text)
                        cmdRemote.Parameters.AddWithValue("@STOK_KOD", txtbarkod_no.Text)
                        cmdRemote.Parameters.AddWithValue("@TIP", TIP & "")
                        cmdRemote.Parameters.AddWithValue("@BELGE_NO", txtbelge_no.Text)
                        cmdRemote.Parameters.AddWithValue("@CIHAZ_NO", cihaznogoster.cihazno & "")
                        cmdRemote.ExecuteNonQuery()
                        connRemote.Close()
                    End If
                End If
                ' The boxes are cleared whichever branch ran, ready for the next barcode.
                txtstokadi.Text = Nothing
                txtraf_yeri.Text = Nothing
                txttoplamadet.Text = Nothing
                txtbarkod_no.Text = Nothing
                txtmiktar.Text = Nothing
                txtbarkod_no.Focus()
                If connRemote.State = ConnectionState.Open Then connRemote.Close()

            End If
        Catch ex As Exception
            ShowErrors(ex)
            connRemote.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same lookup-then-insert-or-add as the longer overload, but it closes the connection between
    ''' steps and clears only the barcode and quantity boxes. It also inserts the quantity text
    ''' exactly as typed, with no default of 1.
    ''' </summary>
    Public Sub islemlerRemote(ByVal txtbelge_no As TextBox, ByVal txtbarkod_no As TextBox, ByVal txtmiktar As TextBox, ByVal TIP As String)
        Try
            If Not txtbarkod_no.Text = "" Then
                If connRemote.State = ConnectionState.Closed Then connRemote.Open()
                Dim siraNo As Short
                cmdRemote = New SqlClient.SqlCommand("SELECT COALESCE(STOK_KOD,'0') AS SIRA  FROM ISLEMLER WHERE TIP = @TIP AND STOK_KOD = @STOK_KOD and BELGE_NO=@BELGE_NO and CIHAZ_NO=@CIHAZ_NO", connRemote)
                cmdRemote.Parameters.AddWithValue("@TIP", TIP & "")
                cmdRemote.Parameters.AddWithValue("@STOK_KOD", txtbarkod_no.Text)
                cmdRemote.Parameters.AddWithValue("@BELGE_NO", txtbelge_no.Text)
                cmdRemote.Parameters.AddWithValue("@CIHAZ_NO", cihaznogoster.cihazno & "")
                Dim mevcutkod As String
                mevcutkod = cmdRemote.ExecuteScalar
                ' The connection is closed here, so each branch below opens it again before its
                ' command.
                connRemote.Close()

                If mevcutkod Is Nothing Then
                    If connRemote.State = ConnectionState.Closed Then connRemote.Open()
                    siraNo = siranoalRemote()
                    cmdRemote = New SqlClient.SqlCommand("INSERT INTO ISLEMLER (SIRA_NO,TIP,BELGE_NO,STOK_KOD,MIKTAR,TARIH,CIHAZ_NO)" _
                                 & " values (@SIRA_NO,@TIP,@BELGE_NO,@STOK_KOD" _
                                 & ",@MIKTAR,getdate(),@CIHAZ_NO)", connRemote)
                    cmdRemote.Parameters.AddWithValue("@SIRA_NO", CStr(siraNo))
                    cmdRemote.Parameters.AddWithValue("@TIP", TIP & "")
                    cmdRemote.Parameters.AddWithValue("@BELGE_NO", txtbelge_no.Text)
                    cmdRemote.Parameters.AddWithValue("@STOK_KOD", txtbarkod_no.Text)
                    cmdRemote.Parameters.AddWithValue("@MIKTAR", txtmiktar.Text)
                    cmdRemote.Parameters.AddWithValue("@CIHAZ_NO", cihaznogoster.cihazno & "")
                    cmdRemote.ExecuteNonQuery()
                    connRemote.Close()
                    txtbarkod_no.Text = Nothing
                    txtmiktar.Text = Nothing
                    txtbarkod_no.Focus()
                ElseIf Not mevcutkod Is Nothing Then
                    If txtmiktar.Text = "" Then
                        If connRemote.State = ConnectionState.Closed Then connRemote.Open()
                        cmdRemote = New SqlClient.SqlCommand("UPDATE ISLEMLER SET MIKTAR=MIKTAR+1 where STOK_KOD=@STOK_KOD and TIP=@TIP and BELGE_NO=@BELGE_NO and CIHAZ_NO=@CIHAZ_NO", connRemote)
                        cmdRemote.Parameters.AddWithValue("@STOK_KOD", txtbarkod_no.Text)
                        cmdRemote.Parameters.AddWithValue("@TIP", TIP & "")
                        cmdRemote.Parameters.AddWithValue("@BELGE_NO", txtbelge_no.Text)
                        cmdRemote.Parameters.AddWithValue("@CIHAZ_NO", cihaznogoster.cihazno & "")
                        cmdRemote.ExecuteNonQuery()
                        connRemote.Close()
                    ElseIf txtmiktar.Text <> "" Then
                        connRemote.Open()
                        cmdRemote = New SqlClient.SqlCommand("UPDATE ISLEMLER SET MIKTAR=MIKTAR + @MIKTAR where STOK_KOD=@STOK_KOD and TIP=@TIP and BELGE_NO=@BELGE_NO and CIHAZ_NO=@CIHAZ_NO ", connRemote)
                        cmdRemote.Parameters.AddWithValue("@MIKTAR", txtmiktar.Text)
                        cmdRemote.Parameters.AddWithValue("@STOK_KOD", txtbarkod_no.Text)
                        cmdRemote.Parameters.AddWithValue("@TIP", TIP & "")
                        cmdRemote.Parameters.AddWithValue("@BELGE_NO", txtbelge_no.Text)
                        cmdRemote.Parameters.AddWithValue("@CIHAZ_NO", cihaznogoster.cihazno & "")
                        cmdRemote.ExecuteNonQuery()
                        connRemote.Close()
                    End If
                    txtbarkod_no.Text = Nothing
                    txtmiktar.Text = Nothing
                    txtbarkod_no.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            connRemote.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Subtracts a typed amount from this device's 'SS' count for a barcode, refusing amounts
    ''' larger than the current count. It then reloads the remaining MIKTAR into txtstokadet and
    ''' clears the quantity box.
    ''' </summary>
    Public Sub sayimeksiltRemote(ByVal txtbarkod_no As TextBox, ByVal txtmiktar As TextBox, ByVal txtstokadet As TextBox)
        If Not txtbarkod_no.Text = "" And Not txtmiktar.Text = "" Then
            Try
                cmdRemote = New SqlClient.SqlCommand("Select MIKTAR from ISLEMLER where STOK_KOD=@STOK_KOD and TIP='SS' and CIHAZ_NO=@CIHAZ_NO  ", connRemote)
                cmdRemote.Parameters.AddWithValue("@STOK_KOD", txtbarkod_no.Text)
                cmdRemote.Parameters.AddWithValue("@CIHAZ_NO", cihaznogoster.cihazno & "")
                If connRemote.State = ConnectionState.Closed Then connRemote.Open()
                Dim adetkontrol As Integer
                ' When no row exists ExecuteScalar gives Nothing, which becomes 0 in the Integer,
                ' so any positive amount is refused below.
                adetkontrol = cmdRemote.ExecuteScalar
                connRemote.Close()
                ' The text is converted to a number for the comparison. With a count of 5, typing
                ' 7 shows the message and changes nothing, while typing 3 leaves 2; non-numeric
                ' text throws and goes to ShowErrors.
                If adetkontrol < txtmiktar.Text Then
                    MsgBox("Sayılan stoktan büyük miktar girdiniz.")
                    Exit Sub
                End If

                If txtmiktar.Text = "" Then
                    txtmiktar.Focus()
                ElseIf txtmiktar.Text <> "" Then
                    connRemote.Open()
                    cmdRemote = New SqlClient.SqlCommand("UPDATE ISLEMLER SET MIKTAR=MIKTAR - @MIKTAR where STOK_KOD=@STOK_KOD and TIP='SS' and CIHAZ_NO=@CIHAZ_NO ", connRemote)
                    cmdRemote.Parameters.AddWithValue("@MIKTAR", txtmiktar.Text)
                    cmdRemote.Parameters.AddWithValue("@STOK_KOD", txtbarkod_no.Text)
                    cmdRemote.Parameters.AddWithValue("@CIHAZ_NO", cihaznogoster.cihazno & "")
                    cmdRemote.ExecuteNonQuery()
                    connRemote.Close()
                End If
                ' The value is read back from the server, so the box shows the stored result.
                cmdRemote = New SqlClient.SqlCommand("Select MIKTAR from ISLEMLER where STOK_KOD=@STOK_KOD and TIP='SS' and CIHAZ_NO=@CIHAZ_NO  ", connRemote)
                cmdRemote.Parameters.AddWithValue("@STOK_KOD", txtbarkod_no.Text)
                cmdRemote.Parameters.AddWithValue("@CIHAZ_NO", cihaznogoster.cihazno & "")
                If connRemote.State = ConnectionState.Closed Then connRemote.Open()
                txtstokadet.Text = cmdRemote.ExecuteScalar
                txtmiktar.Text = ""
                connRemote.Close()
            Catch ex As Exception
                ShowErrors(ex)
                connRemote.Close()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Deletes every 'SS' row for this device. There is no Try here, so failures go to the caller.
    ''' </summary>
    Public Sub sayilanlarisilRemote()
        If connRemote.State = ConnectionState.Closed Then connRemote.Open()
        cmdRemote = New SqlClient.SqlCommand("Delete from ISLEMLER where TIP='SS' and CIHAZ_NO=@CIHAZ_NO", connRemote)
        cmdRemote.Parameters.AddWithValue("@CIHAZ_NO", cihaznogoster.cihazno & "")
        cmdRemote.ExecuteNonQuery()
        connRemote.Close()
    End Sub

    ''' <summary>
    ''' Shows a SqlCeException in detail: first its inner exception if it has one, then one message
    ''' box per error. Each box lists the hex HResult, the message, the native error and the source,
    ''' plus only the non-zero numeric parameters and non-empty string parameters.
    ''' </summary>
    Public Sub ShowErrors(ByVal e As SqlCeException)
        Dim MyErrors As SqlCeErrorCollection = e.Errors
        Dim MyBuilder As New StringBuilder
        Dim myErr As SqlCeError
        Dim myPar As Integer
        Dim str As String
        Dim innerEx As Exception = e.InnerException
        If innerEx IsNot Nothing Then
            MessageBox.Show("Inner Exception: " & innerEx.ToString())
        End If
        For Each myErr In MyErrors

            ' ToString("X") shows the HResult in hexadecimal.
            MyBuilder.Append(ControlChars.Cr & " Error Code: " & myErr.HResult.ToString("X"))
            MyBuilder.Append(ControlChars.Cr & " Message   : " & myErr.Message)
            MyBuilder.Append(ControlChars.Cr & " Minor Err.: " & myErr.NativeError)
            MyBuilder.Append(ControlChars.Cr & " Source    : " & myErr.Source)

            For Each myPar In myErr.NumericErrorParameters
                If Not (0 = myPar) Then MyBuilder.Append(ControlChars.Cr & " Num. Par. : " & myPar)
            Next

            For Each str In myErr.ErrorParameters
                If Not (String.Empty = str) Then MyBuilder.Append(ControlChars.Cr & " Err. Par. : " & str)
            Next

            MessageBox.Show(MyBuilder.ToString)
            ' The builder is emptied after each box, so every error gets a box of its own instead
            ' of repeating the earlier ones.
            MyBuilder.Remove(0, MyBuilder.Length)

        Next
    End Sub

    ''' <summary>
    ''' For any error: a SqlCeException goes to the overload above, any other (SqlClient's, a
    ''' missing row, a file's) shows its message.
    ''' </summary>
    Public Sub ShowErrors(ByVal e As Exception)
        If TypeOf e Is SqlCeException Then
            ShowErrors(CType(e, SqlCeException))
        Else
            MessageBox.Show(e.Message)
        End If
    End Sub
End Class
End Namespace
