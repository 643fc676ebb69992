' Stand-in for the registry helpers of the library JK_Bibliotekax_3_5: the program's key for the current
' user (Mono keeps it in a file), with the defaults of the connection and of DGV_Par_Dodatkowe.
Imports Microsoft.Win32

Public Module Module_JK_Rejestr

    ''' <summary>The program's extra parameters, each a String() {name, default}; Form2 shows them.</summary>
    Public DGV_Par_Dodatkowe As New ArrayList

    ''' <summary>The connection that Ustal_Connection opens: the stand-in database on this machine.</summary>
    Friend Par_Polaczenia As String()() = {New String() {"Serwer", "localhost"}, New String() {"Port", "55432"},
        New String() {"Baza", "cdn_firma"}, New String() {"Uzytkownik", "postgres"}, New String() {"Haslo", ""}}

    Private Function Klucz(ByVal _HKLM As Boolean) As RegistryKey
        Return If(_HKLM, Registry.LocalMachine, Registry.CurrentUser).CreateSubKey("Software\JK_Bibliotekax_3_5\" & Application.ProductName)
    End Function

    Public Sub Rejestr_Zapisz(ByVal Nazwa As String, ByVal Wartosc As String, ByVal _HKLM As Boolean)
        Using K As RegistryKey = Klucz(_HKLM)
            K.SetValue(Nazwa, Wartosc)
        End Using
    End Sub

    ''' <summary>The saved value; an entry that was never saved reads as its default.</summary>
    Public Function Rejestr_Odczytaj(ByVal Nazwa As String, ByVal _HKLM As Boolean) As String
        Using K As RegistryKey = Klucz(_HKLM)
            Dim Wartosc As Object = K.GetValue(Nazwa)
            If Wartosc IsNot Nothing Then Return Wartosc.ToString
        End Using
        For Each Par As String() In Par_Polaczenia.Concat(DGV_Par_Dodatkowe.Cast(Of String()))
            If Par(0) = Nazwa Then Return Par(1)
        Next
        Return ""
    End Function

End Module
