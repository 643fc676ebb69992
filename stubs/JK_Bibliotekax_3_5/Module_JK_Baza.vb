' Stand-in for the database helpers of the library JK_Bibliotekax_3_5, on PostgreSQL through Npgsql in
' place of the ERP's SQL Server. A database error goes to a message, the log file beside the program
' and the status bar of the form handed to Ustal_Connection, as the _Bledy_Do_ flags say.
Imports System.IO
Imports Npgsql

Public Module Module_JK_Baza

    Public _Bledy_Do_Komunikatu As Boolean
    Public _Bledy_Do_Logu As Boolean
    Public _Bledy_Do_Statusu As Boolean

    Private Polaczenie As NpgsqlConnection
    Private Forma_Statusu As Form_Pusta

    ''' <summary>Opens the saved connection; Forma.Tag tells whether it opened.</summary>
    Public Sub Ustal_Connection(ByVal Forma As Form_Pusta, ByVal Otworz As Boolean)
        Forma_Statusu = Forma
        Try
            Polaczenie = New NpgsqlConnection(New NpgsqlConnectionStringBuilder With {
                .Host = Rejestr_Odczytaj("Serwer", False), .Port = CInt(Rejestr_Odczytaj("Port", False)),
                .Database = Rejestr_Odczytaj("Baza", False), .Username = Rejestr_Odczytaj("Uzytkownik", False),
                .Password = Rejestr_Odczytaj("Haslo", False)}.ConnectionString)
            If Otworz Then Polaczenie.Open()
            Forma.Tag = True
        Catch ex As Exception
            JK_Blad(ex.Message)
            Forma.Tag = False
        End Try
    End Sub

    ''' <summary>SELECT Pola FROM Tabela [WHERE Where] [ORDER BY OrderBy]; on an error an empty table.</summary>
    Public Function Tabela_Select(ByVal Pola As String, ByVal Tabela As String, ByVal Where As String, ByVal OrderBy As String,
                                  ByVal _Cicho As Boolean, ByVal _Timeout As Integer) As DataTable
        Dim SQL As String = "SELECT " & Pola & " FROM " & Tabela & If(Where.Trim <> "", " WHERE " & Where, "") &
            If(OrderBy.Trim <> "", " ORDER BY " & OrderBy, "")
        Dim Wynik As New DataTable
        Try
            Using Adapter As New NpgsqlDataAdapter(New NpgsqlCommand(SQL, Polaczenie) With {.CommandTimeout = _Timeout})
                Adapter.Fill(Wynik)
            End Using
        Catch ex As Exception
            If Not _Cicho Then JK_Blad(ex.Message)
            Return New DataTable
        End Try
        Return Wynik
    End Function

    Public Sub Tabela_WykonajPolecenie(ByVal SQL As String, ByVal _Cicho As Boolean, ByVal _Timeout As Integer)
        Try
            Using Polecenie As New NpgsqlCommand(SQL, Polaczenie) With {.CommandTimeout = _Timeout}
                Polecenie.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            If Not _Cicho Then JK_Blad(ex.Message)
        End Try
    End Sub

    Private Sub JK_Blad(ByVal Tekst As String)
        If _Bledy_Do_Komunikatu Then JK_Komunikat(0, 0, "Błąd", Tekst, "", 0, "", 0, False, -1, DialogResult.OK)
        If _Bledy_Do_Logu Then File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "JK_Bledy.log"),
                                                  Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & Tekst & vbNewLine)
        If _Bledy_Do_Statusu AndAlso Forma_Statusu IsNot Nothing Then Forma_Statusu.TSL_Status.Text = Tekst
    End Sub

End Module
