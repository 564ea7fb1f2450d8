' Stand-in for System.Data.SqlServerCe: SQL Server Compact (the handheld's local .sdf databases)
' and its Remote Data Access (RDA). A local database is a real SQLite file through Mono.Data.Sqlite.
' RDA's IIS agent at InternetUrl is not rebuilt: Pull, Push and SubmitSql go straight to the SQL
' Server named in the RDA connection string (Provider=SqlOleDb;data source=...;database=...;uid=...;)
' with System.Data.SqlClient. Only the members that the program calls are here.
Imports System.Collections.ObjectModel
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Enum RdaTrackOption
        TrackingOff = 0
        TrackingOn = 1
    End Enum

    Public Enum RdaBatchOption
        BatchingOff = 0
        BatchingOn = 1
    End Enum

    Public Class SqlCeConnection
        Implements IDisposable

        Friend Sqlite As New SqliteConnection
        Private metin As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>
        ''' "DataSource=&lt;path&gt;.sdf"; the handheld's backslashes become the OS separator, since
        ''' SQLite opens the file natively.
        ''' </summary>
        Public Property ConnectionString As String
            Get
                Return metin
            End Get
            Set(ByVal value As String)
                metin = value
                Sqlite.ConnectionString = "Data Source=" & DosyaYolu(value)
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return Sqlite.State
            End Get
        End Property

        Public Sub Open()
            Try
                Sqlite.Open()
            Catch ex As Exception
                Throw New SqlCeException(ex)
            End Try
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub

        Friend Shared Function DosyaYolu(ByVal connectionString As String) As String
            Return connectionString.Substring(connectionString.IndexOf("="c) + 1).Trim().TrimEnd(";"c).Replace("\"c, IO.Path.DirectorySeparatorChar)
        End Function
    End Class

    Public Class SqlCeCommand
        Private komut As SqliteCommand

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            komut = New SqliteCommand(commandText, connection.Sqlite)
        End Sub

        Public Function ExecuteScalar() As Object
            Try
                Return komut.ExecuteScalar()
            Catch ex As Exception
                Throw New SqlCeException(ex)
            End Try
        End Function
    End Class

    ''' <summary>Only declared by the program, never used.</summary>
    Public Class SqlCeDataAdapter
    End Class

    Public Class SqlCeEngine
        Public Property LocalConnectionString As String

        ''' <summary>Creates the empty database file; fails when it already exists.</summary>
        Public Sub CreateDatabase()
            Dim dosya As String = SqlCeConnection.DosyaYolu(LocalConnectionString)
            If IO.File.Exists(dosya) Then
                Throw New SqlCeException(New IO.IOException("The database file already exists: " & dosya))
            End If
            Try
                SqliteConnection.CreateFile(dosya)
            Catch ex As Exception
                Throw New SqlCeException(ex)
            End Try
        End Sub
    End Class

    Public Class SqlCeRemoteDataAccess
        Implements IDisposable

        ' The copy of a tracked table as last pulled or pushed; Push compares the table with it.
        Private Const Iz As String = "__RDA_"

        Public Property InternetUrl As String
        Public Property LocalConnectionString As String

        ''' <summary>
        ''' Runs the SELECT on the server and copies its rows into a new local table with the
        ''' result's columns; fails when the table exists. With TrackingOn the pulled rows are kept
        ''' as the baseline of the next Push.
        ''' </summary>
        Public Sub Pull(ByVal localTableName As String, ByVal sqlSelectString As String, ByVal oleDBConnectionString As String, ByVal trackOption As RdaTrackOption)
            Try
                Dim tablo As New DataTable
                Using sunucu As SqlConnection = SunucuyaBaglan(oleDBConnectionString)
                    Call New SqlDataAdapter(sqlSelectString, sunucu).Fill(tablo)
                End Using
                Using yerel As SqliteConnection = YereliAc()
                    Dim kolonlar As New List(Of String)
                    Dim tanimlar As New List(Of String)
                    For Each kolon As DataColumn In tablo.Columns
                        kolonlar.Add(kolon.ColumnName)
                        tanimlar.Add(kolon.ColumnName & " " & SqliteTuru(kolon.DataType))
                    Next
                    Calistir(yerel, "CREATE TABLE " & localTableName & " (" & String.Join(", ", tanimlar) & ")")
                    For Each satir As DataRow In tablo.Rows
                        Dim ekle As New SqliteCommand("INSERT INTO " & localTableName & " VALUES (@" & String.Join(", @", kolonlar) & ")", yerel)
                        For Each kolon As String In kolonlar
                            ekle.Parameters.AddWithValue("@" & kolon, satir(kolon))
                        Next
                        ekle.ExecuteNonQuery()
                    Next
                    If trackOption = RdaTrackOption.TrackingOn Then
                        Calistir(yerel, "CREATE TABLE " & Iz & localTableName & " AS SELECT * FROM " & localTableName & " WHERE 0")
                        IziYenile(yerel, localTableName, kolonlar)
                    End If
                End Using
            Catch ex As Exception
                Throw New SqlCeException(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Sends the rows inserted, changed and deleted locally since the tracked Pull to the server
        ''' table of the same name, matching deleted and changed rows on their pulled values; the
        ''' table as it is then becomes the new baseline.
        ''' </summary>
        Public Sub Push(ByVal localTableName As String, ByVal oleDBConnectionString As String, ByVal batchOption As RdaBatchOption)
            Try
                Using yerel As SqliteConnection = YereliAc(), sunucu As SqlConnection = SunucuyaBaglan(oleDBConnectionString)
                    Dim simdi As DataTable = Oku(yerel, "SELECT rowid AS RDA_ID, * FROM " & localTableName)
                    Dim once As DataTable = Oku(yerel, "SELECT rowid AS RDA_ID, * FROM " & Iz & localTableName)
                    Dim kolonlar As New List(Of String)
                    For Each kolon As DataColumn In simdi.Columns
                        If kolon.Ordinal > 0 Then kolonlar.Add(kolon.ColumnName)
                    Next
                    simdi.PrimaryKey = New DataColumn() {simdi.Columns(0)}
                    For Each eski As DataRow In once.Rows
                        Dim yeni As DataRow = simdi.Rows.Find(eski(0))
                        If yeni Is Nothing Then
                            Dim sil As New SqlCommand("", sunucu)
                            sil.CommandText = "DELETE FROM " & localTableName & " WHERE " & Kosul(sil, eski, kolonlar)
                            sil.ExecuteNonQuery()
                        ElseIf Not Ayni(eski, yeni, kolonlar) Then
                            Dim degistir As New SqlCommand("", sunucu)
                            Dim atamalar As New List(Of String)
                            For i As Integer = 0 To kolonlar.Count - 1
                                atamalar.Add(kolonlar(i) & " = @s" & i)
                                degistir.Parameters.AddWithValue("@s" & i, yeni(kolonlar(i)))
                            Next
                            degistir.CommandText = "UPDATE " & localTableName & " SET " & String.Join(", ", atamalar) & " WHERE " & Kosul(degistir, eski, kolonlar)
                            degistir.ExecuteNonQuery()
                        End If
                    Next
                    once.PrimaryKey = New DataColumn() {once.Columns(0)}
                    For Each yeni As DataRow In simdi.Rows
                        If once.Rows.Find(yeni(0)) Is Nothing Then
                            Dim ekle As New SqlCommand("INSERT INTO " & localTableName & " (" & String.Join(", ", kolonlar) & ") VALUES (@s" & String.Join(", @s", Enumerable.Range(0, kolonlar.Count)) & ")", sunucu)
                            For i As Integer = 0 To kolonlar.Count - 1
                                ekle.Parameters.AddWithValue("@s" & i, yeni(kolonlar(i)))
                            Next
                            ekle.ExecuteNonQuery()
                        End If
                    Next
                    IziYenile(yerel, localTableName, kolonlar)
                End Using
            Catch ex As Exception
                Throw New SqlCeException(ex)
            End Try
        End Sub

        ''' <summary>Runs the statement on the server.</summary>
        Public Sub SubmitSql(ByVal sqlString As String, ByVal oleDBConnectionString As String)
            Try
                Using sunucu As SqlConnection = SunucuyaBaglan(oleDBConnectionString)
                    Call New SqlCommand(sqlString, sunucu).ExecuteNonQuery()
                End Using
            Catch ex As Exception
                Throw New SqlCeException(ex)
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Private Shared Function SunucuyaBaglan(ByVal oleDBConnectionString As String) As SqlConnection
            Dim rda As New DbConnectionStringBuilder With {.ConnectionString = oleDBConnectionString}
            Dim sql As New SqlConnectionStringBuilder
            sql.DataSource = rda("data source")
            sql.InitialCatalog = rda("database")
            If rda.ContainsKey("uid") Then sql.UserID = rda("uid")
            If rda.ContainsKey("pwd") Then sql.Password = rda("pwd")
            Dim baglanti As New SqlConnection(sql.ConnectionString)
            baglanti.Open()
            Return baglanti
        End Function

        Private Function YereliAc() As SqliteConnection
            Dim baglanti As New SqliteConnection("Data Source=" & SqlCeConnection.DosyaYolu(LocalConnectionString))
            baglanti.Open()
            Return baglanti
        End Function

        Private Shared Sub IziYenile(ByVal yerel As SqliteConnection, ByVal tablo As String, ByVal kolonlar As List(Of String))
            Dim liste As String = String.Join(", ", kolonlar)
            Calistir(yerel, "DELETE FROM " & Iz & tablo & "; INSERT INTO " & Iz & tablo & " (rowid, " & liste & ") SELECT rowid, " & liste & " FROM " & tablo)
        End Sub

        ''' <summary>Matches a row on its pulled values; NULL matches NULL.</summary>
        Private Shared Function Kosul(ByVal komut As SqlCommand, ByVal satir As DataRow, ByVal kolonlar As List(Of String)) As String
            Dim parcalar As New List(Of String)
            For i As Integer = 0 To kolonlar.Count - 1
                If IsDBNull(satir(kolonlar(i))) Then
                    parcalar.Add(kolonlar(i) & " IS NULL")
                Else
                    parcalar.Add(kolonlar(i) & " = @w" & i)
                    komut.Parameters.AddWithValue("@w" & i, satir(kolonlar(i)))
                End If
            Next
            Return String.Join(" AND ", parcalar)
        End Function

        Private Shared Function Ayni(ByVal eski As DataRow, ByVal yeni As DataRow, ByVal kolonlar As List(Of String)) As Boolean
            For Each kolon As String In kolonlar
                If Not Object.Equals(eski(kolon), yeni(kolon)) Then Return False
            Next
            Return True
        End Function

        Private Shared Function Oku(ByVal yerel As SqliteConnection, ByVal sql As String) As DataTable
            Dim tablo As New DataTable
            tablo.Load(New SqliteCommand(sql, yerel).ExecuteReader())
            Return tablo
        End Function

        Private Shared Sub Calistir(ByVal yerel As SqliteConnection, ByVal sql As String)
            Call New SqliteCommand(sql, yerel).ExecuteNonQuery()
        End Sub

        Private Shared Function SqliteTuru(ByVal tur As Type) As String
            Select Case Type.GetTypeCode(tur)
                Case TypeCode.Byte, TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Boolean
                    Return "INTEGER"
                Case TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Return "REAL"
                Case Else
                    Return "TEXT"
            End Select
        End Function
    End Class

    Public Class SqlCeException
        Inherits Exception

        Private ReadOnly hatalar As SqlCeErrorCollection

        Friend Sub New(ByVal sebep As Exception)
            MyBase.New(sebep.Message, sebep)
            hatalar = New SqlCeErrorCollection(New SqlCeError() {New SqlCeError(sebep)})
        End Sub

        Public ReadOnly Property Errors As SqlCeErrorCollection
            Get
                Return hatalar
            End Get
        End Property
    End Class

    Public Class SqlCeErrorCollection
        Inherits ReadOnlyCollection(Of SqlCeError)

        Friend Sub New(ByVal hatalar As IList(Of SqlCeError))
            MyBase.New(hatalar)
        End Sub
    End Class

    Public Class SqlCeError
        Friend Sub New(ByVal sebep As Exception)
            HResult = sebep.HResult
            Message = sebep.Message
            Source = sebep.Source
            If TypeOf sebep Is SqlException Then NativeError = CType(sebep, SqlException).Number
        End Sub

        Public ReadOnly Property HResult As Integer
        Public ReadOnly Property Message As String
        Public ReadOnly Property NativeError As Integer
        Public ReadOnly Property Source As String
        Public ReadOnly Property NumericErrorParameters As Integer() = New Integer(2) {}
        Public ReadOnly Property ErrorParameters As String() = {"", "", ""}
    End Class

End Namespace
