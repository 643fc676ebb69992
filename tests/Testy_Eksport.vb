Imports System.Xml.Linq

''' <summary>Ticking documents, the export to the JPK_VAT(3) file and what it records.</summary>
Public Class Testy_Eksport
    Inherits Pomocnik

    Private Shared ReadOnly Tns As XNamespace = "http://jpk.mf.gov.pl/wzor/2017/11/13/1113/"

    Private Shared Function Pole(ByVal Plik As XDocument, ByVal Nazwa As String) As String
        Return Plik.Descendants(Tns + Nazwa).Single.Value
    End Function

    ''' <summary>The row of the given kind whose proof number is Dowod: its fields after the proof's dates,
    ''' as "name=value" sorted by name.</summary>
    Private Shared Function Wiersz(ByVal Plik As XDocument, ByVal Rodzaj As String, ByVal Dowod As String) As String
        Dim W As XElement = Plik.Descendants(Tns + Rodzaj).Single(Function(E) E.Elements.Any(Function(P) P.Name.LocalName.StartsWith("Dowod") AndAlso P.Value = Dowod))
        Return String.Join(" ", W.Elements.Where(Function(P) P.Name.LocalName.StartsWith("K_") OrElse P.Name.LocalName.StartsWith("Nr") OrElse P.Name.LocalName.StartsWith("Adres")) _
                                         .Select(Function(P) P.Name.LocalName & "=" & P.Value).OrderBy(Function(T) T, StringComparer.Ordinal))
    End Function

    <Test> Public Sub Zaznaczanie_Liczy_Zaznaczone_Wiersze()
        Zaznacz("RadioButton_Check", True)
        Kliknij("Button_Wczytaj")
        Dim Zapisz As Button = Kontrolka(Of Button)("Button_Zapisz")
        Assert.That(Grid.Columns("DGV_Dok_wyslij").Visible And Not Zapisz.Enabled)
        Kliknij_Komorke(0, 0)
        Kliknij_Komorke(0, 1)
        Kliknij_Komorke(3, 2)
        Assert.That(Zapisz.Text, Does.EndWith("(zaznaczonych dokumentów: 2)"))
        Kliknij_Komorke(0, 0)
        Kliknij_Komorke(0, 1)
        Assert.That(Zapisz.Text, Does.EndWith("(zaznaczonych dokumentów: 0)"))
        Assert.That(Zapisz.Enabled, [Is].False)
    End Sub

    <Test> Public Sub Z_Listy_Wszystkie_Magazyny_Plik_I_Zapis()
        Kliknij("Button_Wczytaj")
        Dim Plik As XDocument = Eksportuj(True)
        Assert.That(IO.Path.GetFileName(Me.Plik), Does.StartWith("Eksport z Optimy (Wszystkie) dnia "))
        Assert.That({Pole(Plik, "DataOd"), Pole(Plik, "DataDo"), Pole(Plik, "NIP"), Pole(Plik, "PelnaNazwa")},
                    [Is].EqualTo({Format(Dzien(1), "yyyy-MM-dd"), Format(Dzien(10), "yyyy-MM-dd"), "1234563218", "Firma Przykładowa Sp. z o.o."}))
        Assert.That(Wiersz(Plik, "SprzedazWiersz", "FS/1"), [Is].EqualTo("AdresKontrahenta=00-950 Warszawa,Polna 7 K_17=50.00 K_18=4.00 K_19=100.00 K_20=23.00 NrKontrahenta=5213017228"))
        Assert.That(Wiersz(Plik, "SprzedazWiersz", "FSKOR/1"), [Is].EqualTo("AdresKontrahenta=80-001 Gdańsk,Leśna 12 \ 4 K_19=-20.00 K_20=-4.60 NrKontrahenta=brak"))
        Assert.That(Wiersz(Plik, "SprzedazWiersz", "PA/1"), Does.Contain("K_13=10.00 K_15=40.00 K_16=2.00 "))
        Assert.That(Wiersz(Plik, "SprzedazWiersz", "PAKOR/1"), Does.Contain("K_17=-10.00 K_18=-0.80 "))
        Assert.That({Pole(Plik, "LiczbaWierszySprzedazy"), Pole(Plik, "PodatekNalezny")}, [Is].EqualTo({"4", "23.6"}))
        Assert.That(Wiersz(Plik, "ZakupWiersz", "F/77/BETA"), Does.Contain("K_45=200.00 K_46=46.00 K_47=-30.00 K_48=-2.40 NrDostawcy=7781408411"))
        Assert.That(Wiersz(Plik, "ZakupWiersz", "KOR/5/BETA"), Does.Contain(" K_47=-50.00 K_48=-11.50 "))
        Assert.That({Pole(Plik, "LiczbaWierszyZakupow"), Pole(Plik, "PodatekNaliczony")}, [Is].EqualTo({"2", "32.1"}))
        Assert.That(Zapisane("jk_opt2jpk3_trnid"), [Is].EqualTo({1, 2, 3, 4, 5, 6}))
        Assert.That(Kontrolka(Of GroupBox)("GroupBox5").Text, [Is].EqualTo("! Odśwież dokumenty !"))
    End Sub

    <Test> Public Sub Anulowanie_Nie_Zapisuje_Niczego()
        Kliknij("Button_Wczytaj")
        Assert.That(Eksportuj(False), [Is].Null)
        Assert.That(Zapisane("jk_opt2jpk3_trnid"), [Is].Empty)
        Assert.That(Kontrolka(Of Button)("Button_Zapisz").Enabled, [Is].True)
    End Sub

    <Test> Public Sub Z_Listy_Jeden_Magazyn()
        Zaznacz("RadioButton_Magazyn", True)
        Kontrolka(Of ComboBox)("ComboBox_Magazyny").Text = "HURT"
        Kliknij("Button_Wczytaj")
        Dim Plik As XDocument = Eksportuj(True)
        Assert.That(IO.Path.GetFileName(Me.Plik), Does.StartWith("Eksport z Optimy (HURT) dnia "))
        Assert.That(Plik.Descendants(Tns + "DowodSprzedazy").Concat(Plik.Descendants(Tns + "DowodZakupu")).Select(Function(E) E.Value), [Is].EquivalentTo({"PA/1", "PAKOR/1", "KOR/5/BETA"}))
        Assert.That(Zapisane("jk_opt2jpk3_trnid"), [Is].EqualTo({3, 4, 6}))
    End Sub

    <Test> Public Sub Z_Rejestru_VAT_Zapisuje_Id_Rejestru()
        Zaznacz("RadioButton_VAT", True)
        Kliknij("Button_Wczytaj")
        Dim Plik As XDocument = Eksportuj(True)
        Assert.That(Wiersz(Plik, "SprzedazWiersz", "FS/1"), Does.Contain("K_17=50.00 K_18=4.00 K_19=100.00 K_20=23.00 "))
        Assert.That(Wiersz(Plik, "ZakupWiersz", "F/77/BETA"), Does.Contain("K_45=170.00 K_46=43.60 K_47=-30.00 K_48=-2.40 "))
        Assert.That(Zapisane("jk_opt2jpk3_vanid"), [Is].EqualTo({101, 102, 103, 104, 105, 106, 108}))
        Assert.That(Zapisane("jk_opt2jpk3_trnid"), [Is].Empty)
        Kliknij("Button_Wczytaj")
        Assert.That(Lista(), [Is].Empty)
    End Sub

    <Test> Public Sub Po_Eksporcie_Zaznaczonych_Tylko_Nowe_Pomija_A_Wszystkie_Oznaczaja()
        Zaznacz("RadioButton_Check", True)
        Kliknij("Button_Wczytaj")
        For Each R As DataGridViewRow In Grid.Rows
            If {"FS/1", "FZ/1"}.Contains(R.Cells("DGV_Dok_NumerPelny").Value) Then Kliknij_Komorke(0, R.Index)
        Next
        Dim Plik As XDocument = Eksportuj(True)
        Assert.That(Plik.Descendants(Tns + "DowodSprzedazy").Concat(Plik.Descendants(Tns + "DowodZakupu")).Select(Function(E) E.Value), [Is].EqualTo({"FS/1", "F/77/BETA"}))
        Assert.That(Zapisane("jk_opt2jpk3_trnid"), [Is].EqualTo({1, 5}))
        Zaznacz("RadioButton_NEW", True)
        Kliknij("Button_Wczytaj")
        Assert.That(Lista(), [Is].EqualTo({"FSKOR/1", "FZKOR/1", "PA/1", "PAKOR/1"}))
        Zaznacz("RadioButton_ALL", True)
        Kliknij("Button_Wczytaj")
        Assert.That(Grid.Columns("DGV_Dok_Eksport").Visible)
        Assert.That(Grid.Rows.Cast(Of DataGridViewRow).Where(Function(R) CInt(R.Cells("DGV_Dok_Eksport").Value) = 1).Select(Function(R) R.Cells("DGV_Dok_NumerPelny").Value), [Is].EquivalentTo({"FS/1", "FZ/1"}))
        Assert.That(Lista().Length, [Is].EqualTo(6))
    End Sub

End Class
