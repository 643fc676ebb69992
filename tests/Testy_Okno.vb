Imports JK_Bibliotekax_3_5

''' <summary>Start, configuration and filters of the main window.</summary>
Public Class Testy_Okno
    Inherits Pomocnik

    <Test> Public Sub Start_Tytul_Magazyny_I_Zakres_Demo()
        Assert.That(F.Text, Does.Match("^OPT 2 JPK\(3\) \[demo ver\.\d+\.\d+\.\d+\.\d+\]$"))
        Dim Magazyny As ComboBox = Kontrolka(Of ComboBox)("ComboBox_Magazyny")
        Assert.That(Magazyny.Items.Cast(Of Object).Select(Function(M) Magazyny.GetItemText(M)), [Is].EquivalentTo({"MAG", "HURT"}))
        Assert.That(Kontrolka(Of DateTimePicker)("DateTimePicker1").Value.Date, [Is].EqualTo(Dzien(1)))
        Assert.That(Kontrolka(Of DateTimePicker)("DateTimePicker2").Value.Date, [Is].EqualTo(Dzien(10)))
    End Sub

    <Test> Public Sub Start_Bez_Polaczenia_Konczy_Program()
        Using Klucz As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\JK_Bibliotekax_3_5\JKOPT2JPK3")
            Klucz.SetValue("Port", "1")
        End Using
        Dim Log As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "JK_Bledy.log")
        IO.File.Delete(Log)
        Dim Program As Process = Process.Start(New ProcessStartInfo("mono", "JKOPT2JPK3.exe") With {
            .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory, .UseShellExecute = False})
        Try
            Assert.That(Program.WaitForExit(30000), [Is].True)
            Assert.That(IO.File.ReadAllText(Log), Does.Contain("Exception while connecting"))
        Finally
            If Not Program.HasExited Then Program.Kill()
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKey("Software\JK_Bibliotekax_3_5\JKOPT2JPK3")
        End Try
    End Sub

    <Test> Public Sub Konfiguracja_Data_Od_Dziala_Po_Nastepnym_Starcie()
        Gdy_Otwarte("Konfiguracja", Sub(Okno)
                                        Dim Parametry As DataGridView = Okno.Controls.Find("DGV_Par_Dodatkowe", True)(0)
                                        Assert.That(Parametry.Rows(0).Cells(0).Value, [Is].EqualTo("Eksportuj dokumenty od dnia"))
                                        Parametry.Rows(0).Cells(1).Value = Format(Dzien(5), "yyyy-MM-dd")
                                        DirectCast(Okno.Controls.Find("Button_Zapisz", True)(0), Button).PerformClick()
                                    End Sub)
        DirectCast(F.JK_Status_Bar.Items(0), ToolStripDropDownItem).DropDownItems(0).PerformClick()
        Try
            Koniec()
            Start()
            Kliknij("Button_Wczytaj")
            Assert.That(Lista(), [Is].EqualTo({"FZ/1", "FZKOR/1", "PAKOR/1"}))
        Finally
            Rejestr_Zapisz("Eksportuj dokumenty od dnia", "2018-01-01", False)
        End Try
    End Sub

    <Test> Public Sub Zmiana_Filtra_Wymaga_Ponownego_Wczytania()
        Kliknij("Button_Wczytaj")
        Zaznacz("CheckBox_PA", False)
        Assert.That(Kontrolka(Of GroupBox)("GroupBox5").Text, [Is].EqualTo("! Odśwież dokumenty !"))
        Assert.That(Kontrolka(Of GroupBox)("GroupBox5").ForeColor, [Is].EqualTo(Color.Red))
        Assert.That(Kontrolka(Of Button)("Button_Zapisz").Enabled, [Is].False)
        Kliknij("Button_Wczytaj")
        Assert.That(Kontrolka(Of GroupBox)("GroupBox5").Text, [Is].EqualTo("Dokumenty"))
        Assert.That(Kontrolka(Of Button)("Button_Zapisz").Enabled, [Is].True)
    End Sub

    <Test> Public Sub Wersja_Demo_Trzyma_Zakres_Od_1_Do_10()
        Dim Od As DateTimePicker = Kontrolka(Of DateTimePicker)("DateTimePicker1")
        Dim Do_ As DateTimePicker = Kontrolka(Of DateTimePicker)("DateTimePicker2")
        Od.Value = Dzien(15).AddMonths(-1)
        Assert.That({Od.Value.Date, Do_.Value.Date}, [Is].EqualTo({Dzien(1).AddMonths(-1), Dzien(10).AddMonths(-1)}))
        Do_.Value = Dzien(20).AddMonths(-1)
        Assert.That(Do_.Value.Date, [Is].EqualTo(Dzien(10).AddMonths(-1)))
        Assert.That(Kontrolka(Of Button)("Button_Zapisz").Enabled, [Is].False)
    End Sub

End Class
