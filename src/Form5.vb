' Searches work orders and hands a selected one to Frm_Isemri. Pressing Enter in any of the three
' search boxes passes all three boxes and DataGrid1 to goruntule.isemriaraRemote, which fills the
' grid. The two buttons first copy values from the current grid row into the shared cihaznogoster
' fields and then open Frm_Isemri. Closing this form resets isemrino to an empty string.
Imports System.Data.SqlClient

Public Class Form5
    ''' <summary>
    ''' One instance is kept for the form's lifetime, and all three search handlers use it.
    ''' </summary>
    Dim goruntule As New mysinif.Stok

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.WindowState = FormWindowState.Maximized
        Me.ControlBox = False
        Me.txtisemrinoara.Focus()
    End Sub

    Private Sub btnkapat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkapat.Click
        Me.Close()
    End Sub

    Private Sub btnyeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnyeni.Click
        Dim rowindex As Integer
        ' Column 0 of the current row is taken as the work order number, but only when the grid
        ' shows at least one row.
        rowindex = Me.DataGrid1.CurrentRowIndex
        If Not Me.DataGrid1.VisibleRowCount = 0 Then
            cihaznogoster.isemrino = DataGrid1.Item(rowindex, 0)
            If cihaznogoster.isemrino = "" Or Me.DataGrid1.VisibleRowCount = 0 Then
                MsgBox("İş Emri Numarası Seçiniz.")
            Else
                Dim isemri As New Frm_Isemri
                isemri.Show()
            End If
        End If
    End Sub

    Private Sub Form5_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        cihaznogoster.isemrino = ""
    End Sub

    Private Sub btndetay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndetay.Click
        Dim rowindex As Int16 = Me.DataGrid1.CurrentRowIndex
        If Not Me.DataGrid1.VisibleRowCount = 0 Then
            cihaznogoster.isemrino = DataGrid1.Item(rowindex, 0)
            ' Unlike btnyeni, this also copies column 1 into plakano, while btnyeni leaves plakano
            ' at whatever value it last had.
            cihaznogoster.plakano = DataGrid1.Item(rowindex, 1)
            If cihaznogoster.isemrino = "" Or Me.DataGrid1.VisibleRowCount = 0 Then
                MsgBox("İş Emri Numarası Seçiniz.")
            Else
                Dim isemri As New Frm_Isemri
                isemri.Show()
            End If
        End If
    End Sub

    Private Sub txtmodelnoara_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmodelnoara.KeyPress
        ' Enter arrives as a carriage return with character code 13, which equals Keys.Enter, so
        ' no other key starts a search.
        If Asc(e.KeyChar) = Keys.Enter Then
            goruntule.isemriaraRemote(txtisemrinoara, txtplakanoara, txtmodelnoara, DataGrid1)
        End If
    End Sub

    Private Sub txtisemrinoara_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtisemrinoara.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            goruntule.isemriaraRemote(txtisemrinoara, txtplakanoara, txtmodelnoara, DataGrid1)
        End If
        ' Focus returns to the work-order box after every key press, whether or not it was Enter.
        Me.txtisemrinoara.Focus()
    End Sub

    Private Sub btnfiltrekaldir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfiltrekaldir.Click
        ' This clears the search criteria only, and the grid keeps its last results until another
        ' search runs.
        Me.txtisemrinoara.Text = ""
        Me.txtmodelnoara.Text = ""
        Me.txtplakanoara.Text = ""
        Me.txtisemrinoara.Focus()
    End Sub

    Private Sub txtplakanoara_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtplakanoara.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            goruntule.isemriaraRemote(txtisemrinoara, txtplakanoara, txtmodelnoara, DataGrid1)
        End If
    End Sub
End Class
