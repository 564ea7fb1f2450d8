Imports System.ComponentModel
Imports System.Data.SqlClient

Public Class Frm_Isemri

    ''' <summary>
    ''' Save, add and delete calls use isemri; GetScanData uses the separate stokadgoster instance.
    ''' </summary>
    Dim isemri As New mysinif.Stok
    Dim stokadgoster As New mysinif.Stok
    Dim bDownFlag As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Public, so callers outside this form can fill the same four boxes that barcode Enter fills,
    ''' with the same "IE" argument.
    ''' </summary>
    Public Sub GetScanData()
        stokadgoster.temsaalisgoster(txtbarkod_no, txtstok_Adi, txtraf_yeri, txtalisadet, "IE")
    End Sub
    Private Sub Frm_Isemri_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.WindowState = FormWindowState.Maximized
        Me.ControlBox = False
        ' An empty shared number means the user must type one, so focus goes to the document box
        ' and no grid call is made.
        If cihaznogoster.isemrino = "" Then
            txtbelge_no.Focus()
        Else
            txtbarkod_no.Focus()
            isemri.isemridetaygosterRemote(DataGrid1, cihaznogoster.isemrino)
        End If
        ' Copied after the branch, so the box holds the shared value in both cases, including an
        ' empty one.
        txtbelge_no.Text = cihaznogoster.isemrino
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub btnkaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkaydet.Click

        If txtbelge_no.Text <> "" And txtbarkod_no.Text <> "" Then
            ' The last argument is always 0 here; nothing is sent unless both the document and
            ' barcode boxes have text.
            isemri.islemlerRemote(txtbelge_no, txtbarkod_no, txtmiktar, "IE", txtalisadet, txtstok_Adi, txtraf_yeri, 0)
            isemri.isemridetaygosterRemote(DataGrid1, txtbelge_no.Text)
        End If

    End Sub

    Private Sub txtbelge_no_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbelge_no.KeyPress
        ' Keys.Enter is 13, the carriage-return code the key press delivers.
        If Asc(e.KeyChar) = Keys.Enter Then
            isemri.isemridetaygosterRemote(DataGrid1, txtbelge_no.Text)
            txtbarkod_no.Focus()
        End If
    End Sub

    Private Sub txtmiktar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmiktar.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
        End If
    End Sub

    Private Sub txtbarkod_no_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbarkod_no.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            ' Focus moves to the quantity box before the lookup fills the other boxes.
            txtmiktar.Focus()
            isemri.temsaalisgoster(txtbarkod_no, txtstok_Adi, txtraf_yeri, txtalisadet, "IE")
        End If
    End Sub

    Private Sub Frm_Isemri_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Cleared so the next Load starts from an empty document number.
        cihaznogoster.isemrino = ""
    End Sub

    Private Sub txtbelge_no_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbelge_no.LostFocus
        ' Also runs after Enter in this box moves focus away, so isemridetaygosterRemote is called
        ' twice for one entry.
        isemri.isemridetaygosterRemote(DataGrid1, txtbelge_no.Text)
    End Sub

    Private Sub btnmiktarsifirla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmiktarsifirla.Click

        ' Stops when the grid shows no rows.
        If DataGrid1.VisibleRowCount = 0 Then
            Exit Sub
        End If


        ' Only an empty document number can reach the message, because the earlier check already
        ' left on zero rows.
        If txtbelge_no.Text = "" Or DataGrid1.VisibleRowCount = 0 Then
            MsgBox("Barkod Numarası Seçiniz.")
        Else
            isemri.isemridetaygosterRemote(DataGrid1, txtbelge_no.Text)
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If txtbelge_no.Text <> "" And txtbarkod_no.Text <> "" Then
            Dim st As String
            st = isemri.isemriypekle(txtbelge_no.Text, txtbarkod_no.Text, 1)
            ' Any return other than "1" is shown to the user as a message, and the grid call still
            ' runs.
            If st <> "1" Then MsgBox(st)
            isemri.isemridetaygosterRemote(DataGrid1, txtbelge_no.Text)
        End If
    End Sub

    Private Sub DataGrid1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.Click
        Dim selectedrowindex As Integer = DataGrid1.CurrentRowIndex
        ' Before any lines are loaded, or with none, there is no line to read.
        If DataGrid1.VisibleRowCount = 0 Then Exit Sub

        ' Adds a style mapped to the bound table's name so TableStyles(0) exists for the column
        ' lookup.
        If DataGrid1.TableStyles.Count = 0 Then
            Dim myDataTable As DataTable = CType(DataGrid1.DataSource, DataTable)
            Dim ts As New DataGridTableStyle
            ts.MappingName = myDataTable.TableName
            DataGrid1.TableStyles.Add(ts)
        End If
        Dim stokno_colindex As Integer = getDataGridColumnNumber(DataGrid1.TableStyles(0), "STOK_KOD_NO")
        Dim sirano_colindex As Integer = getDataGridColumnNumber(DataGrid1.TableStyles(0), "SIRANO")
        Dim stokno As String = DataGrid1.Item(selectedrowindex, stokno_colindex) & ""
        ' Val turns text that is not numeric into 0; for row values 3 and "A1" the label reads
        ' "3:A1".
        Dim sirano As Integer = Val(DataGrid1.Item(selectedrowindex, sirano_colindex) & "")

        Label6.Text = sirano.ToString + ":" + stokno
    End Sub

    Function getDataGridColumnNumber(ByVal dataGridStyle As System.Windows.Forms.DataGridTableStyle, ByVal columnName As String) As Integer
        Dim columnStyle As System.Windows.Forms.DataGridColumnStyle
        Dim columnNumber As Integer = -1
        ' Counts columns in style order and compares header text exactly, so with headers SIRANO
        ' then STOK_KOD_NO, "STOK_KOD_NO" returns 1 and an absent name returns -1.
        For Each columnStyle In dataGridStyle.GridColumnStyles
            columnNumber = columnNumber + 1
            If (columnStyle.HeaderText.CompareTo(columnName) = 0) Then
                Return columnNumber
            End If
        Next
        Return -1
    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim selectedrowindex As Integer = DataGrid1.CurrentRowIndex
        ' Before any lines are loaded, or with none, there is no line to delete.
        If DataGrid1.VisibleRowCount = 0 Then
            MsgBox("İş Emri/Kalem mevcut değil")
            Exit Sub
        End If

        If DataGrid1.TableStyles.Count = 0 Then
            Dim myDataTable As DataTable = CType(DataGrid1.DataSource, DataTable)
            Dim ts As New DataGridTableStyle
            ts.MappingName = myDataTable.TableName
            DataGrid1.TableStyles.Add(ts)
        End If
        Dim stokno_colindex As Integer = getDataGridColumnNumber(DataGrid1.TableStyles(0), "STOK_KOD_NO")
        Dim sirano_colindex As Integer = getDataGridColumnNumber(DataGrid1.TableStyles(0), "SIRANO")
        Dim stokno As String = DataGrid1.Item(selectedrowindex, stokno_colindex) & ""
        Dim sirano As Integer = Val(DataGrid1.Item(selectedrowindex, sirano_colindex) & "")
        ' A SIRANO of 0, including one from unreadable text, counts as no line, so nothing is
        ' removed.
        If txtbelge_no.Text <> "" And stokno <> "" And sirano > 0 Then
            Dim st As String
            st = isemri.isemriypsil(txtbelge_no.Text, stokno, sirano)
            If st <> "1" Then MsgBox(st)
            isemri.isemridetaygosterRemote(DataGrid1, txtbelge_no.Text)
        Else
            MsgBox("İş Emri/Kalem mevcut değil")
        End If
    End Sub
End Class
