' What the tests share: the SQL Server stand-in (one per run, on a free port with a fresh data
' file), a throwaway handheld folder per test, answers to message boxes and key presses.
Imports System.Data.SqlClient
Imports System.Reflection
Imports BarkodCE

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public MustInherit Class Ortam
    Implements IDisposable

    Protected Shared ReadOnly Adres As String = "127.0.0.1," & SqlServer.Sunucu.Baslat(0, IO.Path.Combine(IO.Path.GetTempPath(), "barkodce-" & Guid.NewGuid().ToString("N") & ".db"))

    ''' <summary>A fresh handheld folder holding no files; cihaznogoster.path points at it.</summary>
    Protected Shared Function BosKlasor() As String
        cihaznogoster.path = IO.Path.Combine(IO.Path.GetTempPath(), "barkodce-" & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(cihaznogoster.path)
        Return cihaznogoster.path
    End Function

    ''' <summary>The main screen of device cihaz, loaded from a fresh folder set for the stand-in.</summary>
    Protected Shared Function AnaEkran(Optional ByVal cihaz As String = "1", Optional ByVal sunucu As String = Nothing) As Form1
        Dim klasor As String = BosKlasor()
        File.WriteAllText(klasor & "server.txt", If(sunucu, Adres) & vbLf)
        File.WriteAllText(klasor & "database.txt", "SUBE" & vbLf)
        File.WriteAllText(klasor & "cihazno.txt", cihaz & vbLf)
        File.WriteAllText(klasor & "merkez.txt", Adres & vbLf)
        Dim ekran As New Form1
        ekran.Show()
        Return ekran
    End Function

    ''' <summary>
    ''' Runs islem, answering each message box with the next of cevaplar ("OK" once they run out);
    ''' returns the texts of the boxes in the order they came.
    ''' </summary>
    Protected Shared Function Kutular(ByVal islem As Action, ParamArray cevaplar As String()) As List(Of String)
        Dim metinler As New List(Of String)
        Dim gorulen As New HashSet(Of Form)
        Dim zamanlayici As New Timer With {.Interval = 50}
        AddHandler zamanlayici.Tick,
            Sub()
                For Each kutu As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    If kutu.GetType().Name <> "MessageBoxForm" OrElse Not gorulen.Add(kutu) Then Continue For
                    Dim cevap As String = If(metinler.Count < cevaplar.Length, cevaplar(metinler.Count), "OK")
                    metinler.Add(kutu.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(kutu))
                    kutu.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = cevap).PerformClick()
                Next
            End Sub
        zamanlayici.Start()
        Try
            islem()
        Finally
            zamanlayici.Dispose()
        End Try
        Return metinler
    End Function

    ''' <summary>Presses a key on a control as the keyboard does: WM_KEYDOWN, WM_CHAR, WM_KEYUP.</summary>
    Protected Shared Sub Tus(ByVal kontrol As Control, ByVal tus As Keys)
        Dim wndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each ileti As Integer In {&H100, &H102, &H101}
            wndProc.Invoke(kontrol, New Object() {Message.Create(kontrol.Handle, ileti, New IntPtr(tus), IntPtr.Zero)})
        Next
    End Sub

    ''' <summary>Clicks a control the way its Click handlers see it.</summary>
    Protected Shared Sub Tikla(ByVal kontrol As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(kontrol, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>The first column of the first row of a query on the stand-in; values go in as @p0, @p1...</summary>
    Protected Shared Function Sunucuda(ByVal sql As String, ParamArray degerler As Object()) As Object
        Using baglanti As New SqlConnection("Server=" & Adres & ";user id=TEST;password=;")
            baglanti.Open()
            Dim komut As New SqlCommand(sql, baglanti)
            For i As Integer = 0 To degerler.Length - 1
                komut.Parameters.AddWithValue("@p" & i, degerler(i))
            Next
            Return komut.ExecuteScalar()
        End Using
    End Function

    Protected Shared Function Acik(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each acikForm As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            acikForm.Close()
        Next
    End Sub
End Class
