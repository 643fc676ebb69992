' Stand-in for the general helpers of the library JK_Bibliotekax_3_5: messages, text helpers, the
' progress window, the hover mark and the text encoding.
Public Module Module_JK

    ' Flags that the program sets. The ERP coupling and the update check that they switch on are not
    ' rebuilt in this stand-in.
    Public _Wspolpraca_Z_Optima As Boolean
    Public _Sprawdzac_Wersje As Boolean

    Private Const Klucz_Biblioteki As String = "JK_Bibliotekax_3_5"
    Private Oznaczone As New List(Of ButtonBase)

    ''' <summary>Message window: _Typ 0 information, 1 done; "||" breaks a line. With _Zamknij_Sam it
    ''' closes by itself after _Sekundy and returns _Odpowiedz.</summary>
    Public Function JK_Komunikat(ByVal _Typ As Integer, ByVal _Przyciski As Integer, ByVal _Tytul As String, ByVal _Tekst As String,
                                 ByVal _Tekst_Dodatkowy As String, ByVal _Ikona As Integer, ByVal _Link As String, ByVal _Sekundy As Integer,
                                 ByVal _Zamknij_Sam As Boolean, ByVal _Przycisk_Domyslny As Integer, ByVal _Odpowiedz As DialogResult) As DialogResult
        Dim Zamkniete_Samo As Boolean = False
        Using Okno As New Form With {.Text = If(_Tytul <> "", _Tytul, If(_Typ = 1, "Zakończono", "Informacja")),
                                     .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen,
                                     .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False, .Size = New Size(420, 180)},
              Zegar As New Timer With {.Interval = Math.Max(1, _Sekundy * 1000)}
            Dim Przycisk As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
            Okno.Controls.Add(New Label With {.Text = _Tekst.Replace("||", vbNewLine), .Dock = DockStyle.Fill, .Padding = New Padding(12)})
            Okno.Controls.Add(Przycisk)
            Okno.AcceptButton = Przycisk
            AddHandler Zegar.Tick, Sub()
                                       Zamkniete_Samo = True
                                       Okno.Close()
                                   End Sub
            If _Zamknij_Sam Then Zegar.Start()
            Okno.ShowDialog()
            Return If(Zamkniete_Samo, _Odpowiedz, Okno.DialogResult)
        End Using
    End Function

    ''' <summary>"" for an empty text, else the text followed by Separator.</summary>
    Public Function JK_Czy_Puste(ByVal Tekst As String, ByVal Separator As String, ByVal _Trim As Boolean) As String
        Return If(If(_Trim, Tekst.Trim, Tekst) = "", "", Tekst & Separator)
    End Function

    ''' <summary>The text ending in Znak, added once where it is missing.</summary>
    Public Function JK_LastChar(ByVal Tekst As String, ByVal Znak As String) As String
        Return If(Tekst.EndsWith(Znak), Tekst, Tekst & Znak)
    End Function

    ''' <summary>Encodes Tekst with Klucz ("" for the library's own key). This stand-in only encodes.</summary>
    Public Function JK_Kr(ByVal Tekst As String, ByVal Koduj As Boolean, ByVal Klucz As String) As String
        If Not Koduj Then Throw New NotSupportedException("JK_Kr: this stand-in only encodes")
        Dim Bajty As Byte() = Text.Encoding.UTF8.GetBytes(Tekst)
        Dim Bajty_Klucza As Byte() = Text.Encoding.UTF8.GetBytes(If(Klucz = "", Klucz_Biblioteki, Klucz))
        For i As Integer = 0 To Bajty.Length - 1
            Bajty(i) = Bajty(i) Xor Bajty_Klucza(i Mod Bajty_Klucza.Length)
        Next
        Return Convert.ToBase64String(Bajty)
    End Function

    Public Sub JK_Progres_Pokaz_Center_Form(ByVal Wlasciciel As Form, ByVal Progres As JK_Progres)
        Progres.Location = New Point(Wlasciciel.Left + (Wlasciciel.Width - Progres.Width) \ 2,
                                     Wlasciciel.Top + (Wlasciciel.Height - Progres.Height) \ 2)
        Progres.Show(Wlasciciel)
        Progres.Refresh()
    End Sub

    Public Sub JK_Progres_Ukryj(ByVal Progres As JK_Progres)
        Progres.Hide()
    End Sub

    ''' <summary>A hover mark on every button, check box and radio button of the form, nested ones too:
    ''' the flat border (FlatAppearance) while the mouse is over it.</summary>
    Public Sub JK_Dodaj_Handler_MouseEnter_Leave(ByVal Rodzic As Control)
        For Each Kontrolka As Control In Rodzic.Controls
            If TypeOf Kontrolka Is ButtonBase Then
                AddHandler Kontrolka.MouseEnter, AddressOf Oznacz
                AddHandler Kontrolka.MouseLeave, AddressOf Odznacz
            End If
            JK_Dodaj_Handler_MouseEnter_Leave(Kontrolka)
        Next
    End Sub

    Private Sub Oznacz(ByVal sender As Object, ByVal e As EventArgs)
        Dim Przycisk As ButtonBase = sender
        If Przycisk.FlatStyle <> FlatStyle.Standard Then Exit Sub
        Przycisk.FlatStyle = FlatStyle.Flat
        Oznaczone.Add(Przycisk)
    End Sub

    Private Sub Odznacz(ByVal sender As Object, ByVal e As EventArgs)
        If Oznaczone.Remove(sender) Then DirectCast(sender, ButtonBase).FlatStyle = FlatStyle.Standard
    End Sub

End Module
