' A mobile main form that keeps three local SQL Server Compact files (db.sdf, dbstok.sdf,
' dbdurum.sdf) in a device folder and syncs them with a SQL Server through Remote Data Access
' (RDA). On load it reads server, database and device-number text files into the shared
' cihaznogoster settings and builds rcstring, the connection string every RDA call passes to the
' server. The settings panel rewrites those files and builds rcstring again. Menu items, buttons
' and number keys open other forms or start the pull, stock-pull and push-then-pull flows. Each
' flow creates a new RDA object, recreates the target local file, runs Pull, Push or SubmitSql,
' and then disposes the object, so rcstring must be set before any flow runs.
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataGrid
Imports System.Data.SqlServerCe
Imports Microsoft.WindowsCE.Forms
Imports System.IO
Imports System.Net
Public Class Form1

    ''' <summary>
    ''' hata is used only through ShowErrors, to report exceptions caught in several handlers.
    ''' </summary>
    Private hata As New mysinif.Stok
    ''' <summary>
    ''' The file name is appended straight to cihaznogoster.path, so path must end with a separator.
    ''' It is read once, when the form is constructed.
    ''' </summary>
    Private connstring As String = "DataSource=" & cihaznogoster.path & "db.sdf"
    Private connstringstok As String = "DataSource=" & cihaznogoster.path & "dbstok.sdf"
    Private connstringdurum As String = "DataSource=" & cihaznogoster.path & "dbdurum.sdf"

    ''' <summary>
    ''' These connections are built once from the strings above. conndurum is opened and closed
    ''' around each status read in verilerigonder.
    ''' </summary>
    Dim conn As New SqlCeConnection(connstring)
    Dim connstok As New SqlCeConnection(connstringstok)
    Dim conndurum As New SqlCeConnection(connstringdurum)
    ''' <summary>
    ''' Each RDA field is given a new instance by its rdaolustur method before each flow and is
    ''' disposed at the end of that flow.
    ''' </summary>
    Dim sqlrda As SqlCeRemoteDataAccess
    Dim sqlrdastok As SqlCeRemoteDataAccess
    Dim sqlrdadurum As SqlCeRemoteDataAccess
    ''' <summary>
    ''' Empty until Form1_Load or Button1_Click_1 builds it. Every Pull, Push and SubmitSql passes
    ''' it as the server-side OLE DB connection.
    ''' </summary>
    Public rcstring As String

    Public Sub New()
        InitializeComponent()
        ' Button6 is wired here instead of through a Handles clause.
        AddHandler Button6.Click, AddressOf Button6_Click
    End Sub

    ''' <summary>
    ''' Entry point; the program runs for as long as this form stays open.
    ''' </summary>
    Public Shared Sub Main()

        Application.Run(New Form1)
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim frm2 As New Form2
        frm2.Show()

    End Sub
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        gizle()
        verilerial()

    End Sub
    ''' <summary>
    ''' Pull-only flow: after the user confirms, db.sdf is replaced by a fresh copy of this device's
    ''' ISLEMLER rows and all YENIISLEMLER rows, with tracking on, so later local edits can be
    ''' pushed by verilerigonder. rdaolustur must run first so that sqlrda exists, and dbolustur
    ''' then deletes the old file and creates an empty one, which also discards any local changes
    ''' that were never pushed.
    ''' </summary>
    Sub verilerial()
        Try
            Dim cevap As String
            cevap = MsgBox("Devam Etmek İstiyormusunuz?", MsgBoxStyle.YesNo, "Verileri IxsaTor'tan Al")

            If cevap = vbYes Then
                rdaolustur()
                dbolustur("db.sdf", connstring)

                ' Single quotes in the device number are doubled before it is placed in the
                ' filter. For device number 7 the filter becomes WHERE CIHAZ_NO='7'.
                sqlrda.Pull("ISLEMLER", "SELECT SIRA_NO,CIHAZ_NO,TIP,BELGE_NO,STOK_KOD, MIKTAR ,TARIH,RAF_YERI FROM ISLEMLER WHERE CIHAZ_NO='" & Replace(cihaznogoster.cihazno, "'", "''") & "' ", rcstring, RdaTrackOption.TrackingOn)
                sqlrda.Pull("YENIISLEMLER", "SELECT IENO,STOK_KOD,PLAKA,MODEL,MIKTAR FROM YENIISLEMLER", rcstring, RdaTrackOption.TrackingOn)
                sqlrda.Dispose()
            End If
        Catch ex As Exception
            ' A failing Pull skips the Dispose in the Try block, so it is done here instead.
            If sqlrda IsNot Nothing Then sqlrda.Dispose()
            hata.ShowErrors(ex)
        End Try

    End Sub

    ''' <summary>
    ''' The settings panel is hidden and the form fills the screen with no border or control box
    ''' before the settings files are read.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        gizle()
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        ControlBox = False

        Try

            ' Only the first line of each settings file is read. server.txt holds either a host or
            ' "host,port".
            If File.Exists(cihaznogoster.path & "server.txt") Then
                Dim readfile As New StreamReader(cihaznogoster.path & "server.txt")
                txtip.Text = readfile.ReadLine()
                cihaznogoster.serverip = txtip.Text
                ' One specific server value selects its own username and password, and any other
                ' value gets the default user with an empty password. Button1_Click_1 makes the
                ' same choice, so loaded and saved settings agree. These credentials are used only
                ' by the direct connection test in MenuItem4_Click_1.
                If cihaznogoster.serverip = "203.0.113.10,9422" Then
                    cihaznogoster.username = "YOUR_USERNAME"
                    cihaznogoster.password = "YOUR_PASSWORD"
                Else
                    cihaznogoster.username = "IXSATOR"
                    cihaznogoster.password = ""
                End If
                readfile.Close()
            End If
            If File.Exists(cihaznogoster.path & "database.txt") Then
                Dim readfile As New StreamReader(cihaznogoster.path & "database.txt")
                txtdatabase.Text = readfile.ReadLine()
                cihaznogoster.databasename = txtdatabase.Text
                readfile.Close()
            End If
            If File.Exists(cihaznogoster.path & "cihazno.txt") Then
                cihaznogoster.cihazNoOku(txtcihazno)
            End If
            ' merkez.txt, when present, gives the central server's "host,port" in place of the
            ' fixed address in connMerkez.
            If File.Exists(cihaznogoster.path & "merkez.txt") Then
                Dim readfile As New StreamReader(cihaznogoster.path & "merkez.txt")
                ' Replace leaves the connection string unchanged if the built-in address is no
                ' longer in it.
                cihaznogoster.connMerkez.ConnectionString = Replace(cihaznogoster.connMerkez.ConnectionString, "203.0.113.10,9422", readfile.ReadLine())
                readfile.Close()
            End If
            ' The string has a fixed uid and no password. If server.txt or database.txt is
            ' missing, the value is whatever cihaznogoster already holds. For example, server
            ' "srv,1433" and database "STOK" give "...data source=srv,1433;database=STOK;...".
            rcstring = "Provider=SqlOleDb;data source=" & cihaznogoster.serverip & ";database=" & cihaznogoster.databasename & ";uid=IXSATOR;"

            ' The panel opens only when all three boxes are empty, which is a first run. If just
            ' one file is missing, the panel stays hidden.
            If txtip.Text = "" And txtcihazno.Text = "" And txtdatabase.Text = "" Then

                MsgBox("Cihaz No ,IP Adresini ve Database Adını Giriniz.")
                ip_panel.Visible = True
            End If
        Catch ex As Exception
            hata.ShowErrors(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Only InvalidCastException is caught here, so any other failure reaches the caller's own
    ''' handler.
    ''' </summary>
    Private Sub rdaolustur()
        Try
            sqlrda = New SqlCeRemoteDataAccess
            ' The RDA agent is addressed over HTTP on the SQL Server's host; a ",port" suffix is
            ' the SQL Server's port and is left out.
            sqlrda.InternetUrl = "http://" & Split(cihaznogoster.serverip, ",")(0) & "/SqlCeRemote/sscesa20.dll"
            sqlrda.LocalConnectionString = connstring
        Catch ex As InvalidCastException
            MsgBox(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' rdaolusturstok and rdaolusturdurum differ from rdaolustur only in the field and local file
    ''' they bind. They report any exception through hata instead of passing it to the caller.
    ''' </summary>
    Private Sub rdaolusturstok()
        Try
            sqlrdastok = New SqlCeRemoteDataAccess
            sqlrdastok.InternetUrl = "http://" & Split(cihaznogoster.serverip, ",")(0) & "/SqlCeRemote/sscesa20.dll"
            sqlrdastok.LocalConnectionString = connstringstok
        Catch ex As Exception
            hata.ShowErrors(ex)

        End Try
    End Sub
    Private Sub rdaolusturdurum()
        Try
            sqlrdadurum = New SqlCeRemoteDataAccess
            sqlrdadurum.InternetUrl = "http://" & Split(cihaznogoster.serverip, ",")(0) & "/SqlCeRemote/sscesa20.dll"
            sqlrdadurum.LocalConnectionString = connstringdurum
        Catch ex As Exception
            hata.ShowErrors(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes path &amp; databaseadi if it exists, then creates an empty database at baglantiyolu.
    ''' Both arguments must name the same file, for example "db.sdf" with connstring. Because the
    ''' old file and its tracked changes are lost, verilerigonder pushes before it rebuilds db.sdf.
    ''' </summary>
    Private Sub dbolustur(ByVal databaseadi As String, ByVal baglantiyolu As String)
        Try
            databaseadi = cihaznogoster.path & databaseadi
            If System.IO.File.Exists(databaseadi) Then
                System.IO.File.Delete(databaseadi)
            End If
            Dim db As New SqlCeEngine
            db.LocalConnectionString = baglantiyolu
            db.CreateDatabase()
        Catch ex As Exception
            hata.ShowErrors(ex)

        End Try
    End Sub
    ''' <summary>
    ''' Pushes local ISLEMLER and YENIISLEMLER changes, triggers server processing, waits for the
    ''' server status, then pulls fresh copies of both tables into db.sdf. It returns early when the
    ''' user declines or the server does not report done in time.
    ''' </summary>
    Sub verilerigonder(ByVal durum2 As Short)
        Try
            ' Whether db.sdf exists decides between the push-then-pull path and the pull-first
            ' path in the Else branch.
            If System.IO.File.Exists(cihaznogoster.path & "db.sdf") Then

                Dim cevap As String
                ' A durum2 of 1 means the call came from the second pass below, so the user is
                ' not asked again.
                If durum2 <> 1 Then
                    cevap = MsgBox("Devam Etmek İstiyormusunuz?", MsgBoxStyle.YesNo, "Veri Senkronizasyonu")
                Else
                    cevap = vbYes
                End If

                If cevap = vbYes Then
                    rdaolustur()
                    ' Each Push sends the tracked inserts, updates and deletes made since the last
                    ' Pull. With BatchingOn, a table's rows go to the server as one batch.
                    sqlrda.Push("ISLEMLER", rcstring, RdaBatchOption.BatchingOn)
                    sqlrda.Push("YENIISLEMLER", rcstring, RdaBatchOption.BatchingOn)
                    sqlrda.Dispose()
                    ' A new RDA object is created for SubmitSql because the previous one was just
                    ' disposed. The server procedure runs only after both tables have been pushed.
                    rdaolustur()
                    sqlrda.SubmitSql("EXEC SP_SET_MOBILE", rcstring)
                    sqlrda.Dispose()
                    ' Both counters start at 0. They are declared above the label, so their values
                    ' carry across each GoTo bekle.
                    Dim durumgoster As Short
                    Dim beklemesayisi As Short
' Loops until the server reports a nonzero DURUMU, with a 2.5 second pause before each check, and
' gives up after 12 checks (30 seconds). The status file is rebuilt on every pass because an RDA
' Pull creates its local table and cannot pull into one that already exists.
bekle:
                    System.Threading.Thread.Sleep(2500)
                    rdaolusturdurum()
                    dbolustur("dbdurum.sdf", connstringdurum)
                    sqlrdadurum.Pull("DURUM", "SELECT DURUMU FROM DURUM", rcstring, RdaTrackOption.TrackingOn)
                    sqlrdadurum.Dispose()
                    ' The status is read from the local copy that was just pulled, not directly
                    ' from the server.
                    Dim cmddurum As New SqlCeCommand("SELECT DURUMU FROM DURUM", conndurum)
                    If conndurum.State = ConnectionState.Closed Then conndurum.Open()

                    ' ExecuteScalar returns the first column of the first row, and the value is
                    ' narrowed to Short. A zero, or no row, counts as "not ready" and sends control
                    ' back to bekle until the checks run out.
                    durumgoster = cmddurum.ExecuteScalar()
                    conndurum.Close()
                    ' Example: when the status is 0 on checks 1 through 11, control jumps back
                    ' each time. On check 12 the counter reaches 12, the message is shown and the
                    ' method returns, leaving db.sdf as it was after the push.
                    If durumgoster = 0 Then
                        beklemesayisi += 1
                        If beklemesayisi < 12 Then GoTo bekle
                        MsgBox("Sunucu yanıt vermedi, veriler alınamadı.")
                        Exit Sub
                    End If

                    ' db.sdf is rebuilt only after a nonzero status. The column lists differ from
                    ' those in verilerial: YENIISLEMLER gains TIP and CIHAZ_NO moves to the end of
                    ' ISLEMLER, so the local schema depends on which flow ran last.
                    rdaolustur()
                    dbolustur("db.sdf", connstring)

                    sqlrda.Pull("ISLEMLER", "SELECT SIRA_NO,TIP,BELGE_NO,STOK_KOD, MIKTAR ,TARIH,RAF_YERI,CIHAZ_NO FROM ISLEMLER WHERE CIHAZ_NO='" & Replace(cihaznogoster.cihazno, "'", "''") & "' ", rcstring, RdaTrackOption.TrackingOn)
                    sqlrda.Pull("YENIISLEMLER", "SELECT IENO,STOK_KOD,PLAKA,MODEL,MIKTAR,TIP FROM YENIISLEMLER", rcstring, RdaTrackOption.TrackingOn)

                    sqlrda.Dispose()
                    MsgBox("Veri Senkronizasyonu Tamamlandı.")
                Else : Exit Sub
                End If
            Else
                ' If db.sdf is missing there is nothing to push. The tables are pulled first, and
                ' the method then calls itself with 1 so the second pass skips the confirmation;
                ' when the user declined the pull there is no db.sdf and the sync ends here.
                verilerial()
                If System.IO.File.Exists(cihaznogoster.path & "db.sdf") Then verilerigonder(1)
            End If
        Catch ex As Exception
            ' A failed step lets go of its RDA objects and the status file before the message.
            If sqlrda IsNot Nothing Then sqlrda.Dispose()
            If sqlrdadurum IsNot Nothing Then sqlrdadurum.Dispose()
            conndurum.Close()
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        gizle()
    End Sub

    ''' <summary>
    ''' Opens the settings panel with the cursor in the server box.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        gizle()
        ip_panel.Visible = True
        txtip.Focus()
    End Sub
    Sub gizle()
        ip_panel.Visible = False

    End Sub
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click

        Dim frm3 As New Form3
        frm3.Show()
    End Sub
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim frm4 As New Form4
        frm4.Show()
    End Sub
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim alisForm As New Alis
        alisForm.Show()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim isemri As New Frm_Isemri
        isemri.Show()
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim bankasatis As New Frm_BankaSatis
        bankasatis.Show()

    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim satisfis As New Frm_SatisFisivb
        satisfis.Show()
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim alisForm As New Alis
        alisForm.Show()
    End Sub

    ''' <summary>
    ''' Any non-numeric text clears the box; typing "A", for example, empties it. Clearing raises
    ''' the event again with "", which is also non-numeric, but setting "" a second time is no
    ''' change, so it stops there.
    ''' </summary>
    Private Sub txtcihazno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If IsNumeric(txtcihazno.Text) <> True Then
            txtcihazno.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Stock pull: after the user confirms, dbstok.sdf is recreated and the server's STOKMOBILE
    ''' rows are pulled into a local table named STOKLAR. This file is separate from db.sdf, so sync
    ''' flows leave it alone.
    ''' </summary>
    Private Sub MenuItem14_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        gizle()
        Try
            Dim cevap As String
            cevap = MsgBox("Devam Etmek İstiyormusunuz?", MsgBoxStyle.YesNo, "Stokları IxsaTor'tan Al")

            If cevap = vbYes Then
                rdaolusturstok()
                dbolustur("dbstok.sdf", connstringstok)

                sqlrdastok.Pull("STOKLAR", "SELECT STOK_KOD_NO,STOK_ADI_TR,SAT_FYT_TL,RAF_YERI FROM STOKMOBILE", rcstring, RdaTrackOption.TrackingOn)
                sqlrdastok.Dispose()
                MsgBox("Stoklar Başarıyla Alındı.")
            End If
        Catch ex As Exception
            If sqlrdastok IsNot Nothing Then sqlrdastok.Dispose()
            hata.ShowErrors(ex)
        End Try
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim digeralis As New Frm_DigerAlis
        digeralis.Show()
    End Sub

    Private Sub btnisemri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnisemri.Click
        Dim isemri As New Frm_Isemri
        isemri.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim stok As New Form2
        stok.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim stok As New Form3
        stok.Show()
    End Sub

    ''' <summary>
    ''' 0 makes verilerigonder ask for confirmation; only its own second pass passes 1.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        verilerigonder(0)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Closing the main form ends Application.Run and with it the program.
        Me.Close()
    End Sub

    ''' <summary>
    ''' The form and five buttons share this handler, so the number keys work whichever of them has
    ''' focus. Keys 1, 2 and 3 open forms, and 0 starts the same sync as Button3.
    ''' </summary>
    Private Sub Form1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp, btnisemri.KeyUp, Button4.KeyUp, Button5.KeyUp, Button3.KeyUp, Button6.KeyUp
        If e.KeyValue = Keys.D1 Then
            Dim frm As New Form5
            frm.Show()
        End If
        If e.KeyValue = Keys.D2 Then
            Dim frm As New Frm_Yenialis
            frm.Show()
        End If
        If e.KeyValue = Keys.D3 Then
            Dim frm As New Frm_BankaSatis
            frm.Show()
        End If
        If e.KeyValue = Keys.D0 Then
            verilerigonder(0)
        End If
    End Sub
    ''' <summary>
    ''' After the user confirms, db.sdf and dbdurum.sdf are deleted and dbstok.sdf is kept. The next
    ''' sync then takes the pull-first path because db.sdf is gone.
    ''' </summary>
    Private Sub MenuItem8_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cevap As String
        Dim path As String = "db.sdf"
        Dim path2 As String = "dbdurum.sdf"
        cevap = MsgBox("Dikkat! Yaptığınız İşlemler Silinecek", MsgBoxStyle.YesNo, "Databaseleri Sil")
        If cevap = vbYes Then

            path = cihaznogoster.path & path
            If System.IO.File.Exists(path) Then
                IO.File.Delete(path)
            End If
            path2 = cihaznogoster.path & path2
            If System.IO.File.Exists(path2) Then
                IO.File.Delete(path2)
            End If
            MsgBox("Database Başarıyla Silindi", MsgBoxStyle.OkOnly, "Database Sil")
        End If
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ip_panel.Visible = False

    End Sub

    ''' <summary>
    ''' Settings are saved only when all three boxes are filled. CreateText overwrites each file.
    ''' cihaznogoster and rcstring are updated the same way as in Form1_Load, so the new values
    ''' apply without a restart, though connMerkez is still changed only at load time.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If txtip.Text <> "" And txtcihazno.Text <> "" And txtdatabase.Text <> "" Then

            Dim writer As StreamWriter
            writer = IO.File.CreateText(cihaznogoster.path & "server.txt")
            cihaznogoster.serverip = txtip.Text
            If cihaznogoster.serverip = "203.0.113.10,9422" Then
                cihaznogoster.username = "YOUR_USERNAME"
                cihaznogoster.password = "YOUR_PASSWORD"
            Else
                cihaznogoster.username = "IXSATOR"
                cihaznogoster.password = ""
            End If
            writer.WriteLine(txtip.Text)
            writer.Flush()
            writer.Close()

            Dim writer_two As StreamWriter
            writer_two = IO.File.CreateText(cihaznogoster.path & "cihazno.txt")
            cihaznogoster.cihazno = txtcihazno.Text
            writer_two.WriteLine(txtcihazno.Text)
            writer_two.Flush()
            writer_two.Close()
            cihaznogoster.cihazNoOku(txtcihazno)

            Dim writer_three As StreamWriter
            writer_three = IO.File.CreateText(cihaznogoster.path & "database.txt")
            cihaznogoster.databasename = txtdatabase.Text
            writer_three.WriteLine(txtdatabase.Text)
            writer_three.Flush()
            writer_three.Close()
            rcstring = "Provider=SqlOleDb;data source=" & cihaznogoster.serverip & ";database=" & cihaznogoster.databasename & ";uid=IXSATOR;"
            MsgBox("Ayarlar Kaydedildi.")
        Else
            MsgBox("Cihaz No , IP Adresini ve Database Adını Giriniz.")

        End If
    End Sub


    Public Function Connected_To_Network() As Boolean
        Dim mip As New IPEndPoint(Dns.Resolve(Dns.GetHostName).AddressList(0), 0)
        Try
            If mip.Address.ToString = "127.0.0.1" Then
                Return False
            Else
                Return True
            End If
        Catch
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Connection test in stages: network check, then a direct SqlClient open to the configured
    ''' server, then an open and close of connMerkez, then one stock row shown in DataGrid1. A
    ''' failed first open ends the test, while a failed connMerkez open only shows its errors and
    ''' the test goes on.
    ''' </summary>
    Private Sub MenuItem4_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click


        If Not Connected_To_Network() Then
            MessageBox.Show("You are not connected to the network!", "No Connection")
            Exit Sub
        End If
        Dim cnUzak As SqlClient.SqlConnection
        Dim blnConnectionOpened As Boolean
        Try
            cnUzak = New SqlClient.SqlConnection
            With cnUzak
                ' Unlike rcstring, this string uses the username and password chosen from the
                ' server value at load or save.
                .ConnectionString = "Persist Security Info=False;Integrated Security=False;Server=" & cihaznogoster.serverip & ";initial catalog=" & cihaznogoster.databasename & ";user id=" & cihaznogoster.username & ";password=" & cihaznogoster.password & ";"
                cnUzak.Open()
            End With
            blnConnectionOpened = True
        Catch ex As SqlClient.SqlException
            DisplaySQLErrors(ex, "Open")
            blnConnectionOpened = False
        End Try
        If blnConnectionOpened Then
            MessageBox.Show("Uzak makineye erişim sağlandı!")
        Else
            MessageBox.Show("Uzak makineye erişim sağlanamadı!")
            Exit Sub
        End If
        Try
            cihaznogoster.connMerkez.Open()
            cihaznogoster.connMerkez.Close()
            MessageBox.Show("Merkez makineye erişim sağlandı!")
        Catch ex As SqlClient.SqlException
            DisplaySQLErrors(ex, "Merkez Open")
        End Try

        'SqlClient.SqlCommand ile kayıt kümesine doldurmak için kullanılacak SQL nesnesi oluşturtulur. 
        Dim strSQL As String = "SELECT TOP 1 STOK_NO, STOK_KOD_NO, STOK_ADI_TR FROM STOK"
        Dim sqlCmd As SqlClient.SqlCommand
        Dim daReport As SqlClient.SqlDataAdapter
        Dim dtReport As DataTable

        Try
            sqlCmd = New SqlClient.SqlCommand(strSQL, cnUzak)
            sqlCmd.CommandType = CommandType.Text

            'SqlDataAdapter aracılığı ile kayıt kümesi oluşturtulur.
            daReport = New SqlClient.SqlDataAdapter(sqlCmd)
            dtReport = New DataTable
            ' Fill runs on cnUzak, which is already open, and leaves it open, so it is closed
            ' further down.
            daReport.Fill(dtReport)

            DataGrid1.Visible = True

            'DataSource bölümü kısmı Kayıt Kümesi(DataTable) olarak atanır.
            DataGrid1.DataSource = dtReport

        Catch sql As SqlClient.SqlException
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            DisplaySQLErrors(sql, strSQL)
            cnUzak.Close()
            Exit Sub

        End Try
        sqlCmd = Nothing
        daReport = Nothing

        Try
            cnUzak.Close()
        Catch ex As Exception
            DisplaySQLErrors(CType(ex, SqlClient.SqlException), "Open")
        End Try

    End Sub


    ''' <summary>
    ''' Builds one message that lists each SqlError by index. For two errors from "Open" it reads
    ''' "Error from Open", then "Index #0", "Error:..." and "Index #1", "Error:...", and ends with
    ''' Err.Number in hex inside parentheses.
    ''' </summary>
    Sub DisplaySQLErrors(ByVal ex As SqlClient.SqlException, ByVal Src As String)
        Dim strError As String
        Dim iCounter As Integer

        strError = "Error from " & Src & vbCrLf
        For iCounter = 0 To ex.Errors.Count - 1
            strError = strError & "Index #" & CStr(iCounter) & vbCrLf _
                                & "Error:" & ex.Errors(iCounter).ToString _
                                & vbCrLf
        Next
        strError = strError & "(" & Hex(Err.Number) & ")"
        MsgBox(strError, MsgBoxStyle.Information, "Sql Error")
    End Sub

    ''' <summary>
    ''' Hides the grid that the connection test filled.
    ''' </summary>
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        DataGrid1.Visible = False
    End Sub


    Private Sub Label1_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.ParentChanged

    End Sub
End Class
