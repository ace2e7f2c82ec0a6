' Stand-in for the library JK_Biblioteka_1: the database access. It talks to the stand-in
' PostgreSQL database (stubs/baza.sql) through Npgsql in place of the ERP's SQL Server.

Imports Npgsql

Public Module Module_JK_Tabele
    Public _Wspolpraca_Z_Optima As Boolean
    Public _Sprawdzac_Wersje As Boolean

    ''' <summary>The environment variable that holds the connection string.</summary>
    Public Const Zmienna_Polaczenia As String = "JK_BAZA_POLACZENIE"

    Private Polaczenie As NpgsqlConnection

    ''' <summary>
    ''' Opens the database and sets the form's Tag to True; where it can't, tells the user why and
    ''' sets the Tag to False.
    ''' </summary>
    Public Sub Ustal_Connection(ByVal _Form As Form)
        If Polaczenie IsNot Nothing Then Polaczenie.Dispose()
        Polaczenie = Nothing
        Try
            Dim napis As String = Environment.GetEnvironmentVariable(Zmienna_Polaczenia)
            If String.IsNullOrEmpty(napis) Then Throw New InvalidOperationException("Nie ustawiono zmiennej " & Zmienna_Polaczenia & ".")
            Polaczenie = New NpgsqlConnection(napis)
            Polaczenie.Open()
            _Form.Tag = True
        Catch ex As Exception
            Form_Komunikat_Module.Komunikat("Czerwone", "ICO_Uwaga", "Błąd", "Brak połączenia z bazą danych!||" & ex.Message,
                                            "", "ICO_OK", "", "")
            _Form.Tag = False
        End Try
    End Sub

    ''' <summary>SELECT _Pola FROM _Z WHERE _Warunek [ORDER BY _Sortuj]; an empty table where it fails.</summary>
    Public Function Tabela_Select(ByVal _Pola As String, ByVal _Z As String, ByVal _Warunek As String, ByVal _Sortuj As String,
                                  ByVal _Flaga As Boolean) As DataTable
        Dim sql As String = "SELECT " & _Pola & " FROM " & _Z
        If _Warunek <> "" Then sql &= " WHERE " & _Warunek
        If _Sortuj <> "" Then sql &= " ORDER BY " & _Sortuj
        Dim tab As New DataTable
        Try
            Using adapter As New NpgsqlDataAdapter(sql, Polaczenie)
                adapter.Fill(tab)
            End Using
        Catch ex As Exception
            Blad(sql, ex)
            tab = New DataTable
        End Try
        Return tab
    End Function

    ''' <summary>Runs the statement; the number of rows it touched, or -1 where it fails.</summary>
    Public Function Tabela_WykonajPolecenie(ByVal _Sql As String, ByVal _Flaga As Boolean) As Integer
        Try
            Using polecenie As New NpgsqlCommand(_Sql, Polaczenie)
                Return polecenie.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Blad(_Sql, ex)
            Return -1
        End Try
    End Function

    ''' <summary>Inserts one row; the new row's id, or -1 where it fails.</summary>
    Public Function Tabela_Insert(ByVal _Tabela As String, ByVal _Pola As String, ByVal _Wartosci As String,
                                  ByVal _Kolumna_ID As String, ByVal _Kolumna_Zwrotu As String, ByVal _Flaga As Boolean) As Integer
        Dim sql As String = "INSERT INTO " & _Tabela & " (" & _Pola & ") VALUES (" & _Wartosci & ") RETURNING " & _Kolumna_ID
        Try
            Using polecenie As New NpgsqlCommand(sql, Polaczenie)
                Return CInt(polecenie.ExecuteScalar())
            End Using
        Catch ex As Exception
            Blad(sql, ex)
            Return -1
        End Try
    End Function

    Private Sub Blad(ByVal _Sql As String, ByVal ex As Exception)
        Console.Error.WriteLine("Błąd SQL: " & ex.Message & vbLf & _Sql)
    End Sub
End Module
