''' <summary>Loading the documents from the document list and from the VAT register.</summary>
Public Class Testy_Wczytaj
    Inherits Pomocnik

    <Test> Public Sub Z_Listy_Domyslne_Filtry()
        Kliknij("Button_Wczytaj")
        Assert.That(Lista(), [Is].EqualTo({"FS/1", "FSKOR/1", "FZ/1", "FZKOR/1", "PA/1", "PAKOR/1"}))
        Assert.That(Kontrolka(Of Button)("Button_Zapisz").Text, Does.EndWith("(dokumentów: 6)"))
        Assert.That(Kontrolka(Of Button)("Button_Zapisz").Enabled, [Is].True)
    End Sub

    <Test> Public Sub Z_Listy_Rodzaje_Magazyn_I_Rejestr_VAT()
        Zaznacz("CheckBox_FS", False)
        Zaznacz("CheckBox_PAkor", False)
        Zaznacz("CheckBox_FZ", False)
        Kliknij("Button_Wczytaj")
        Assert.That(Lista(), [Is].EqualTo({"FSKOR/1", "FZKOR/1", "PA/1"}))
        Zaznacz("RadioButton_Magazyn", True)
        Kontrolka(Of ComboBox)("ComboBox_Magazyny").Text = "HURT"
        Kliknij("Button_Wczytaj")
        Assert.That(Lista(), [Is].EqualTo({"FZKOR/1", "PA/1"}))
        Zaznacz("CheckBox_FS", True)
        Zaznacz("CheckBox_rVAT", False)
        Kliknij("Button_Wczytaj")
        Assert.That(Lista(), [Is].EqualTo({"FS/5", "FZKOR/1", "PA/1"}))
    End Sub

    <Test> Public Sub Z_Rejestru_VAT_Sprzedaz_I_Zakup()
        Zaznacz("RadioButton_VAT", True)
        Assert.That({Kontrolka(Of CheckBox)("CheckBox_VATS").Enabled, Kontrolka(Of CheckBox)("CheckBox_FS").Enabled,
                     Kontrolka(Of CheckBox)("CheckBox_rVAT").Enabled, Kontrolka(Of GroupBox)("GroupBox4").Enabled}, [Is].EqualTo({True, False, False, False}))
        Kliknij("Button_Wczytaj")
        Assert.That(Lista(), [Is].EqualTo({"F/77/BETA", "FS/1", "FS/3", "FSKOR/1", "KOR/5/BETA", "PA/1", "PAKOR/1"}))
        Zaznacz("CheckBox_VATZ", False)
        Kliknij("Button_Wczytaj")
        Assert.That(Lista(), [Is].EqualTo({"FS/1", "FS/3", "FSKOR/1", "PA/1", "PAKOR/1"}))
        Zaznacz("CheckBox_VATZ", True)
        Zaznacz("CheckBox_VATS", False)
        Kliknij("Button_Wczytaj")
        Assert.That(Lista(), [Is].EqualTo({"F/77/BETA", "KOR/5/BETA"}))
    End Sub

End Class
