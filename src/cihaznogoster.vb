Imports System.Data.SqlClient
Imports System.IO

Module cihaznogoster
    Public serverip As String
    Public databasename As String
    Public username As String
    Public password As String
    Public cihazno As String
    Public isemrino As String
    ''' <summary>
    ''' Alis reads this on load to fill its document box and clears it on closing.
    ''' </summary>
    Public alisfaturano As String
    Public plakano As String
    Public path As String = "\Program Files\RenvoRa\"

    Public scannerVar As Boolean = False
    Public connMerkez As New SqlConnection("Server=203.0.113.10,9422;initial catalog=NORVAVO08;user id=<USER_ID>;password=<PASSWORD>;")


    Public Function cihazNoOku(ByVal txtcihazno As TextBox) As String
        If File.Exists(path & "cihazno.txt") = True Then
            Dim sR As New System.IO.StreamReader(path & "cihazno.txt")
            txtcihazno.Text = sR.ReadLine()
            cihazno = txtcihazno.Text
            sR.Close()
            Return cihazno
        End If
        Return Nothing
    End Function
End Module
